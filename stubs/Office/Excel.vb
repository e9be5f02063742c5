' Stand-in for the Excel interop library (Microsoft.Office.Interop.Excel): the types and the members
' that ValteRen's forms call, handing the work to ClosedXML. Opening reads the .xlsx file, Cells and
' Range read and write values, SaveAs writes an .xlsx (whatever extension the caller gives);
' formatting ClosedXML has is passed on, the rest is kept and ignored.
Imports ClosedXML.Excel

Namespace Excel

    Public Enum Constants
        xlCenter = -4108
        xlLeft = -4131
        xlRight = -4152
        xlTop = -4160
    End Enum

    Public Enum XlFileFormat
        xlOpenXMLWorkbook = 51
        xlExcel8 = 56
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        Public Sub Quit()
            For Each wb In Workbooks.mLlista.ToArray
                wb.Close(False)
            Next
        End Sub
    End Class

    Public Class Workbooks
        Friend mLlista As New List(Of Workbook)

        ''' <summary>
        ''' Template is ignored in this stub, and the book always starts with one sheet named Hoja1,
        ''' whereas Excel builds the new book from the template given.
        ''' </summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim x As New XLWorkbook
            x.AddWorksheet("Hoja1")
            Return New Workbook(Me, x, "")
        End Function

        ' The file is read through a stream, so a workbook saved by SaveAs under an .xls name opens too.
        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As Workbook
            Return New Workbook(Me, New XLWorkbook(New MemoryStream(File.ReadAllBytes(Filename))), Filename)
        End Function
    End Class

    Public Class Workbook
        Private mPare As Workbooks
        Friend mLlibre As XLWorkbook
        Private mCamí As String
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(xPare As Workbooks, xLlibre As XLWorkbook, xCamí As String)
            mPare = xPare : mLlibre = xLlibre : mCamí = xCamí
            Worksheets = New Sheets(Me)
            mPare.mLlista.Add(Me)
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property

        ''' <summary>
        ''' Only Filename is used here; Password, FileFormat and the other options are ignored, so
        ''' no password is set, whereas Excel writes the format asked for and protects the file.
        ''' </summary>
        Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                          Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing,
                          Optional CreateBackup As Object = Nothing, Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange)
            If Filename IsNot Nothing Then mCamí = CStr(Filename)
            Using ms As New MemoryStream
                mLlibre.SaveAs(ms)
                File.WriteAllBytes(mCamí, ms.ToArray)
            End Using
        End Sub

        ''' <summary>
        ''' With SaveChanges omitted, this stub drops unsaved changes without asking, whereas Excel
        ''' prompts the user.
        ''' </summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) AndAlso mCamí <> "" Then SaveAs()
            mPare.mLlista.Remove(Me)
            mLlibre.Dispose()
        End Sub
    End Class

    Public Class Sheets
        Private mLlibre As Workbook

        Friend Sub New(xLlibre As Workbook)
            mLlibre = xLlibre
        End Sub

        ' Index: 1-based position or sheet name.
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return New Worksheet(mLlibre.mLlibre.Worksheet(CStr(Index)))
                Return New Worksheet(mLlibre.mLlibre.Worksheet(CInt(Index)))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mLlibre.mLlibre.Worksheets.Count
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend mFull As IXLWorksheet

        Public Sub New()
        End Sub

        Friend Sub New(xFull As IXLWorksheet)
            mFull = xFull
        End Sub

        Public Property Name As String
            Get
                Return mFull.Name
            End Get
            Set(value As String)
                mFull.Name = value
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Excel.Range(mFull, 1, 1, Excel.Range.MaxFila, Excel.Range.MaxCol)
            End Get
        End Property

        ' Cell1: "A1", "A1:B2" or a Range; Cell2, if given, the opposite corner.
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim r1 = Excel.Range.Llegir(mFull, Cell1)
                If Cell2 Is Nothing Then Return r1
                Dim r2 = Excel.Range.Llegir(mFull, Cell2)
                Return New Range(mFull, Math.Min(r1.mF1, r2.mF1), Math.Min(r1.mC1, r2.mC1), Math.Max(r1.mF2, r2.mF2), Math.Max(r1.mC2, r2.mC2))
            End Get
        End Property
    End Class

    Public Class Range
        Friend Const MaxFila As Integer = 1048576, MaxCol As Integer = 16384
        Friend mFull As IXLWorksheet
        Friend mF1, mC1, mF2, mC2 As Integer

        Friend Sub New(xFull As IXLWorksheet, f1 As Integer, c1 As Integer, f2 As Integer, c2 As Integer)
            mFull = xFull : mF1 = f1 : mC1 = c1 : mF2 = f2 : mC2 = c2
        End Sub

        Friend Shared Function Llegir(xFull As IXLWorksheet, xRef As Object) As Range
            If TypeOf xRef Is Range Then Return xRef
            Dim r = xFull.Range(CStr(xRef).Replace("$", "")).RangeAddress
            Return New Range(xFull, r.FirstAddress.RowNumber, r.FirstAddress.ColumnNumber, r.LastAddress.RowNumber, r.LastAddress.ColumnNumber)
        End Function

        ' Cells(row, column) counted from the range's first cell; reading gives the cell, writing sets its value.
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Dim f As Integer = CInt(RowIndex), c As Integer
                If ColumnIndex Is Nothing Then
                    Dim ample = mC2 - mC1 + 1
                    c = (f - 1) Mod ample + 1 : f = (f - 1) \ ample + 1
                Else
                    c = CInt(ColumnIndex)
                End If
                Return New Range(mFull, mF1 + f - 1, mC1 + c - 1, mF1 + f - 1, mC1 + c - 1)
            End Get
            Set(value As Object)
                Item(RowIndex, ColumnIndex).Value = value
            End Set
        End Property

        Private ReadOnly Property Rang As IXLRange
            Get
                Return mFull.Range(mF1, mC1, mF2, mC2)
            End Get
        End Property

        ' Whole sheet, whole rows and whole columns are styled as such, not cell by cell.
        Private ReadOnly Property Estil As IXLStyle
            Get
                If mF1 = 1 And mF2 = MaxFila And mC1 = 1 And mC2 = MaxCol Then Return mFull.Style
                If mC1 = 1 And mC2 = MaxCol Then Return mFull.Rows(mF1, mF2).Style
                If mF1 = 1 And mF2 = MaxFila Then Return mFull.Columns(mC1, mC2).Style
                Return Rang.Style
            End Get
        End Property

        ' A string starting with ' or written into a text-formatted ("@") cell stays text, as in Excel.
        Public Property Value As Object
            Get
                ' Only the first cell is read here, whereas Excel gives a two-dimensional array
                ' for a range of several cells.
                Dim v = mFull.Cell(mF1, mC1).Value
                If TypeOf v Is String AndAlso CStr(v) = "" Then Return Nothing
                Return v
            End Get
            Set(value As Object)
                For f = mF1 To mF2
                    For c = mC1 To mC2
                        Dim cel = mFull.Cell(f, c)
                        If IsDBNull(value) OrElse value Is Nothing Then
                            cel.Value = ""
                        ElseIf TypeOf value Is String AndAlso (CStr(value).StartsWith("'") Or cel.Style.NumberFormat.Format = "@") Then
                            cel.SetValue(If(CStr(value).StartsWith("'"), CStr(value).Substring(1), CStr(value)))
                            cel.DataType = XLDataType.Text
                        Else
                            cel.Value = value
                        End If
                    Next
                Next
            End Set
        End Property

        ''' <summary>
        ''' RowAbsolute and ColumnAbsolute are ignored, so the address is always absolute, such as
        ''' $B$2, whereas Excel gives B2 when both are False.
        ''' </summary>
        Public ReadOnly Property Address(Optional RowAbsolute As Object = Nothing, Optional ColumnAbsolute As Object = Nothing) As String
            Get
                Dim a = "$" & XLHelper.GetColumnLetterFromNumber(mC1) & "$" & mF1
                If mF1 = mF2 And mC1 = mC2 Then Return a
                Return a & ":$" & XLHelper.GetColumnLetterFromNumber(mC2) & "$" & mF2
            End Get
        End Property

        Public WriteOnly Property Formula As String
            Set(value As String)
                Rang.FormulaA1 = value
            End Set
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(mFull, mF1, 1, mF2, MaxCol)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(mFull, 1, mC1, MaxFila, mC2)
            End Get
        End Property

        Public ReadOnly Property Font As New Font(Me)
        Public ReadOnly Property Interior As New Interior(Me)
        Public ReadOnly Property Borders As New Borders(Me)

        Friend ReadOnly Property EstilRang As IXLStyle
            Get
                Return Estil
            End Get
        End Property

        Public Property NumberFormat As Object
            Get
                Return Estil.NumberFormat.Format
            End Get
            Set(value As Object)
                Estil.NumberFormat.Format = CStr(value)
            End Set
        End Property

        ' Excel's constants (xlLeft/xlCenter/xlRight) and the old numbers 2/3/4 (left/centre/right).
        Public Property HorizontalAlignment As Object
            Get
                ' Reading gives Nothing in this stub, whereas Excel returns the range's horizontal
                ' alignment.
                Return Nothing
            End Get
            Set(value As Object)
                Select Case CInt(value)
                    Case Constants.xlLeft, 2 : Estil.Alignment.Horizontal = XLAlignmentHorizontalValues.Left
                    Case Constants.xlCenter, 3 : Estil.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
                    Case Constants.xlRight, 4 : Estil.Alignment.Horizontal = XLAlignmentHorizontalValues.Right
                End Select
            End Set
        End Property

        ' xlTop/xlCenter or the old numbers 1/2/3 (top/centre/bottom).
        Public Property VerticalAlignment As Object
            Get
                Return Nothing
            End Get
            Set(value As Object)
                Select Case CInt(value)
                    Case Constants.xlTop, 1 : Estil.Alignment.Vertical = XLAlignmentVerticalValues.Top
                    Case Constants.xlCenter, 2 : Estil.Alignment.Vertical = XLAlignmentVerticalValues.Center
                    Case 3 : Estil.Alignment.Vertical = XLAlignmentVerticalValues.Bottom
                End Select
            End Set
        End Property

        Public WriteOnly Property RowHeight As Double
            Set(value As Double)
                mFull.Rows(mF1, mF2).Height = value
            End Set
        End Property

        ''' <summary>
        ''' Only column widths are fitted here, up to the last used column, even on whole rows,
        ''' where Excel fits the row heights instead.
        ''' </summary>
        Public Sub AutoFit()
            Dim darrera = mFull.LastColumnUsed()
            If darrera Is Nothing Then Exit Sub
            mFull.Columns(mC1, Math.Max(mC1, Math.Min(mC2, darrera.ColumnNumber))).AdjustToContents()
        End Sub

        Public Sub Merge()
            Rang.Merge()
        End Sub
    End Class

    Public Class Font
        Private mRang As Range

        Friend Sub New(xRang As Range)
            mRang = xRang
        End Sub

        Public WriteOnly Property Size As Double
            Set(value As Double)
                mRang.EstilRang.Font.FontSize = value
            End Set
        End Property

        Public WriteOnly Property Bold As Boolean
            Set(value As Boolean)
                mRang.EstilRang.Font.Bold = value
            End Set
        End Property

        Public WriteOnly Property Italic As Boolean
            Set(value As Boolean)
                mRang.EstilRang.Font.Italic = value
            End Set
        End Property

        Public WriteOnly Property Underline As Boolean
            Set(value As Boolean)
                mRang.EstilRang.Font.Underline = If(value, XLFontUnderlineValues.Single, XLFontUnderlineValues.None)
            End Set
        End Property

        Public WriteOnly Property Name As String
            Set(value As String)
                mRang.EstilRang.Font.FontName = value
            End Set
        End Property

        Public WriteOnly Property ColorIndex As Integer
            Set(value As Integer)
                mRang.EstilRang.Font.FontColor = Colors.Color(value)
            End Set
        End Property
    End Class

    Public Class Interior
        Private mRang As Range

        Friend Sub New(xRang As Range)
            mRang = xRang
        End Sub

        Public WriteOnly Property ColorIndex As Integer
            Set(value As Integer)
                mRang.EstilRang.Fill.BackgroundColor = Colors.Color(value)
            End Set
        End Property
    End Class

    ' LineStyle: none (-4142) or a line; Weight: 1-2 thin, 3 or xlMedium (-4138) medium, 4 thick.
    Public Class Borders
        Private mRang As Range
        Private mPes As Integer = 2

        Friend Sub New(xRang As Range)
            mRang = xRang
        End Sub

        Public WriteOnly Property LineStyle As Integer
            Set(value As Integer)
                Dim e = If(value = -4142, XLBorderStyleValues.None, If(mPes = 4, XLBorderStyleValues.Thick, If(mPes = 3 Or mPes = -4138, XLBorderStyleValues.Medium, XLBorderStyleValues.Thin)))
                mRang.EstilRang.Border.OutsideBorder = e
                mRang.EstilRang.Border.InsideBorder = e
            End Set
        End Property

        Public WriteOnly Property Weight As Integer
            Set(value As Integer)
                mPes = value
                LineStyle = 1
            End Set
        End Property
    End Class

    ' Excel's ColorIndex 1-56 are the indexed colours 8-63 of the workbook palette.
    Friend Module Colors
        Function Color(xIndex As Integer) As XLColor
            If xIndex < 1 Or xIndex > 56 Then Return XLColor.NoColor
            Return XLColor.FromIndex(xIndex + 7)
        End Function
    End Module

End Namespace
