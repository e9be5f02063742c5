' Exports the fiscal data of a range of accounts to an Excel workbook, one row per account. Load
' opens a read-only OleDb connection and restores the last export path. The Accept button queries
' the accounts and their fiscal data, then runs the three writer routines in a fixed order:
' zComençarArxiuCompte creates the workbook and its headers, zExportarCamp writes each row, and
' zTancarArxiu saves and closes the workbook. Those routines share the Excel objects, the row
' counter mLin, mFormat and mNouCamí. A timer checks for Escape during the export and sets
' mCancelar, which the row loop tests after each account.
Imports System.IO
Imports System.Data.OleDb


Public Class frmExportarDadesFiscals

    ''' <summary>
    ''' Opened in Load and reused by every export, then closed in FormClosing.
    ''' </summary>
    Private mConn As New OleDbConnection
    Private mAdapt As New OleDbDataAdapter
    Private mTable As New DataTable
    Private mRow As DataRow
    Private mPrimeraActivació As Boolean
    Private mCampCodi As String
    Private mCampDescripció As String
    Private mSql As String
    Private mNouCamí As String
    Private mPeriIni As Byte
    Private mPeriFi As Byte
    ''' <summary>
    ''' Sheet row of the last line written. zComençarArxiuCompte sets it to the header row, and
    ''' zExportarCamp increments it before each write.
    ''' </summary>
    Private mLin As Long
    Private mNumArxiu As Integer
    Private mDataIni As Date
    Private mDataFi As Date
    Private mProcedir As Boolean
    Private mFormat As String
    Private mCancelar As Boolean = False
    Private mClsCompte As New clsGwCompte
    Private mClsCentre As New clsGwCentreCost
    Private mXlsApp As Microsoft.Office.Interop.Excel.Application
    Private mXlsBook As Microsoft.Office.Interop.Excel.Workbook
    Private mXlsSheet As New Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' True from workbook creation until zTancarArxiu saves it. FormClosing closes the book unsaved
    ''' only while this is set.
    ''' </summary>
    Private mExcelObert As Boolean = False

    ' Answers negative for a key that is down, as the Windows call of that name does, which Mono
    ' lacks: an Escape that the form (KeyPreview) has seen go down, and not up, since the last call
    ' counts as down.
    Private mEscape As Short
    ''' <summary>
    ''' Reading the state also clears it, so one Escape press is reported to one caller only.
    ''' </summary>
    Public Function GetKeyState(ByVal nVirtKey As Integer) As Short
        GetKeyState = If(nVirtKey = Keys.Escape, mEscape, 0S)
        mEscape = 0
    End Function

    Private Sub frmExportarDadesFiscals_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then mEscape = -1
    End Sub

    Private Sub frmExportarDadesFiscals_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then mEscape = 0
    End Sub


    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click

        Try
            Dim xSql As String
            Dim xCamps() As String
            Dim xDrMunicipi As DataRow
            Dim xCodiPostal As String

            mCancelar = False
            ' Without a target path, nothing is queried; focus returns to the path box.
            mNouCamí = Trim(txtNouFitxer.Text)
            If mNouCamí = "" Then
                txtNouFitxer.Focus()
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            lblCancelarElProcés.Visible = True

            ' Three correlated subqueries each take one value from DadesAuxNif for the account's
            ' NIF, under the keys 'contact', 'telef' and 'email'. The LEFT JOIN keeps accounts
            ' that have no fiscal row; their DadFis columns come back null and are turned into
            ' empty strings below.
            xSql = "SELECT c.*, f.*, (select TOP 1  a.DAN_Valor from DadesAuxNif A where a.DAN_CLAU = 'contact' and a.DAN_NIF=c.ComNif) as contacte, (select TOP 1  a.DAN_Valor from DadesAuxNif A where a.DAN_CLAU = 'telef' and a.DAN_NIF=c.ComNif) as telf, (select TOP 1  a.DAN_Valor from DadesAuxNif A where a.DAN_CLAU = 'email' and a.DAN_NIF=c.ComNif) as email "
            xSql += "FROM Comptes AS C "
            xSql += "LEFT JOIN dadesfiscals AS F ON c.comnif= f.DadFisNif "
            ' Only accounts whose code length equals the last character of LaActual.NivellsText
            ' are kept. For example, a text ending in "8" keeps only 8-character codes.
            xSql += "Where ComCodi >= ? And ComCodi <= ? And Len(ComCodi) = " & Microsoft.VisualBasic.Right(LaActual.NivellsText, 1)
            ' When checked, this keeps only accounts with a positive debit or credit in at least
            ' one of the twelve monthly columns.
            If chkQueTnguinMoviments.Checked Then xSql += " and ( comDeure01 >0 or comDeure02 >0 or comDeure03 >0 or comDeure04 >0 or comDeure05 >0 or comDeure06 >0 Or comDeure07 >0 Or comDeure08 >0 Or comDeure09 >0 Or comDeure10 >0 Or comDeure11 >0 Or comDeure12 >0 Or ComHaver01 >0 Or ComHaver02 >0 Or ComHaver03 >0 Or ComHaver04 >0 Or ComHaver05 >0 Or ComHaver06 >0 Or ComHaver07 >0 Or ComHaver08 >0 Or ComHaver09 >0 Or ComHaver10 >0 Or ComHaver11 >0 Or ComHaver12 >0  ) "
            xSql += " Order by ComCodi "
            ' OleDb binds "?" placeholders by position, not by name, so CodiA must be added before
            ' CodiZ to become the lower bound.
            mAdapt = New OleDbDataAdapter(xSql, mConn)
            mAdapt.SelectCommand.Parameters.AddWithValue("@CodiA", txtCodiA.Text)
            mAdapt.SelectCommand.Parameters.AddWithValue("@CodiZ", txtCodiZ.Text)
            mTable = New DataTable
            mAdapt.Fill(mTable)
            If mTable.Rows.Count > 0 Then
                ' Must run before any zExportarCamp call, because it creates mXlsSheet and sets
                ' mLin.
                zComençarArxiuCompte()
                btnAcceptar.Visible = False
                ' The province table is loaded only once and then reused on later exports.
                If GwMissatges.TaulaProvíncies.Rows.Count = 0 Then GwMissatges.LlegirProvíncies()
                lblProcésEnCurs.Visible = True
                Timer1.Start()
                lblCancelarElProcés.Visible = True
                For Each mRow In mTable.Rows
                    ' The ReDim discards the previous row's array. The Preserve then grows the
                    ' fresh array to twelve empty slots, so no value carries over from the last
                    ' account.
                    ReDim xCamps(0)
                    ReDim Preserve xCamps(11)
                    xCodiPostal = ""
                    lblProcésEnCurs.Text = mRow("DadFisNom") & "  "
                    ' Refresh repaints the label at once, because the loop only yields to the
                    ' message queue at DoEvents.
                    lblProcésEnCurs.Refresh()
                    xCamps(0) = mRow("DadFisNom") & ""
                    xCamps(1) = mRow("ComDescripció") & ""
                    xCamps(2) = mRow("DadFisCarrer") & ""
                    xCamps(3) = mRow("DadFisPoblació") & ""
                    xCamps(4) = mRow("contacte") & ""
                    xCamps(5) = mRow("telf") & ""
                    xCamps(6) = mRow("DadFisPaís") & ""
                    xCamps(7) = mRow("DadFisNIF") & ""
                    xCamps(8) = mRow("DadFisCodiPostal") & ""
                    If mRow("DadFisCodiPostal") & "" <> "" Then
                        ' Looks up the first two characters of the postal code, e.g. "08" from
                        ' "08001", by primary key in the province table.
                        xDrMunicipi = GwMissatges.TaulaProvíncies.Rows.Find(Microsoft.VisualBasic.Left(mRow("DadFisCodiPostal") & "", 2))
                        ' Column 1 of the matching row has its first five characters dropped; e.g.
                        ' an 11-character value keeps its last 6. A missing row (Nothing) or a
                        ' value shorter than five characters throws, and the province cell is then
                        ' left blank.
                        Try : xCodiPostal = xDrMunicipi.Item(1).ToString
                            xCodiPostal = Microsoft.VisualBasic.Right(xCodiPostal, xCodiPostal.Length - 5)
                        Catch ex As Exception
                        End Try
                    End If
                    xCamps(9) = xCodiPostal & ""
                    xCamps(10) = mRow("email") & ""

                    zExportarCamp(xCamps)

                    ' Lets the timer tick and the KeyDown handler run, which is the only way
                    ' Escape can be noticed during the loop.
                    Application.DoEvents()

                    ' Cancelling stops the loop only. Rows already written are still saved by
                    ' zTancarArxiu below.
                    If mCancelar Then Exit For
                Next
                Timer1.Stop()
                lblCancelarElProcés.Visible = False
            End If
            mTable.Dispose()
            btnAcceptar.Visible = True
            Me.Cursor = Cursors.Default
            ' A workbook exists only when the query returned rows, so only then is it saved and
            ' closed.
            If mTable.Rows.Count > 0 Then zTancarArxiu()
            ' Remembered so that Load offers the same path next time.
            SaveSetting(Application.ProductName, "settings", "UltimFitxerExportat", mNouCamí)
            lblCancelarElProcés.Visible = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            btnAcceptar.Visible = True
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zComençarArxiuCompte()

        Try
            Select Case mFormat
                Case "xls"
                    ' An Excel instance left from an earlier export is reused. zTancarArxiu quits
                    ' Excel and sets this to Nothing, so normally a new one is started.
                    If mXlsApp Is Nothing Then mXlsApp = New Microsoft.Office.Interop.Excel.Application
                    mXlsBook = mXlsApp.Workbooks.Add()
                    mXlsSheet = mXlsBook.Sheets(1)
                    mExcelObert = True
                    With mXlsSheet
                        ' Row 1 holds LaActual.Nom in column 2. Row 2 holds the column titles, in
                        ' the same order as the xCamps indices 0 to 10 used by zExportarCamp.
                        .Cells(1, 2) = LaActual.Nom
                        .Cells(2, 1) = "Nom Fiscal"
                        .Cells(2, 2) = "Nom Comercial"
                        .Cells(2, 3) = "Direcció"
                        .Cells(2, 4) = "Població"
                        .Cells(2, 5) = "Contacte"
                        .Cells(2, 6) = "Telf"
                        .Cells(2, 7) = "País"
                        .Cells(2, 8) = "CIF/NIF"
                        .Cells(2, 9) = "Codi Postal"
                        .Cells(2, 10) = "Provincia"
                        .Cells(2, 11) = "Mail"

                        mLin = 2
                    End With
                Case Else
            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zExportarCamp(ByVal xCamps() As String)

        Try
            ' Incrementing before writing puts the first data row at row 3, just under the
            ' headers.
            mLin += 1
            Select Case mFormat
                Case "xls"

                    With mXlsSheet
                        .Cells(mLin, 1).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft
                        .Cells(mLin, 1).value = xCamps(0)
                        .Cells(mLin, 2).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft
                        .Cells(mLin, 2).value = xCamps(1)
                        .Cells(mLin, 3).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft
                        .Cells(mLin, 3).value = xCamps(2)
                        .Cells(mLin, 4).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft
                        .Cells(mLin, 4).value = xCamps(3)
                        .Cells(mLin, 5).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft
                        .Cells(mLin, 5).value = xCamps(4)
                        .Cells(mLin, 6).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                        .Cells(mLin, 6).value = xCamps(5)
                        .Cells(mLin, 7).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft
                        .Cells(mLin, 7).value = xCamps(6)
                        .Cells(mLin, 8).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft
                        .Cells(mLin, 8).value = xCamps(7)
                        .Cells(mLin, 9).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft
                        ' The text format is set before the value is written, so a postal code
                        ' such as "08001" keeps its leading zero instead of becoming 8001.
                        .Cells(mLin, 9).numberformat = "@"
                        .Cells(mLin, 9).value = xCamps(8)
                        .Cells(mLin, 10).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                        .Cells(mLin, 10).value = xCamps(9)
                        .Cells(mLin, 11).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                        .Cells(mLin, 11).value = xCamps(10)
                    End With
                Case Else

            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zTancarArxiu()

        Try
            Dim xMissatge As String
            Select Case mFormat
                Case "xls"
                    ' Saves in the Excel 97-2003 binary format (xlExcel8), matching the .xls
                    ' extension of the default path.
                    mXlsBook.SaveAs(mNouCamí, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8, _
                          AccessMode:=Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
                    mXlsBook.Close()
                    mXlsApp.Quit()
                    ' Clearing the application and the open flag keeps FormClosing from closing or
                    ' quitting this instance a second time.
                    mXlsApp = Nothing
                    mExcelObert = False
                Case Else

            End Select

            lblProcésEnCurs.Text = "--"

            ' Shows the saved path, then asks whether to open the document.
            xMissatge = mNouCamí & fCR(2) & Trad(201.001, "Procés finalitzat. Voleu visualitzar el document creat ?", False)
            If MsgBox(xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ObrirAmbElSistema(mNouCamí)
            End If


        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaArxiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaArxiu.Click

        Try
            Dim xSaveFileDialog1 As System.Windows.Forms.SaveFileDialog
            Dim xExt As String
            Dim xExt2 As String
            xSaveFileDialog1 = SaveFileDialog1
            xSaveFileDialog1.FileName = txtNouFitxer.Text
            ' This is the extension of the path typed before the dialog opens, and it is restored
            ' onto the chosen name below.
            xExt = Path.GetExtension(xSaveFileDialog1.FileName)
            xSaveFileDialog1.InitialDirectory = Path.GetDirectoryName(xSaveFileDialog1.FileName)

            ' Only the filter depends on the format options; the export itself follows mFormat.
            If optFormatCSV.Checked Then xSaveFileDialog1.Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
            If optFormatXLS.Checked Then xSaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
            If optFormatTXT.Checked Then xSaveFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
            xSaveFileDialog1.FilterIndex = 1
            xSaveFileDialog1.RestoreDirectory = True

            If xSaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            If xSaveFileDialog1.FileName <> "" Then
                xExt2 = Path.GetExtension(xSaveFileDialog1.FileName)
                ' Forces the original extension back. For example, "C:\x\a.xls" in the box and
                ' "b.csv" chosen gives "b.xls".
                If xExt2 <> xExt Then xSaveFileDialog1.FileName = Microsoft.VisualBasic.Left(xSaveFileDialog1.FileName, Len(xSaveFileDialog1.FileName) - Len(xExt2)) & xExt
                txtNouFitxer.Text = xSaveFileDialog1.FileName
            End If
            xSaveFileDialog1 = Nothing

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaCompteZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteZ.Click
        Dim xRetorn As String
        xRetorn = txtCodiZ.Text
        ' An empty return leaves the upper code unchanged.
        xRetorn = TriaCompte(xRetorn)
        If xRetorn <> "" Then txtCodiZ.Text = xRetorn
    End Sub

    Private Sub btnTriaCompteA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteA.Click
        Dim xRetorn As String
        xRetorn = txtCodiA.Text
        ' An empty return leaves the lower code unchanged.
        xRetorn = TriaCompte(xRetorn)
        If xRetorn <> "" Then txtCodiA.Text = xRetorn
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' 0x1B is the Escape key code that GetKeyState tests for.
        If GetKeyState(&H1B) < 0 Then
            ' The timer stops while the question is open, so further ticks cannot stack a second
            ' prompt. It restarts whatever the answer is.
            Timer1.Stop()
            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                mCancelar = True
            End If
            Timer1.Start()
        End If
    End Sub

    Private Sub frmExportarDadesFiscals_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The connection is disposed only if it is not already closed.
            If mConn.State <> ConnectionState.Closed Then
                mConn.Close()
                mConn.Dispose()
            End If
            If mXlsApp IsNot Nothing Then
                ' Closes without saving a workbook that an interrupted export left open.
                If mExcelObert Then mXlsBook.Close(False)
                mExcelObert = False
                mXlsApp.Quit()
                mXlsApp = Nothing
            End If
            ' Saves the placement under Me.Name, the same key Load reads it back from.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Private Sub frmExportarDadesFiscals_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Try
            mPrimeraActivació = True

            ' Placement is read back under Me.Name with bounds derived from pbXmax and pbYmax. The
            ' top and left are given three quarters of those values.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            ' A control with a non-empty Tag gets its text from Trad, keyed by that tag, with the
            ' current text passed in.
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each xObjecte In Me.Controls
                If xObjecte.tag <> "" Then
                    xObjecte.text = Trad(xObjecte.tag, xObjecte.text, False)
                End If
                ' Recurses one level only, into controls whose names start with grp, pan or spl.
                ' Controls nested deeper are not translated.
                If LCase(Microsoft.VisualBasic.Left(xObjecte.name, 3)) = "grp" Or _
                    LCase(Microsoft.VisualBasic.Left(xObjecte.name, 3)) = "pan" Or _
                    LCase(Microsoft.VisualBasic.Left(xObjecte.name, 3)) = "spl" Then
                    For Each xSubObjecte In xObjecte.Controls
                        If xSubObjecte.tag <> "" Then
                            xSubObjecte.text = Trad(xSubObjecte.tag, xSubObjecte.text, False)
                        End If
                    Next
                End If
            Next

            Dim xSetting As String

            xSetting = GetSetting(Application.ProductName, "settings", "UltimFitxerExportat", "") & ""
            ' mFormat is "xls" in either branch; only the proposed path depends on the saved
            ' setting.
            If xSetting = "" Then
                txtNouFitxer.Text = Path.Combine(Path.GetTempPath(), "GemExport.xls")
                mFormat = "xls"
            Else
                txtNouFitxer.Text = xSetting
                mFormat = "xls"
            End If

            lblCancelarElProcés.Visible = False

            ' Every export reads through this read-only connection. If the Open fails, the message
            ' below is shown and the form stays open without a working connection.
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Try
            ' mPrimeraActivació is true only between Load and the first display of the form.
            mPrimeraActivació = False

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
