' Lets the user filter invoice payment items by situation and by invoice, due and situation date
' ranges, then exports the matching rows to an Excel workbook. Load restores the saved window
' geometry, translates captions through Trad and fills the situation combo, whose entry 0 means
' "no situation filter". The date boxes are rewritten by ComprovarDates when they lose focus, and
' the calendar buttons fill them through Calendari. btnGenerarExcel_Click builds a read-only OleDb
' query from these controls and hands a non-empty result to zGenerarXLS. zGenerarXLS asks for a
' file path, writes the rows through Excel interop, saves the workbook and offers to open it.
Option Explicit On

Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Public Class frmCCExportarEfectesCartera

    ''' <summary>
    ''' Set True in Load and cleared on the first Activated event.
    ''' </summary>
    Dim mPrimeraActivació As Boolean

#Region " Activated, Closing, KeyPress, Load "

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If mPrimeraActivació Then mPrimeraActivació = False
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Stores position and size under the form name so that the FormSetting* calls in Load
            ' can restore them next time.
            FormSettingsDesar(Name, Left, Top, Width, Height)
        Catch ex As Exception
            MsgBox(Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try

            ' Turns Enter into Tab so that Enter moves focus to the next control; Handled keeps
            ' the Enter key from reaching the focused control.
            If e.KeyChar = Chr(13) Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If

        Catch ex As Exception
            MsgBox(Name & "_KeyPress" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivació = True

            ' Geometry comes back from the values saved at closing, with a default, a lower value
            ' and a bound taken from the menu and logo picture boxes.
            Top = FormSettingTop(Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            Left = FormSettingLeft(Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Width = FormSettingWidth(Name, Size.Width, MinimumSize.Width, pbfrmlogo.Width)
            Height = FormSettingHeight(Name, Size.Height, MinimumSize.Height, pbfrmlogo.Height - Top)

            Text = Trad(Tag, "", False)

            ' Multiidioma
            '**************************************************************************************
            For Each Ctrl In Controls
                ' Only top-level controls and the direct children of controls whose name starts
                ' with "grp" are translated; controls nested deeper keep their design-time text.
                If Ctrl.tag <> "" Then Ctrl.text = Trad(Ctrl.tag, Ctrl.text, False)

                ' The name's first three characters are compared in lower case, so "GrpFiltres"
                ' and "grpFiltres" both count as "grp".
                If LCase(Microsoft.VisualBasic.Left(Ctrl.name, 3)) = "grp" Then
                    For Each NullCtrl In Ctrl.Controls
                        If NullCtrl.tag <> "" Then NullCtrl.text = Trad(NullCtrl.tag, NullCtrl.text, False)
                    Next
                End If
            Next

            ' Carregar Combos
            ' -----------------------------------
            comboSituació.Items.Clear()
            ' Entry 0 is the "all" item; btnGenerarExcel_Click compares the combo text with
            ' Items(0) to decide whether to add the situation filter.
            comboSituació.Items.Add(Trad("Totes{ES}Todas", "Totes", False))
            ' If LaActual returns no names, the combo holds only the "all" entry.
            Dim mNomsSituació() As String = LaActual.ccEfectesSituacions
            If Not mNomsSituació Is Nothing Then
                For n = 0 To mNomsSituació.Count - 1
                    comboSituació.Items.Add(mNomsSituació(n))
                Next
            End If
            ' Default row = 0
            ' ------------------------------------------
            comboSituació.Text = comboSituació.Items(0)

        Catch ex As Exception
            MsgBox(Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Programació de Botons"

    Private Sub txtDataFacturaA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataFacturaA.LostFocus
        ' Each date box is replaced by what ComprovarDates returns, so the IsDate checks in
        ' btnGenerarExcel_Click see the normalised text.
        txtDataFacturaA.Text = ComprovarDates(txtDataFacturaA, True)
    End Sub

    Private Sub txtDataFacturaZ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataFacturaZ.LostFocus
        txtDataFacturaZ.Text = ComprovarDates(txtDataFacturaZ, True)
    End Sub

    Private Sub txtDataVencimentA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataVencimentA.LostFocus
        txtDataVencimentA.Text = ComprovarDates(txtDataVencimentA, True)
    End Sub

    Private Sub txtDataVencimentZ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataVencimentZ.LostFocus
        txtDataVencimentZ.Text = ComprovarDates(txtDataVencimentZ, True)
    End Sub

    Private Sub txtDataSituacióA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataSituacióA.LostFocus
        txtDataSituacióA.Text = ComprovarDates(txtDataSituacióA, True)
    End Sub

    Private Sub txtDataSituacióZ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataSituacióZ.LostFocus
        txtDataSituacióZ.Text = ComprovarDates(txtDataSituacióZ, True)
    End Sub

    Private Sub btnCalendariDataFacturaA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendariDataFacturaA.Click
        ' Starts the calendar at the box's date, or at today if the text isn't a date; a result
        ' equal to Nothing (Date.MinValue) means no date was picked, so the box is left as it was.
        Dim mData As Date = Nothing
        If IsDate(txtDataFacturaA.Text) Then
            mData = txtDataFacturaA.Text
        Else
            mData = Today
        End If
        mData = Calendari(mData)
        If mData <> Nothing Then
            txtDataFacturaA.Text = mData
        End If
    End Sub

    Private Sub btnCalendariDataFacturaZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendariDataFacturaZ.Click
        ' Same pattern as the invoice-from button, applied to the invoice-to box; the other
        ' calendar buttons below repeat it for their own boxes.
        Dim mData As Date = Nothing
        If IsDate(txtDataFacturaZ.Text) Then
            mData = txtDataFacturaZ.Text
        Else
            mData = Today
        End If
        mData = Calendari(mData)
        If mData <> Nothing Then
            txtDataFacturaZ.Text = mData
        End If
    End Sub

    Private Sub btnCalendariDataVencimentA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendariDataVencimentA.Click
        Dim mData As Date = Nothing
        If IsDate(txtDataVencimentA.Text) Then
            mData = txtDataVencimentA.Text
        Else
            mData = Today
        End If
        mData = Calendari(mData)
        If mData <> Nothing Then
            txtDataVencimentA.Text = mData
        End If
    End Sub

    Private Sub btnCalendariDataVencimentZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendariDataVencimentZ.Click
        Dim mData As Date = Nothing
        If IsDate(txtDataVencimentZ.Text) Then
            mData = txtDataVencimentZ.Text
        Else
            mData = Today
        End If
        mData = Calendari(mData)
        If mData <> Nothing Then
            txtDataVencimentZ.Text = mData
        End If
    End Sub

    Private Sub btnCalendariDataSituacióA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendariDataSituacióA.Click
        Dim mData As Date = Nothing
        If IsDate(txtDataSituacióA.Text) Then
            mData = txtDataSituacióA.Text
        Else
            mData = Today
        End If
        mData = Calendari(mData)
        If mData <> Nothing Then
            txtDataSituacióA.Text = mData
        End If
    End Sub

    Private Sub btnCalendariDataSituacióZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendariDataSituacióZ.Click
        Dim mData As Date = Nothing
        If IsDate(txtDataSituacióZ.Text) Then
            mData = txtDataSituacióZ.Text
        Else
            mData = Today
        End If
        mData = Calendari(mData)
        If mData <> Nothing Then
            txtDataSituacióZ.Text = mData
        End If
    End Sub

    Private Sub btnGenerarExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerarExcel.Click
        Dim mSQL As String
        Dim mAdapter As OleDbDataAdapter = Nothing
        Dim mTable As DataTable
        Dim mConnection As OleDbConnection = Nothing
        ' Starting with "Where True" lets every filter be appended as " And ..." without checking
        ' whether it is the first one; with no filters, all rows are returned.
        Dim mWhere As String = " Where True"
        Dim mSituació As String = Nothing
        Try
            mConnection = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConnection.Open()

            ' Both joins start from ccFactures, so invoices without a ccCartera row come back with
            ' null Car fields, but any filter on a Car column drops them.
            mSQL = "SELECT ccCartera.*, ccFactures.*, Comptes.ComDescripció FROM (ccFactures " &
                   "LEFT JOIN Comptes ON ccFactures.FacClient = Comptes.ComCodi) " &
                   "LEFT JOIN ccCartera ON ccFactures.FacId = ccCartera.CarFactura"

            ' SELECCIÓ
            '**********************************************************
            If comboSituació.Text <> comboSituació.Items(0) Then
                ' Only the first character of the selected entry, trimmed, is used as the
                ' situation code; for example, an entry beginning "C" filters on CarSituació =
                ' "C".
                mSituació = Trim(Microsoft.VisualBasic.Left(comboSituació.Text, 1))
                ' Concatenating '' turns a null CarSituació into an empty string, so rows with no
                ' situation compare as text instead of null.
                mWhere &= " And CarSituació & '' = ?"
            End If
            ' The dates are embedded as literals built by aSqlDate, so the situation code is the
            ' only "?" placeholder, which matches the single optional parameter added below.
            If IsDate(txtDataFacturaA.Text) Then mWhere &= " And FacData >= " & aSqlDate(txtDataFacturaA.Text, True)
            If IsDate(txtDataFacturaZ.Text) Then mWhere &= " And FacData <= " & aSqlDate(txtDataFacturaZ.Text, True)
            If IsDate(txtDataVencimentA.Text) Then mWhere &= " And CarVenciment >= " & aSqlDate(txtDataVencimentA.Text, True)
            If IsDate(txtDataVencimentZ.Text) Then mWhere &= " And CarVenciment <= " & aSqlDate(txtDataVencimentZ.Text, True)
            If IsDate(txtDataSituacióA.Text) Then mWhere &= " And CarDataSituació >= " & aSqlDate(txtDataSituacióA.Text, True)
            If IsDate(txtDataSituacióZ.Text) Then mWhere &= " And CarDataSituació <= " & aSqlDate(txtDataSituacióZ.Text, True)

            mSQL &= mWhere & " Order by FacSerie, FacNúmero, CarFacturaEfecte"

            mAdapter = New OleDbDataAdapter(mSQL, mConnection)
            ' OleDb binds parameters by position, so the name "pSituacio" has no effect; the
            ' parameter is added only when the "?" was appended.
            If mSituació IsNot Nothing Then mAdapter.SelectCommand.Parameters.AddWithValue("pSituacio", mSituació)
            mTable = New DataTable
            mAdapter.Fill(mTable)

            ' An empty result shows a message and never starts Excel.
            If mTable.Rows.Count = 0 Then
                MsgBox("No hi ha efectes que compleixin aquesta selecció{ES}No existen efectos que cumplan esta selección", MsgBoxStyle.Exclamation)
            Else
                zGenerarXLS(mTable)
            End If

            ' Disposal here runs only on success; the Catch block disposes the adapter and the
            ' connection on failure.
            mConnection.Close()
            mConnection.Dispose()
            mAdapter.Dispose()
            mTable.Dispose()
        Catch ex As Exception
            ' The error message includes the form name so the failing handler can be identified.
            MsgBox(Name & " btnGenerarExcel" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If mAdapter IsNot Nothing Then mAdapter.Dispose()
            If mConnection IsNot Nothing Then mConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Excel is started before the save dialog, so cancelling the dialog must close the unsaved
    ''' workbook and quit Excel; the same cleanup runs in the Catch.
    ''' </summary>
    Private Sub zGenerarXLS(ByVal xTable As DataTable)
        ' Exportació de la taula
        ' ---------------------------------------------------------------
        Dim mExcelPath As String = ""
        Dim mData As Date
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add
        Dim xlSheet As New Microsoft.Office.Interop.Excel.Worksheet

        ' The worksheet written to is the new workbook's first sheet, which replaces the instance
        ' created in the declaration.
        xlSheet = xlBook.Sheets(1)
        Try
            mData = Now
            With SaveFileDialog1
                ' When the process argument matches "XlsSiiRep" in any case, the file name comes
                ' from pbComLinArgOpció3; otherwise it is built from the translated title and the
                ' current time in yyyyMMdd_HHmmss form.
                If UCase(pbComLinArgProcés) = UCase("XlsSiiRep") Then
                    ' Excel desde web dels SII
                    ' ------------------------
                    .FileName = pbComLinArgOpció3
                Else
                    .FileName = "GW-" & Trad("EfectesCartera{ES}EfectosCartera", "", False) & Trim(Format(mData, "yyyyMMdd_HHmmss")) & ".xls"
                End If
                .DefaultExt = ".xls"
                .Filter = "Excel Files(*.xls)|*.xls|All files (*.*)|*.*"
                .FilterIndex = 1
                ' The dialog does not warn when the chosen file already exists.
                .OverwritePrompt = False
                ' vbOK and DialogResult.OK share the value 1, so this comparison detects the OK
                ' button.
                If .ShowDialog = vbOK Then
                    mExcelPath = .FileName
                Else
                    xlBook.Close(False)
                    xlApp.Quit()
                    Exit Sub
                End If
            End With

            Dim mFila As Integer = 1
            Dim mColumnes As Integer = 0

            With xlSheet
                .Cells.entirecolumn.Font.Size = 9
                ' Row 1 holds the export date in column E and LaActual.Nom in column G, and row 2
                ' holds the ten headers from A to J.
                .Cells(1, 5) = mData.Date
                .Cells(1, 7) = LaActual.Nom
                .Cells(1, 1).EntireRow.HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .Cells(2, 1) = "Serie"
                .Cells(2, 2) = "Núm.Fra."
                .Cells(2, 3) = Trad(21, "Línia", False)
                .Cells(2, 4) = Trad("Data Fra.{ES}Fecha Fra.", "", False)
                .Cells(2, 5) = Trad("Data Venc.{ES}Fecha Venc.", "", False)
                .Cells(2, 6) = Trad(9, "Compte", False)
                .Cells(2, 7) = Trad(10, "Descripció", False)
                .Cells(2, 8) = Trad(11, "Import", False)
                .Cells(2, 9) = "Sit."
                .Cells(2, 10) = Trad("Data Sit.{ES}Fecha Sit.", "", False)

                .cells(2, 1).EntireRow.HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                ' A2:J2 spans exactly the ten header columns written above.
                .Range("A2", "J2").Interior.ColorIndex = XLColor.LightLavender
                .Range("A2", "J2").Font.Name = "Arial"
                ' Data rows start at row 3, right after the header row.
                mFila = 2

                For Each xRow As DataRow In xTable.Rows
                    mFila += 1
                    ' The progress counter is mFila − 2, so the first data row (row 3) shows "1 /
                    ' total".
                    lblProcésEnCurs.Text = (mFila - 2) & " / " & xTable.Rows.Count & Space(20) & Trim(xRow("FacSerie")) & "/" & xRow("FacNúmero") & Space(5) & Format(xRow("FacData"), "MM/dd/yyyy")
                    lblProcésEnCurs.Refresh()

                    .cells(mFila, 1).value = xRow("FacSerie")
                    .cells(mFila, 2).value = xRow("FacNúmero")
                    .cells(mFila, 3).value = xRow("CarFacturaEfecte")
                    .cells(mFila, 4).value = xRow("FacData")
                    .cells(mFila, 5).value = xRow("CarVenciment")
                    .cells(mFila, 6).value = xRow("FacClient")
                    .cells(mFila, 7).value = xRow("ComDescripció")
                    .cells(mFila, 8).value = xRow("CarImport")
                    .cells(mFila, 9).value = xRow("CarSituació")
                    .cells(mFila, 9).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                    .cells(mFila, 10).value = xRow("CarDataSituació")
                Next

                ' Columns are autofitted only once, after all rows have been written, so the
                ' widths fit the longest values.
                .cells.entirecolumn.Autofit

                lblProcésEnCurs.Text = "-"
                lblProcésEnCurs.Refresh()

                ' Restores the default cursor before the workbook is saved.
                Cursor = Cursors.Default
            End With

            ' xlExcel8 is the Excel 97-2003 format, which matches the .xls extension and filter
            ' offered in the dialog.
            xlBook.SaveAs(mExcelPath, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
            xlBook.Close()
            xlApp.Quit()
            Dim mMessage As String = Trad("Voleu visualitzar el document excel creat ?{ES}Desea visualizar el documento excel creado ?", "", False)
            ' The file is opened only after Excel has been closed and the user answers Yes.
            If MsgBox(mMessage, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' ObrirAmbElSistema opens the file with whatever program is associated with .xls.
                ObrirAmbElSistema(mExcelPath)
            End If
        Catch ex As Exception
            ' On any failure the cursor is reset and the workbook is closed before Excel quits, so
            ' the Excel instance does not stay open.
            Cursor = Cursors.Default
            ' Si ha fallat l'obertura o generació d'excel :
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            xlBook.Close()
            xlApp.Quit()
        End Try
    End Sub

#End Region


End Class
