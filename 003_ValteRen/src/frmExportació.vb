' Exports account or cost-centre data from the open company to a csv, txt or xls file, either one
' line per account or centre with balances or debit/credit totals per period, or one line per
' journal entry line in a date range. btnAcceptar_Click reads the form, fills mTable through the
' read-only OleDb connection opened in Me_Load, and calls a start routine once, the matching
' export routine for each row and zTancarArxiu at the end. Shared fields carry state between these
' steps: mFormat picks the branch in every routine, mRow is the current row and mLin is the next
' spreadsheet row. A timer polls Escape during the loop and sets mCancelar, which the loop checks
' after each row.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Public Class frmExportació
    ''' <summary>
    ''' Replaced in Me_Load by a connection opened with the company's read-only connection string.
    ''' Every query and every Carregar call in this form uses it, and Me_FormClosing closes it.
    ''' </summary>
    Private mConn As New OleDbConnection
    ''' <summary>
    ''' Rebuilt for each export with that export's SQL and parameters, so nothing carries over from
    ''' one run to the next.
    ''' </summary>
    Private mAdapt As New OleDbDataAdapter
    Private mTable As New DataTable
    ''' <summary>
    ''' The row being exported. The For Each loops use this field as their loop variable, and
    ''' zExportarCompte and zExportarMoviments read it instead of taking a parameter, so they only
    ''' work while one of those loops is running.
    ''' </summary>
    Private mRow As DataRow
    ''' <summary>
    ''' Set to True in Me_Load and back to False in Me_Shown. No other code in this form reads it.
    ''' </summary>
    Private mPrimeraActivació As Boolean

    ''' <summary>
    ''' Column names read from mRow for the code and description. optFinancera_CheckedChanged sets
    ''' them to the Centres or the Comptes columns, so they must match the table the query selects.
    ''' </summary>
    Private mCampCodi As String
    Private mCampDescripció As String
    Private mSql As String
    ''' <summary>
    ''' Trimmed output path taken from the text box when Accept is pressed. Every later file step
    ''' writes to this path and it is saved as the last exported file.
    ''' </summary>
    Private mNouCamí As String
    ''' <summary>
    ''' Selected indexes of the two period combos. Me_Load fills the combos with periods 0 to 13 in
    ''' order, so an index is also a period number.
    ''' </summary>
    Private mPeriIni As Byte
    Private mPeriFi As Byte
    ''' <summary>
    ''' Spreadsheet row counter. The start routines set it to 2, the header row, and each export
    ''' call adds 1 before writing, so data begins on row 3. Both text formats also advance it, but
    ''' they do not use it.
    ''' </summary>
    Private mLin As Long
    ''' <summary>
    ''' File number from FreeFile. The csv and txt branches use it for every FileOpen, PrintLine and
    ''' FileClose.
    ''' </summary>
    Private mNumArxiu As Integer
    ''' <summary>
    ''' First and last dates of the movement extract. Both are derived from the selected periods in
    ''' btnAcceptar_Click.
    ''' </summary>
    Private mDataIni As Date
    Private mDataFi As Date
    ''' <summary>
    ''' Per-row decision in the movement loop about whether the current entry line is written.
    ''' </summary>
    Private mProcedir As Boolean
    ''' <summary>
    ''' One of "csv", "txt" or "xls". Me_Load sets it from the remembered file's extension and the
    ''' three format click handlers change it. Each export routine branches on it, and any other
    ''' value writes nothing.
    ''' </summary>
    Private mFormat As String
    ''' <summary>
    ''' Reused for every row. Carregar reloads it for the current code, and zExportarCompte then
    ''' reads its per-period debit and credit arrays.
    ''' </summary>
    Private mClsCompte As New clsGwCompte
    Private mClsCentre As New clsGwCentreCost

    ''' <summary>
    ''' The Excel instance is created when an xls export starts. Only the
    ''' xls branch of zTancarArxiu quits it.
    ''' </summary>
    Private mXlsApp As Excel.Application
    ''' <summary>
    ''' zTancarArxiu tests this for Nothing to decide whether there is a workbook to save.
    ''' </summary>
    Private mXlsBook As Excel.Workbook
    Private mXlsSheet As New Excel.Worksheet
    ''' <summary>
    ''' Set when the account export opens Excel and cleared by zTancarArxiu. No code here reads it.
    ''' </summary>
    Private mExcelObert As Boolean = False
    ''' <summary>
    ''' Reset at the start of each export. Timer1_Tick sets it when the user confirms cancelling,
    ''' and each export loop tests it after DoEvents.
    ''' </summary>
    Private mCancelar As Boolean = False

    ''' <summary>
    ''' GetKeyState answers negative for a key that is down, as the Windows call of that name does,
    ''' which Mono lacks: an Escape that the form (KeyPreview) has seen go down, and not up, since the
    ''' last call counts as down. Timer1_Tick tests for &lt; 0.
    ''' </summary>
    Private mEscape As Short
    Public Function GetKeyState(ByVal nVirtKey As Integer) As Short
        ' Only Escape is tracked. Any other key code gives 0, which Timer1_Tick treats as not
        ' pressed.
        GetKeyState = If(nVirtKey = Keys.Escape, mEscape, 0S)
        mEscape = 0
    End Function

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then mEscape = -1
    End Sub

    Private Sub Me_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then mEscape = 0
    End Sub


#Region " -> Botons "
    ''' <summary>
    ''' Opens the centre picker or the account picker, depending on the cost option, starting from
    ''' the current upper code. An empty return, such as a cancelled pick, leaves the text box as it
    ''' was.
    ''' </summary>
    Private Sub btnTriaCompteZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteZ.Click
        If optCostos.Checked Then
            Dim lCentreCost As String = txtCodiZ.Text
            lCentreCost = TriaCentre(lCentreCost)
            If lCentreCost <> "" Then txtCodiZ.Text = lCentreCost
        Else
            Dim lCompte As String = txtCodiZ.Text
            lCompte = TriaCompte(lCompte)
            If lCompte <> "" Then txtCodiZ.Text = lCompte
        End If
    End Sub
    ''' <summary>
    ''' Same as the upper-code button, but fills the lower-code text box.
    ''' </summary>
    Private Sub btnTriaCompteA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteA.Click
        If optCostos.Checked Then
            Dim lCentreCost As String = txtCodiA.Text
            lCentreCost = TriaCentre(lCentreCost)
            If lCentreCost <> "" Then txtCodiA.Text = lCentreCost
        Else
            Dim lCompte As String = txtCodiA.Text
            lCompte = TriaCompte(lCompte)
            If lCompte <> "" Then txtCodiA.Text = lCompte
        End If
    End Sub
    ''' <summary>
    ''' Runs one export. Balance options and the movement option are handled by two separate If
    ''' blocks. Each block queries, writes a header, writes the rows, closes the file and remembers
    ''' the path. Any exception raised directly in this handler jumps to the Catch, which restores
    ''' the cursor and shows the message. Exceptions inside the helper routines are caught by their
    ''' own handlers instead.
    ''' </summary>
    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Try
            mCancelar = False

            mNouCamí = Trim(txtNouFitxer.Text)
            ' An empty path returns to the text box before the cursor or labels change, so nothing
            ' needs to be undone.
            If mNouCamí = "" Then
                txtNouFitxer.Focus()
                Exit Sub
            End If

            mPeriIni = comboMesosA.SelectedIndex
            mPeriFi = comboMesosZ.SelectedIndex
            Me.Cursor = Cursors.WaitCursor
            lblCancelarElProcés.Visible = True

            ' Balance and debit/credit exports, one output line per account or cost centre.
            If optSaldosAcum.Checked Or optSaldosMens.Checked Or optDHAcum.Checked Or optDHMens.Checked Then

                Dim Sql As String
                Dim lCodiZ As String
                ' OleDb uses positional ? placeholders. The names given to AddWithValue are
                ' ignored, so parameters must be added in the same order as the placeholders:
                ' lower code, upper code, level.
                If optFinancera.Checked Then
                    Sql = "Select * From Comptes " & _
                          "Where ComCodi >= ? And ComCodi <= ? " & _
                            "And Len(ComCodi) <= ? " & _
                          "Order by ComCodi "
                    lCodiZ = txtCodiZ.Text
                Else
                    Sql = "Select * From Centres " & _
                          "Where CenCodi >= ? And CenCodi <= ? " & _
                            "And Len(CenCodi) <= ? " & _
                          "Order by CenCodi "
                    ' Cost-centre codes are compared as text. Appending nines makes the upper
                    ' bound cover every longer code that starts with it. For example, "12" becomes
                    ' "12999999999", so "125" passes because '5' sorts before '9'. Account codes
                    ' use the upper bound unchanged.
                    lCodiZ = txtCodiZ.Text & "999999999"
                End If
                mAdapt = New OleDbDataAdapter(Sql, mConn)
                mAdapt.SelectCommand.Parameters.AddWithValue("@CodiA", txtCodiA.Text)
                mAdapt.SelectCommand.Parameters.AddWithValue("@CodiZ", lCodiZ)
                ' The level limits code length. With level 4, "43" and "4300" pass but "430001"
                ' does not. CDbl throws on non-numeric text, which ends the export in the Catch
                ' before any file is opened.
                mAdapt.SelectCommand.Parameters.AddWithValue("@Nivell", CDbl(txtNivell.Text))
                mTable = New DataTable
                mAdapt.Fill(mTable)
                ' With no matching rows, no file is started and the loop does not run.
                If mTable.Rows.Count > 0 Then
                    zComençarArxiuCompte()
                    btnAcceptar.Visible = False
                    lblProcésEnCurs.Visible = True
                    Timer1.Start()
                    lblCancelarElProcés.Visible = True


                    ' The loop assigns the mRow field directly, which is how the export routines
                    ' see the current row.
                    For Each mRow In mTable.Rows

                        ' Shows the code and description being processed. Refresh repaints the
                        ' label at once, since the loop otherwise keeps the UI thread busy.
                        lblProcésEnCurs.Text = mRow(mCampCodi) & "  " & mRow(mCampDescripció)
                        lblProcésEnCurs.Refresh()

                        Dim lOk As Boolean

                        ' With superior accounts included, every row the query returned up to the
                        ' level is exported. Without them, only codes whose length equals the
                        ' level are exported. For example, with level 6, "43" is loaded but
                        ' skipped, and "430000" is exported.
                        If chkIncloureComptesSuperiors.Checked Then
                            If optFinancera.Checked Then
                                ' Carregar loads the per-period figures for this code into the
                                ' shared object. This must happen before zExportarCompte, which
                                ' reads those figures rather than mRow.
                                mClsCompte.Carregar(LaActual, mRow("ComCodi"), mConn)
                            Else
                                mClsCentre.Carregar(LaActual, mRow("CenCodi"), mConn)
                            End If
                            lOk = True
                        Else
                            If optFinancera.Checked Then
                                mClsCompte.Carregar(LaActual, mRow("ComCodi"), mConn)
                                lOk = Len(mRow("ComCodi")) = txtNivell.Text
                            Else
                                mClsCentre.Carregar(LaActual, mRow("CenCodi"), mConn)
                                lOk = Len(mRow("CenCodi")) = txtNivell.Text
                            End If
                        End If


                        If lOk Then zExportarCompte()

                        ' DoEvents lets Timer1_Tick and the key events run during the loop.
                        ' Cancelling stops after the current row, and the file is still closed
                        ' below with the rows written so far.
                        Application.DoEvents()
                        If mCancelar Then
                            Exit For
                        End If
                    Next
                    Timer1.Stop()
                    lblCancelarElProcés.Visible = False

                End If
                mTable.Dispose()
                btnAcceptar.Visible = True
                Me.Cursor = Cursors.Default
                zTancarArxiu()
                ' Remembers the path so Me_Load offers the same file and format next time.
                SaveSetting(Application.ProductName, "settings", "UltimFitxerExportat", mNouCamí)
            End If

            ' Journal extract, one output line per entry line, ordered by date, journal, number
            ' and line.
            If optExtrMov.Checked Then

                ' Periods 0 and 1 both start on the first day of the year. A later period starts
                ' the day after the previous period ends. For example, a start index of 5 gives
                ' the end date of period 4 plus one day.
                If mPeriIni < 2 Then
                    mDataIni = LaActual.DataInici
                Else
                    mDataIni = LaActual.PeriodesDataFi(mPeriIni - 1).AddDays(1)
                End If

                mDataFi = LaActual.PeriodesDataFi(mPeriFi)

                Dim Sql As String
                ' The dates are inlined through aSqlDate, while the codes stay as positional
                ' parameters.
                If optFinancera.Checked Then
                    Sql = "SELECT AssentCap.*, AssentDet.*, Comptes.ComDescripció, pr.PreCodi, pr.PreDesc, pa.ParCodi, pa.ParDesc " & _
                          "FROM ((((AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap) LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi) LEFT JOIN Pressupost pr ON pr.PreId = AssentDet.PreId) LEFT JOIN Partides pa ON pa.ParId = AssentDet.PrePParId) " & _
                          "Where ComCodi >= ? And ComCodi <= ? And Len(ComCodi) <= ? And AscData >= " & aSqlDate(mDataIni, True) & " And AscData <= " & aSqlDate(mDataFi, True) & " " & _
                          "Order by AscData, AscDiari, AscNúmero, AsdLínia "
                Else
                    ' Concatenating '' to the centre column turns a null centre into empty text.
                    ' Lines without a centre then compare as "", so they pass only when the lower
                    ' bound is empty.
                    Sql = "SELECT AssentCap.*, AssentDet.*, Comptes.ComDescripció, pr.PreCodi, pr.PreDesc, pa.ParCodi, pa.ParDesc " & _
                          "FROM ((((AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap) LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi) LEFT JOIN Pressupost pr ON pr.PreId = AssentDet.PreId) LEFT JOIN Partides pa ON pa.ParId = AssentDet.PrePParId) " & _
                          "Where AsdCentreCost & '' >= ? And AsdCentreCost & '' <= ?  And AscData >= " & aSqlDate(mDataIni, True) & " And AscData <= " & aSqlDate(mDataFi, True) & "" & _
                          "Order by AscData, AscDiari, AscNúmero, AsdLínia "
                End If
                mAdapt = New OleDbDataAdapter(Sql, mConn)
                mAdapt.SelectCommand.Parameters.AddWithValue("@CodiA", txtCodiA.Text)
                ' Same upper-bound padding with nines as in the balance query, applied only to
                ' cost centres.
                mAdapt.SelectCommand.Parameters.AddWithValue("@CodiZ", If(optFinancera.Checked, txtCodiZ.Text, txtCodiZ.Text & "999999999"))
                ' Only the financial query has a third placeholder, the code-length limit, so the
                ' level is added only in that case. txtNivell is hidden in this mode, but its
                ' value is still used here.
                If optFinancera.Checked Then mAdapt.SelectCommand.Parameters.AddWithValue("@Nivell", CDbl(txtNivell.Text))
                mTable = New DataTable
                mAdapt.Fill(mTable)
                If mTable.Rows.Count > 0 Then
                    zComençarArxiuMoviments()
                    btnAcceptar.Visible = False
                    lblProcésEnCurs.Visible = True
                    Timer1.Start()
                    lblCancelarElProcés.Visible = True

                    For Each mRow In mTable.Rows

                        lblProcésEnCurs.Text = mRow("AscData") & "  " & mRow("AscTipus") & "  " & mRow("AscDiari") & " " & mRow("AscNúmero") & "·" & mRow("AsdLínia") & "  " & mRow("AsdCompte")
                        lblProcésEnCurs.Refresh()
                        ' Entry type decides whether a line fits the selected period range. Type
                        ' "O" is written only when the range starts at period 0. Types "R" and "T"
                        ' are written only when it ends at period 13. Any other type is skipped
                        ' when the range is period 0 alone or period 13 alone. For example, a
                        ' range of 1 to 12 drops "O", "R" and "T" lines.
                        mProcedir = True
                        ' Appending "" turns a DBNull type into empty text, which then falls to
                        ' Case Else.
                        Select Case CStr(mRow("AscTipus") & "")
                            Case "O" : If mPeriIni <> 0 Then mProcedir = False
                            Case "R", "T" : If mPeriFi <> 13 Then mProcedir = False
                            Case Else : If mPeriFi = 0 Or mPeriIni = 13 Then mProcedir = False
                        End Select
                        If mProcedir Then zExportarMoviments()

                        Application.DoEvents()
                        If mCancelar Then
                            Exit For
                        End If
                    Next
                    Timer1.Stop()
                    lblCancelarElProcés.Visible = False
                End If
                mTable.Dispose()
                btnAcceptar.Visible = True
                Me.Cursor = Cursors.Default
                zTancarArxiu()
                SaveSetting(Application.ProductName, "settings", "UltimFitxerExportat", mNouCamí)
            End If
            lblCancelarElProcés.Visible = False

        Catch ex As Exception
            ' Restores the cursor. The buttons and labels are left as the failure found them.
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Lets the user pick the output file while keeping the extension already in the text box. A
    ''' name chosen with another extension, or with none, gets the original extension back.
    ''' </summary>
    Private Sub btnTriaArxiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaArxiu.Click
        Try
            With SaveFileDialog1
                ' Pre-fills the dialog with the current path. The extension taken here is the one
                ' the result is forced back to.
                .FileName = txtNouFitxer.Text
                Dim mExt As String = System.IO.Path.GetExtension(.FileName)

                .InitialDirectory = System.IO.Path.GetDirectoryName(.FileName)
                If optFormatCSV.Checked Then .Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
                If optFormatXLS.Checked Then .Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                If optFormatTXT.Checked Then .Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
                .FilterIndex = 1
                .RestoreDirectory = True

                If .ShowDialog() = DialogResult.OK Then
                    If .FileName <> "" Then
                        Dim mExt2 As String = System.IO.Path.GetExtension(.FileName)

                        ' Example: with "x.csv" in the box, a chosen "y.txt" gives Left("y.txt", 5
                        ' - 4) & ".csv", which is "y.csv". A chosen "y" has the empty extension,
                        ' so ".csv" is simply appended.
                        If mExt2 <> mExt Then
                            .FileName = Strings.Left(.FileName, Len(.FileName) - Len(mExt2)) & mExt
                        End If

                        txtNouFitxer.Text = .FileName
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region
#Region " -> Form "
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' State converts to Boolean: Closed, which is 0, gives False, and Open gives True. So
            ' only an open connection is closed and disposed.
            If mConn.State Then
                mConn.Close()
                mConn.Dispose()
            End If

            ' Saves the window position and size, which Me_Load reads back next time.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Restores the window geometry, translates captions, fills the period combos, restores the
    ''' last export file and its format, and opens the read-only connection.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivació = True

            ' Position defaults to 10 and is capped at three quarters of the screen extent, so the
            ' window cannot be restored fully off screen. Size is kept between the form's minimum
            ' size and the screen.
            Me.Top = FormSettingTop(Me.Name, 10, 0, (pbYmax * 0.75))
            Me.Left = FormSettingLeft(Me.Name, 10, 0, (pbXmax * 0.75))
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)


            ' Translates each control whose Tag is set. Children of containers whose names start
            ' with grp, pan or spl are translated one level down. Controls nested deeper keep
            ' their designer text.
            For Each lControl In Me.Controls
                If lControl.tag <> "" Then lControl.text = Trad(lControl.tag, lControl.text)
                If LCase(Strings.Left(lControl.name, 3)) = "grp" _
                 Or LCase(Strings.Left(lControl.name, 3)) = "pan" _
                 Or LCase(Strings.Left(lControl.name, 3)) = "spl" Then
                    For Each cTag In lControl.Controls
                        If cTag.tag <> "" Then cTag.text = Trad(cTag.tag, cTag.text)
                    Next
                End If
            Next lControl

            ' Meses en los comboboxes
            For n = 0 To 13
                comboMesosA.Items.Add(CStr(n & " - " & UCase(LaActual.Periodes(n))))
                comboMesosZ.Items.Add(CStr(n & " - " & UCase(LaActual.Periodes(n))))
            Next
            ' Both combos start on period 12.
            comboMesosA.Text = "12 - " & UCase(LaActual.Periodes(12))
            comboMesosZ.Text = comboMesosA.Text

            optFormatCSV.Checked = True

            Dim lFitxer As String = GetSetting(Application.ProductName, "settings", "UltimFitxerExportat", "")
            ' With no saved file, or one whose extension is not csv, xls or txt, the default is
            ' GemExport.csv in the temp folder.
            If lFitxer = "" Then
                txtNouFitxer.Text = System.IO.Path.Combine(System.IO.Path.GetTempPath, "GemExport.csv")
                optFormatCSV.Checked = True
                mFormat = "csv"
            Else
                txtNouFitxer.Text = lFitxer

                Select Case LCase(System.IO.Path.GetExtension(lFitxer))
                    Case ".csv"
                        optFormatCSV.Checked = True
                        mFormat = "csv"

                    Case ".xls"
                        optFormatXLS.Checked = True
                        mFormat = "xls"

                    Case ".txt"
                        optFormatTXT.Checked = True
                        mFormat = "txt"

                    Case Else
                        txtNouFitxer.Text = System.IO.Path.Combine(System.IO.Path.GetTempPath, "GemExport.csv")
                        optFormatCSV.Checked = True
                        mFormat = "csv"
                End Select
            End If


            ' The cost-centre option can be used only when the company has the cost option.
            optCostos.Enabled = LaActual.OpcióCostos


            lblCancelarElProcés.Visible = False

            ' The connection is opened last. An exception in any earlier step skips this line, and
            ' the form stays open with no usable connection.
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try

            ' Cleared once the form is first displayed.
            mPrimeraActivació = False

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region
#Region " -> Radio buttons "
    ''' <summary>
    ''' Switches the form between cost centres and accounts. It sets the code and description
    ''' columns, the default level, the level description, the code labels, the maximum code length
    ''' and default code bounds taken from the company. Both branches depend on optCostos, not on
    ''' the state of the sender.
    ''' </summary>
    Private Sub optFinancera_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFinancera.CheckedChanged
        Try
            If optCostos.Checked Then
                mCampCodi = "CenCodi"
                mCampDescripció = "CenDescripció"
                ' The default level for cost centres is the last entry of the company's
                ' centre-level list, which has NivellsCostosComptesQuants entries.
                txtNivell.Text = LaActual.NivellsCostosComptes(LaActual.NivellsCostosComptesQuants - 1)
                lblNivellsText.Text = LaActual.NivellsCostosComptesText

                lblCodiA.Text = Trad(12.011, "Centre de Cost Inferior :")
                lblCodiZ.Text = Trad(12.012, "Centre de Cost Superior :")

                txtCodiA.MaxLength = LaActual.LongitudCentreCostOperatiu
                txtCodiZ.MaxLength = LaActual.LongitudCentreCostOperatiu

                txtCodiA.Text = LaActual.CentreMinMax(0)
                txtCodiZ.Text = LaActual.CentreMinMax(1)

            Else
                mCampCodi = "ComCodi"
                mCampDescripció = "ComDescripció"

                ' For accounts, the maximum code length is used as both the default level and the
                ' text box limit.
                txtNivell.Text = LaActual.NivellMaxLong
                lblNivellsText.Text = LaActual.NivellsText

                lblCodiA.Text = Trad(9.011, "Compte Inferior :")
                lblCodiZ.Text = Trad(9.012, "Compte Superior :")

                txtCodiA.MaxLength = LaActual.NivellMaxLong
                txtCodiZ.MaxLength = LaActual.NivellMaxLong

                txtCodiA.Text = LaActual.CompteMinMax(0)
                txtCodiZ.Text = LaActual.CompteMinMax(1)

            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Each format button records the format and then adjusts the file name's extension to match
    ''' it.
    ''' </summary>
    Private Sub optFormatCSV_Click(sender As System.Object, e As System.EventArgs) Handles optFormatCSV.Click
        mFormat = "csv"
        zActualitzarExtensióNom()
    End Sub
    Private Sub optFormatTXT_Click(sender As System.Object, e As System.EventArgs) Handles optFormatTXT.Click
        mFormat = "txt"
        zActualitzarExtensióNom()
    End Sub
    Private Sub optFormatXLS_Click(sender As System.Object, e As System.EventArgs) Handles optFormatXLS.Click
        mFormat = "xls"
        zActualitzarExtensióNom()
    End Sub
    ''' <summary>
    ''' Level controls do not apply to the movement extract, so they are hidden while it is
    ''' selected.
    ''' </summary>
    Private Sub optExtrMov_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optExtrMov.CheckedChanged
        chkIncloureComptesSuperiors.Visible = Not optExtrMov.Checked
        txtNivell.Visible = Not optExtrMov.Checked
        lblNivellsA.Visible = Not optExtrMov.Checked
        lblNivellsB.Visible = Not optExtrMov.Checked
        lblNivellsText.Visible = Not optExtrMov.Checked
    End Sub
    ''' <summary>
    ''' Makes the path end with the extension of mFormat. It looks at the last four characters,
    ''' replaces a known extension, or appends one.
    ''' </summary>
    Private Sub zActualitzarExtensióNom()
        Try
            If Len(txtNouFitxer.Text) > 0 Then
                Select Case mFormat
                    Case "csv"
                        Select Case UCase(Strings.Right(txtNouFitxer.Text, 4))
                            Case ".CSV" ' No fer res
                            ' Replace with a text comparison matches the extension regardless of
                            ' case, so "DATA.XLS" becomes "DATA.csv".
                            Case ".XLS" : txtNouFitxer.Text = Replace(txtNouFitxer.Text, ".xls", ".csv", Compare:=CompareMethod.Text)
                            Case ".TXT" : txtNouFitxer.Text = Replace(txtNouFitxer.Text, ".txt", ".csv", Compare:=CompareMethod.Text)
                            Case Else : txtNouFitxer.Text = txtNouFitxer.Text & ".csv"
                        End Select

                    Case "xls"
                        Select Case UCase(Strings.Right(txtNouFitxer.Text, 4))
                            Case ".CSV" : txtNouFitxer.Text = Replace(txtNouFitxer.Text, ".csv", ".xls", Compare:=CompareMethod.Text)
                            Case ".XLS" ' No fer res
                            Case ".TXT" : txtNouFitxer.Text = Replace(txtNouFitxer.Text, ".txt", ".xls", Compare:=CompareMethod.Text)
                            Case Else : txtNouFitxer.Text = txtNouFitxer.Text & ".xls"
                        End Select

                    Case "txt"
                        Select Case UCase(Strings.Right(txtNouFitxer.Text, 4))
                            Case ".CSV" : txtNouFitxer.Text = Replace(txtNouFitxer.Text, ".csv", ".txt", Compare:=CompareMethod.Text)
                            Case ".XLS" : txtNouFitxer.Text = Replace(txtNouFitxer.Text, ".xls", ".txt", Compare:=CompareMethod.Text)
                            Case ".TXT" ' No fer res
                            Case Else : txtNouFitxer.Text = txtNouFitxer.Text & ".txt"
                        End Select
                End Select


                ' Collapses the double dot left when a name ending in a bare dot gets an extension
                ' appended. For example, "export." becomes "export..csv" and then "export.csv".
                txtNouFitxer.Text = Replace(txtNouFitxer.Text, "..", ".")

            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region
#Region "Exportar"
    ''' <summary>
    ''' Opens the output for a balance export and writes its headers. The txt format has no header.
    ''' The csv format writes the company name, then "Compte;;" for the code and description
    ''' columns, then one column per period for balances or two, D and H, for debit/credit totals.
    ''' The xls format starts Excel and writes the same headers on rows 1 and 2.
    ''' </summary>
    Private Sub zComençarArxiuCompte()
        Try
            Select Case mFormat
                Case "txt"
                    mNumArxiu = FreeFile()
                    FileOpen(mNumArxiu, mNouCamí, OpenMode.Output)

                Case "csv"
                    mNumArxiu = FreeFile()
                    FileOpen(mNumArxiu, mNouCamí, OpenMode.Output)
                    PrintLine(mNumArxiu, LaActual.Nom)

                    Dim lLinia As String = Trad(9, "Compte") & ";;"
                    ' Converting to Integer first keeps the subtraction out of Byte arithmetic,
                    ' where an end period before the start period would overflow. With the
                    ' conversion, that case gives a count of zero or less and no period columns.
                    ' For example, periods 1 to 3 give n = 1..3 and headers for periods 1, 2 and
                    ' 3.
                    For n = 1 To (CInt(mPeriFi) - mPeriIni) + 1

                        If optSaldosAcum.Checked Or optSaldosMens.Checked Then lLinia &= LaActual.Periodes(mPeriIni + n - 1) & ";"
                        If optDHAcum.Checked Or optDHMens.Checked Then
                            lLinia &= "D " & LaActual.Periodes(mPeriIni + n - 1) & ";"
                            lLinia &= "H " & LaActual.Periodes(mPeriIni + n - 1) & ";"
                        End If
                    Next
                    PrintLine(mNumArxiu, lLinia)

                Case "xls"
                    mXlsApp = New Excel.Application
                    mXlsBook = mXlsApp.Workbooks.Add
                    mXlsSheet = mXlsBook.Sheets(1)
                    mExcelObert = True

                    With mXlsSheet
                        .Cells(1, 2) = LaActual.Nom
                        .Cells(2, 1) = Trad(9, "Compte")
                        ' Period columns start at column 3 after the code and description.
                        ' Balances go in column 2 + n. Debit/credit pairs go in columns 3 + 2(n-1)
                        ' and 4 + 2(n-1), so with three periods they fill columns 3 to 8.
                        For n = 1 To (CInt(mPeriFi) - mPeriIni) + 1
                            If optSaldosAcum.Checked Or optSaldosMens.Checked Then
                                .Cells(2, 2).EntireRow.HorizontalAlignment = Excel.Constants.xlRight
                                .Cells(2, 2 + n).value = LaActual.Periodes(mPeriIni + n - 1)
                            End If

                            If optDHAcum.Checked Or optDHMens.Checked Then
                                .Cells(2, 3 + ((n - 1) * 2)).entirerow.HorizontalAlignment = Excel.Constants.xlRight
                                .Cells(2, 4 + ((n - 1) * 2)).entirerow.HorizontalAlignment = Excel.Constants.xlRight

                                .Cells(2, 3 + ((n - 1) * 2)).value = "D " & LaActual.Periodes(mPeriIni + n - 1)
                                .Cells(2, 4 + ((n - 1) * 2)).value = "H " & LaActual.Periodes(mPeriIni + n - 1)
                            End If

                        Next
                        ' Row 2 is the header row. zExportarCompte adds 1 before writing, so the
                        ' first account lands on row 3.
                        mLin = 2
                    End With
            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the output for a movement extract and writes the company name and 19 column titles.
    ''' zExportarMoviments writes its fields in this same order for csv and xls, so any column
    ''' change must be made in both routines.
    ''' </summary>
    Public Sub zComençarArxiuMoviments()
        Try
            Select Case mFormat
                Case "txt"
                    mNumArxiu = FreeFile()
                    FileOpen(mNumArxiu, mNouCamí, OpenMode.Output)

                Case "csv"
                    mNumArxiu = FreeFile()
                    FileOpen(mNumArxiu, mNouCamí, OpenMode.Output)
                    PrintLine(mNumArxiu, LaActual.Nom)
                    PrintLine(mNumArxiu, Trad(38, "Tipus") & ";" & _
                                         Trad(8, "Data") & ";" & _
                                         Trad(51, "Diari") & ";" & _
                                         Trad(7, "Número") & ";" & _
                                         Trad(21, "Línia") & ";" & _
                                         Trad(9, "Compte") & ";" & _
                                         Trad(13, "C.Cost") & ";" & _
                                         Trad(10, "Descripció") & ";" & _
                                         Trad("Pressupost{ES}Presupuesto") & ";" & _
                                         Trad(10, "Descripció") & ";" & _
                                         Trad("Partida") & ";" & _
                                         Trad(10, "Descripció") & ";" & _
                                         Trad(17, "Control") & ";" & _
                                         "D/H" & ";" & _
                                         Trad(11, "Import") & ";" & _
                                         Trad(14, "Divisa") & ";" & _
                                         Trad(16, "Import Div.") & ";" & _
                                         Trad(38, "Tipus") & ";" & _
                                         "Id")
                Case "xls"
                    mXlsApp = New Excel.Application
                    mXlsBook = mXlsApp.Workbooks.Add
                    mXlsSheet = mXlsBook.Sheets(1)
                    With mXlsSheet
                        .Cells(1, 2) = LaActual.Nom
                        ' The xls header mirrors the csv header one title per column, with row 2
                        ' as the header row.
                        .Cells(2, 1).value = Trad(38, "Tipus")
                        .Cells(2, 2).value = Trad(8, "Data")
                        .Cells(2, 3).value = Trad(51, "Diari")
                        .Cells(2, 4).value = Trad(7, "Número")
                        .Cells(2, 5).value = Trad(21, "Línia")
                        .Cells(2, 6).value = Trad(9, "Compte")
                        .Cells(2, 7).value = Trad(13, "C.Cost")
                        .Cells(2, 8).value = Trad(10, "Descripció")
                        .Cells(2, 9).value = Trad("Pressupost{ES}Presupuesto")
                        .Cells(2, 10).value = Trad(10, "Descripció")
                        .Cells(2, 11).value = Trad("Partida")
                        .Cells(2, 12).value = Trad(10, "Descripció")
                        .Cells(2, 13).value = Trad(17, "Control")
                        .Cells(2, 14).value = "D/H"
                        .Cells(2, 15).value = Trad(11, "Import")
                        .Cells(2, 16).value = Trad(14, "Divisa")
                        .Cells(2, 17).value = Trad(16, "Import Div.")
                        .Cells(2, 18).value = Trad(38, "Tipus")
                        .Cells(2, 19).value = "Id"
                        mLin = 2

                    End With
            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the current account or centre for each selected period in the chosen layout. The
    ''' loaded figures are treated as running totals. Accumulated balance is debit minus credit at
    ''' that period. Monthly values are the change from the previous period. Period 0 has no
    ''' predecessor, so its own value is used. Example: debit 500 and credit 200 at period 4,
    ''' against 300 and 150 at period 3, gives a monthly balance of (500 - 300) - (200 - 150) = 150.
    ''' </summary>
    Private Sub zExportarCompte()
        Try

            mLin += 1
            Dim mLinia As String
            Dim mVal

            Select Case mFormat
                Case "csv"
                    ' Semicolons in the description become spaces so they cannot add columns to
                    ' the csv line. A null description becomes empty text.
                    mLinia = mRow(mCampCodi) & ";" & Replace(CStr(mRow(mCampDescripció) & ""), ";", " ") & ";"

                    For n = mPeriIni To mPeriFi

                        If optSaldosAcum.Checked Then
                            If optCostos.Checked Then
                                mLinia &= Math.Round(mClsCentre.CenDeure(n) - mClsCentre.CenHaver(n), 2) & ";"
                            Else
                                mLinia &= Math.Round(mClsCompte.ComDeure(n) - mClsCompte.ComHaver(n), 2) & ";"
                            End If
                        End If

                        If optSaldosMens.Checked Then
                            If n = 0 Then
                                If optCostos.Checked Then
                                    mLinia &= Math.Round(mClsCentre.CenDeure(n) - mClsCentre.CenHaver(n), 2) & ";"
                                Else
                                    mLinia &= Math.Round(mClsCompte.ComDeure(n) - mClsCompte.ComHaver(n), 2) & ";"
                                End If
                            Else
                                If optCostos.Checked Then
                                    mLinia &= Math.Round((mClsCentre.CenDeure(n) - mClsCentre.CenDeure(n - 1)) - (mClsCentre.CenHaver(n) - mClsCentre.CenHaver(n - 1)), 2) & ";"
                                Else
                                    mLinia &= Math.Round((mClsCompte.ComDeure(n) - mClsCompte.ComDeure(n - 1)) - (mClsCompte.ComHaver(n) - mClsCompte.ComHaver(n - 1)), 2) & ";"
                                End If
                            End If
                        End If

                        If optDHAcum.Checked Then
                            If optCostos.Checked Then
                                mLinia &= Math.Round(mClsCentre.CenDeure(n), 2) & ";"
                                mLinia &= Math.Round(mClsCentre.CenHaver(n), 2) & ";"
                            Else
                                mLinia &= Math.Round(mClsCompte.ComDeure(n), 2) & ";"
                                mLinia &= Math.Round(mClsCompte.ComHaver(n), 2) & ";"
                            End If
                        End If

                        If optDHMens.Checked Then
                            If n = 0 Then
                                If optCostos.Checked Then
                                    mLinia &= Math.Round(mClsCentre.CenDeure(n), 2) & ";"
                                    mLinia &= Math.Round(mClsCentre.CenHaver(n), 2) & ";"
                                Else
                                    mLinia &= Math.Round(mClsCompte.ComDeure(n), 2) & ";"
                                    mLinia &= Math.Round(mClsCompte.ComHaver(n), 2) & ";"
                                End If
                            Else
                                If optCostos.Checked Then
                                    mLinia &= Math.Round(mClsCentre.CenDeure(n) - mClsCentre.CenDeure(n - 1), 2) & ";"
                                    mLinia &= Math.Round(mClsCentre.CenHaver(n) - mClsCentre.CenHaver(n - 1), 2) & ";"
                                Else
                                    mLinia &= Math.Round(mClsCompte.ComDeure(n) - mClsCompte.ComDeure(n - 1), 2) & ";"
                                    mLinia &= Math.Round(mClsCompte.ComHaver(n) - mClsCompte.ComHaver(n - 1), 2) & ";"
                                End If
                            End If
                        End If

                    Next
                    PrintLine(mNumArxiu, mLinia)

                Case "txt"
                    ' Fixed-width line: the code is padded or cut to 19 characters for centres or
                    ' 10 for accounts, and the description to 30. Each amount follows in a
                    ' right-aligned 14-character field.
                    mLinia = Strings.Left(mRow(mCampCodi) & Space(19), IIf(optCostos.Checked, 19, 10)) & Strings.Left(mRow(mCampDescripció) & Space(30), 30)

                    For n = mPeriIni To mPeriFi
                        If optSaldosAcum.Checked Then
                            If optCostos.Checked Then
                                ' Text amounts are whole cents. For example, 1234.567 becomes
                                ' 123457, right-aligned in 14 characters. Strings.Right keeps only
                                ' the last 14 characters of a longer number.
                                mVal = Math.Round((mClsCentre.CenDeure(n) - mClsCentre.CenHaver(n)) * 100, 0)
                            Else
                                mVal = Math.Round((mClsCompte.ComDeure(n) - mClsCompte.ComHaver(n)) * 100, 0)
                            End If
                            mLinia &= Strings.Right(Space(14) & mVal, 14)
                        End If

                        If optSaldosMens.Checked Then
                            If n = 0 Then
                                If optCostos.Checked Then
                                    mVal = Math.Round((mClsCentre.CenDeure(n) - mClsCentre.CenHaver(n)) * 100, 0)
                                Else
                                    mVal = Math.Round((mClsCompte.ComDeure(n) - mClsCompte.ComHaver(n)) * 100, 0)
                                End If
                            Else
                                If optCostos.Checked Then
                                    mVal = Math.Round(((mClsCentre.CenDeure(n) - mClsCentre.CenDeure(n - 1)) - (mClsCentre.CenHaver(n) - mClsCentre.CenHaver(n - 1))) * 100, 0)
                                Else
                                    mVal = Math.Round(((mClsCompte.ComDeure(n) - mClsCompte.ComDeure(n - 1)) - (mClsCompte.ComHaver(n) - mClsCompte.ComHaver(n - 1))) * 100, 0)
                                End If
                            End If
                            mLinia &= Strings.Right(Space(14) & mVal, 14)
                        End If

                        If optDHAcum.Checked Then
                            If optCostos.Checked Then
                                mVal = Math.Round((mClsCentre.CenDeure(n)) * 100, 0)
                                mLinia &= Strings.Right(Space(14) & mVal, 14)
                                mVal = Math.Round((mClsCentre.CenHaver(n)) * 100, 0)
                                mLinia &= Strings.Right(Space(14) & mVal, 14)

                            Else
                                mVal = Math.Round(mClsCompte.ComDeure(n) * 100, 0)
                                mLinia &= Strings.Right(Space(14) & mVal, 14)
                                mVal = Math.Round(mClsCompte.ComHaver(n) * 100, 0)
                                mLinia &= Strings.Right(Space(14) & mVal, 14)
                            End If
                        End If

                        If optDHMens.Checked Then
                            If n = 0 Then
                                If optCostos.Checked Then
                                    mVal = Math.Round((mClsCentre.CenDeure(n)) * 100, 0)
                                    mLinia &= Strings.Right(Space(14) & mVal, 14)
                                    mVal = Math.Round((mClsCentre.CenHaver(n)) * 100, 0)
                                    mLinia &= Strings.Right(Space(14) & mVal, 14)
                                Else
                                    mVal = Math.Round(mClsCompte.ComDeure(n) * 100, 0)
                                    mLinia &= Strings.Right(Space(14) & mVal, 14)
                                    mVal = Math.Round(mClsCompte.ComHaver(n) * 100, 0)
                                    mLinia &= Strings.Right(Space(14) & mVal, 14)
                                End If
                            Else
                                If optCostos.Checked Then
                                    mVal = Math.Round((mClsCentre.CenDeure(n) - mClsCentre.CenDeure(n - 1)) * 100, 0)
                                    mLinia &= Strings.Right(Space(14) & mVal, 14)
                                    mVal = Math.Round((mClsCentre.CenHaver(n) - mClsCentre.CenHaver(n - 1)) * 100, 0)
                                    mLinia &= Strings.Right(Space(14) & mVal, 14)
                                Else
                                    mVal = Math.Round((mClsCompte.ComDeure(n) - mClsCompte.ComDeure(n - 1)) * 100, 0)
                                    mLinia &= Strings.Right(Space(14) & mVal, 14)
                                    mVal = Math.Round((mClsCompte.ComHaver(n) - mClsCompte.ComHaver(n - 1)) * 100, 0)
                                    mLinia &= Strings.Right(Space(14) & mVal, 14)
                                End If
                            End If

                        End If
                    Next

                    PrintLine(mNumArxiu, mLinia)


                Case "xls"

                    Dim lc As Integer

                    With mXlsSheet

                        If optCostos.Checked Then
                            ' The code and description come from the loaded object rather than
                            ' from mRow.
                            .Cells(mLin, 1).value = mClsCentre.CenCodi
                            .Cells(mLin, 2).value = mClsCentre.CenDescripció
                        Else
                            .Cells(mLin, 1).value = mClsCompte.ComCodi
                            .Cells(mLin, 2).value = mClsCompte.ComDescripció
                        End If

                        For n = mPeriIni To mPeriFi

                            ' Balance column for this period: 3 plus the offset from the first
                            ' period. For example, with a start period of 2, period 4 goes in
                            ' column 5.
                            lc = 3 + (n - mPeriIni)
                            .Cells(mLin, lc).HorizontalAlignment = Excel.Constants.xlRight

                            If optSaldosAcum.Checked Then
                                If optCostos.Checked Then
                                    .Cells(mLin, lc).value = Math.Round((mClsCentre.CenDeure(n) - mClsCentre.CenHaver(n)), 2)
                                Else
                                    .Cells(mLin, lc).value = Math.Round((mClsCompte.ComDeure(n) - mClsCompte.ComHaver(n)), 2)
                                End If
                            End If

                            If optSaldosMens.Checked Then
                                If n = 0 Then
                                    If optCostos.Checked Then
                                        .Cells(mLin, lc).value = Math.Round(mClsCentre.CenDeure(n) - mClsCentre.CenHaver(n), 2)
                                    Else
                                        .Cells(mLin, lc).value = Math.Round(mClsCompte.ComDeure(n) - mClsCompte.ComHaver(n), 2)
                                    End If
                                Else
                                    If optCostos.Checked Then
                                        .Cells(mLin, lc).value = Math.Round((mClsCentre.CenDeure(n) - mClsCentre.CenDeure(n - 1)) - (mClsCentre.CenHaver(n) - mClsCentre.CenHaver(n - 1)), 2)
                                    Else
                                        .Cells(mLin, lc).value = Math.Round((mClsCompte.ComDeure(n) - mClsCompte.ComDeure(n - 1)) - (mClsCompte.ComHaver(n) - mClsCompte.ComHaver(n - 1)), 2)
                                    End If
                                End If
                            End If

                            ' Debit/credit pairs use two columns per period: 3 + 2 × offset and
                            ' the next one. With a start period of 2, period 4 goes in columns 7
                            ' and 8, matching the header layout.
                            lc = 3 + ((n - mPeriIni) * 2)

                            If optDHAcum.Checked Then
                                If optCostos.Checked Then
                                    .Cells(mLin, lc).value = Math.Round(mClsCentre.CenDeure(n), 2)
                                    .Cells(mLin, lc + 1).value = Math.Round(mClsCentre.CenHaver(n), 2)
                                Else
                                    .Cells(mLin, lc).value = Math.Round(mClsCompte.ComDeure(n), 2)
                                    .Cells(mLin, lc + 1).value = Math.Round(mClsCompte.ComHaver(n), 2)
                                End If
                            End If

                            If optDHMens.Checked Then
                                If n = 0 Then
                                    If optCostos.Checked Then
                                        .Cells(mLin, lc).value = Math.Round(mClsCentre.CenDeure(n), 2)
                                        .Cells(mLin, lc + 1).value = Math.Round(mClsCentre.CenHaver(n), 2)
                                    Else
                                        .Cells(mLin, lc).value = Math.Round(mClsCompte.ComDeure(n), 2)
                                        .Cells(mLin, lc + 1).value = Math.Round(mClsCompte.ComHaver(n), 2)
                                    End If
                                Else
                                    If optCostos.Checked Then
                                        .Cells(mLin, lc).value = Math.Round((mClsCentre.CenDeure(n) - mClsCentre.CenDeure(n - 1)), 2)
                                        .Cells(mLin, lc + 1).value = Math.Round((mClsCentre.CenHaver(n)) - mClsCentre.CenHaver(n - 1), 2)
                                    Else
                                        .Cells(mLin, lc).value = Math.Round((mClsCompte.ComDeure(n) - mClsCompte.ComDeure(n - 1)), 2)
                                        .Cells(mLin, lc + 1).value = Math.Round((mClsCompte.ComHaver(n)) - mClsCompte.ComHaver(n - 1), 2)
                                    End If
                                End If
                            End If

                        Next
                    End With
            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the current entry line in the 19-field order of zComençarArxiuMoviments. Fields that
    ''' come from the LEFT JOINs, such as the budget and item columns, can be null.
    ''' </summary>
    Private Sub zExportarMoviments()
        Try

            Dim mLinia As String = ""

            mLin += 1
            Select Case mFormat
                Case "csv"
                    ' Semicolons are replaced only in the free-text fields. Dates are written
                    ' day-first.
                    mLinia = mRow("AscTipus") & ";" & _
                             Format(mRow("AscData"), "dd/MM/yyyy") & ";" & _
                             mRow("AscDiari") & ";" & _
                             mRow("AscNúmero") & ";" & _
                             mRow("AsdLínia") & ";" & _
                             mRow("AsdCompte") & ";" & _
                             mRow("AsdCentreCost") & ";" & _
                             Replace(CStr(mRow("AsdDescripció") & ""), ";", " ") & ";" & _
                             Replace(CStr(mRow("PreCodi") & ""), ";", " ") & ";" & _
                             Replace(CStr(mRow("PreDesc") & ""), ";", " ") & ";" & _
                             Replace(CStr(mRow("ParCodi") & ""), ";", " ") & ";" & _
                             Replace(CStr(mRow("ParDesc") & ""), ";", " ") & ";" & _
                             Replace(CStr(mRow("AsdControl") & ""), ";", " ") & ";" & _
                             mRow("AsdDH") & ";" & _
                             mRow("AsdImport") & ";" & _
                             mRow("AsdIdDivisa") & ";" & _
                             mRow("AsdImportDivisa") & ";" & _
                             mRow("AsdTipus") & ";" & _
                             mRow("AsdIdDet")

                    PrintLine(mNumArxiu, mLinia)

                Case "txt"
                    ' Fixed-width layout: text fields are left-aligned and padded or cut to their
                    ' widths. Entry number, line, amounts and detail id are right-aligned. Both
                    ' amounts are in whole cents, rounded.
                    mLinia = Strings.Left(mRow("AscTipus") & Space(1), 1) & " " & _
                             Format(mRow("AscData"), "dd/MM/yyyy") & " " & _
                             Strings.Left(mRow("AscDiari") & Space(2), 2) & " " & _
                             Strings.Right(Space(6) & mRow("AscNúmero"), 6) & " " & _
                             Strings.Right(Space(4) & mRow("AsdLínia"), 4) & " " & _
                             Strings.Left(mRow("AsdCompte") & Space(9), 9) & " " & _
                             Strings.Left(mRow("AsdCentreCost") & Space(9), 9) & " " & _
                             Strings.Left(mRow("AsdDescripció") & Space(35), 35) & " " & _
                             Strings.Left(mRow("PreCodi") & Space(9), 9) & " " & _
                             Strings.Left(mRow("PreDesc") & Space(35), 35) & " " & _
                             Strings.Left(mRow("ParCodi") & Space(9), 9) & " " & _
                             Strings.Left(mRow("ParDesc") & Space(35), 35) & " " & _
                             Strings.Left(mRow("AsdControl") & Space(18), 18) & " " & _
                             Strings.Left(mRow("AsdDH") & Space(1), 1) & " " & _
                             Strings.Right(Space(14) & Math.Round(mRow("AsdImport") * 100, 0), 14) & " " & _
                             Strings.Left(mRow("AsdIdDivisa") & Space(3), 3) & " " & _
                             Strings.Right(Space(14) & Math.Round(mRow("AsdImportDivisa") * 100, 0), 14) & " " & _
                             Strings.Left(mRow("AsdTipus") & Space(1), 1) & " " & _
                             Strings.Right(Space(7) & mRow("AsdIdDet"), 7)

                    PrintLine(mNumArxiu, mLinia)

                Case "xls"
                    With mXlsSheet
                        .Cells(mLin, 1).value = mRow("AscTipus") & ""
                        ' The spreadsheet date is written month-first, unlike the day-first csv
                        ' and txt dates.
                        .Cells(mLin, 2).value = Format(mRow("AscData"), "MM/dd/yyyy")
                        .Cells(mLin, 3).value = mRow("AscDiari")
                        .Cells(mLin, 4).value = mRow("AscNúmero")
                        .Cells(mLin, 5).value = mRow("AsdLínia")
                        .Cells(mLin, 6).value = mRow("AsdCompte")
                        .Cells(mLin, 7).value = mRow("AsdCentreCost")
                        .Cells(mLin, 8).value = mRow("AsdDescripció")
                        .Cells(mLin, 9).value = mRow("PreCodi")
                        .Cells(mLin, 10).value = mRow("PreDesc")
                        .Cells(mLin, 11).value = mRow("ParCodi")
                        .Cells(mLin, 12).value = mRow("ParDesc")
                        .Cells(mLin, 13).value = mRow("AsdControl")
                        .Cells(mLin, 14).value = mRow("AsdDH")
                        .Cells(mLin, 15).value = mRow("AsdImport")
                        .Cells(mLin, 16).value = mRow("AsdIdDivisa")
                        .Cells(mLin, 17).value = mRow("AsdImportDivisa")
                        .Cells(mLin, 18).value = mRow("AsdTipus")
                        .Cells(mLin, 19).value = mRow("AsdIdDet")


                        ' Column widths are refit after every row, so they always match the data
                        ' written so far.
                        .Cells.EntireColumn.AutoFit()
                    End With
            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Finishes the output and offers to open it. Text files are closed by number. The workbook is
    ''' saved in the Excel 97-2003 .xls format, closed, and Excel quits. The path is shown with a
    ''' yes/no question, and Yes opens the file with the system's default program.
    ''' </summary>
    Private Sub zTancarArxiu()
        Try
            Dim lMissatge As String

            Select Case mFormat
                Case "txt", "csv" : FileClose(mNumArxiu)
                Case "xls"
                    ' The Nothing test covers an xls export where no workbook was created.
                    If mXlsBook IsNot Nothing Then
                        mXlsBook.SaveAs(mNouCamí, FileFormat:=Excel.XlFileFormat.xlExcel8)
                        mXlsBook.Close()
                        mXlsApp.Quit()
                        ' Clearing the reference lets the Nothing test above skip saving on a
                        ' later call until a new workbook is opened.
                        mXlsBook = Nothing
                    End If
                    mExcelObert = False
            End Select

            lblProcésEnCurs.Text = "--"

            lMissatge = mNouCamí & fCR(2) & Trad(201.001, "Procés finalitzat. Voleu visualitzar el document creat ?")

            If MsgBox(lMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then ObrirAmbElSistema(mNouCamí)

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Runs only while an export loop is active. An Escape seen through GetKeyState asks for
    ''' confirmation. The timer is stopped while the question is open, so further ticks cannot stack
    ''' more prompts, and restarted afterwards. Confirming only sets mCancelar, and the loop stops
    ''' at its next check.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If GetKeyState(Keys.Escape) < 0 Then
            Timer1.Stop()
            If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
            Timer1.Start()
        End If
    End Sub

End Class
