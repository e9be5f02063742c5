' Deletes a contiguous range of journal entries, identified by entry number, together with their
' lines and the auxiliary records linked to each line, and then renumbers the later entries so the
' sequence has no gap. Opening the form copies the first number into the last-number box and looks
' both up; leaving either box looks it up again. Pressing Accept validates the range, refuses it
' when locked entries or locked auxiliary data are involved, shows counts and asks for
' confirmation, then deletes line by line through zEsborrarAuxiliars2. Renumbering and the
' handling of receivable and payable items follow the deletion. The range fields and the per-kind
' counters are shared between the Accept handler and the helper routines, and the summary panel
' reports the counters at the end.
Imports System.Data.OleDb


Public Class frmAssentamentsEliminar

    ''' <summary>
    ''' Negative tag written into VencimCobr and VencimPaga links while lines are deleted, so those
    ''' items can be found again once renumbering is done. It must be set before zEsborrarAuxiliars2
    ''' runs.
    ''' </summary>
    Private mLogId As Long = 0
    ''' <summary>
    ''' Makes the work in Me_Shown happen only the first time the form is shown.
    ''' </summary>
    Private mPrimeraActivació As Boolean = True
    ''' <summary>
    ''' First and last entry numbers of the range. They are set only in btnAcceptar_Click and are
    ''' also read by zHiHaAuxiliarsBloquejats, so that check must run after they are assigned.
    ''' </summary>
    Private mPrimer As Long = 0
    Private mÚltim As Long = 0

    ''' <summary>
    ''' Counters of records touched, one per kind. They are shown in the summary labels. After a
    ''' completed run, Accept and Cancel stay hidden, so the counters describe a single run.
    ''' </summary>
    Private mAfectatsA As Long = 0  ' assentaments
    Private mAfectatsL As Long = 0  ' línies d'assentament
    Private mAfectatsD As Long = 0  ' donacions
    Private mAfectatsI As Long = 0  ' irpf
    Private mAfectatsR As Long = 0  ' iva rep.
    Private mAfectatsS As Long = 0  ' iva sup.
    Private mAfectatsV As Long = 0  ' efectes a cobrar
    Private mAfectatsW As Long = 0  ' efectes a pagar
    Private mAfectatsX As Long = 0  ' IVA repercutit No meritat
    Private mAfectatsY As Long = 0  ' IVA Suportat No meritat
    Private mAfectatsAM As Long = 0  ' Amortitzacions

    ''' <summary>
    ''' Designer height, including the summary panel. It is saved before Load shrinks the form and
    ''' restored when the results are shown.
    ''' </summary>
    Dim mAlturaFormulariComplet As Integer

    ''' <summary>
    ''' Saves the current position and size so the next opening can restore them.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub frmAssentamentsEliminar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(CInt(Keys.Enter)) Then   ' Intercepta el ENTER i l'envia com a TAB -> AvançaCamp
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Hides the summary panel by cutting the form height by the panel height, positions the form
    ''' from saved settings, and translates captions.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            mAlturaFormulariComplet = Me.Height
            Me.Height = Me.Height - PanelResum.Height
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Me.Text = Trad(Me.Tag, Me.Text, True)
            ' Captions come from each control's Tag through Trad. Only containers whose names
            ' start with "grp" have their children translated, so controls nested in any other
            ' container keep their designer text.
            For Each oControl As Object In Me.Controls
                If oControl.tag <> "" Then oControl.text = Trad(oControl.tag, oControl.text, False)
                If LCase(Microsoft.VisualBasic.Left(oControl.name, 3)) = "grp" Then
                    For Each oTextBox As Object In oControl.Controls
                        If oTextBox.Tag <> "" Then oTextBox.Text = Trad(oTextBox.Tag, oTextBox.Text, False)
                    Next
                End If
            Next

            ToolStripBarraProgrés.Visible = False
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Whatever txtNúmeroA holds on first display becomes the last number too, so the default range
    ''' is a single entry. Both numbers are then checked against the database.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False
                txtNúmeroZ.Text = txtNúmeroA.Text
                zBuscarPrimer()
                zBuscarÚltim()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Dim xSQL As String
        Dim xOLEConn As OleDbConnection
        Dim xOLEDad As OleDbDataAdapter
        Dim xDTable As DataTable
        Dim xSortir As Boolean
        Dim xMissatge As String
        Dim xQuants As Long
        Dim xQuantsAss As Long
        Dim xQuantsAux As Long
        Dim xQuantsLin As Long
        Dim xOLECmd As OleDbCommand
        Dim xTotalLín As Long
        Dim xc As Integer
        Dim xi As Integer
        Dim xRows As DataRow()
        Dim xId As Long
        Dim xLínia As Double
        Dim xTipus As String
        Dim xReg As clsGwAssentDet
        Dim xNúmero As Long
        Dim xComanda As OleDbCommandBuilder
        Dim qRow As DataRow

        ' Val gives 0 for empty or non-numeric text, and 0 is treated as missing, so focus returns
        ' to that box. A lookup that found no entry has already reset the box to "0".
        mPrimer = Val(txtNúmeroA.Text)
        mÚltim = Val(txtNúmeroZ.Text)

        If mPrimer = 0 Then txtNúmeroA.Focus() : Exit Sub
        If mÚltim = 0 Then txtNúmeroZ.Focus() : Exit Sub
        If mPrimer > mÚltim Then
            MsgBox(Trad("El primer és més gran que l'últim{ES}El primero es mayor que el último", "", False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Both buttons and both boxes are disabled during the run. Every early exit below turns
        ' them back on. A completed run leaves them hidden.
        btnAcceptar.Visible = False
        btnCancelar.Visible = False
        txtNúmeroA.Enabled = False
        txtNúmeroZ.Enabled = False

        ' Bloqueig
        '----------------------
        Me.Cursor = Cursors.WaitCursor
        xOLEConn = New OleDbConnection
        xOLEDad = New OleDbDataAdapter
        xDTable = New DataTable
        Try
            ' Skipped when no lock date is set. Any entry in the active journal from mPrimer
            ' upward dated on or before the lock date would be deleted or renumbered, so the first
            ' one found aborts the run. For example, with a lock date of 31/03 and a range
            ' starting at 50, an entry 80 dated 15/03 blocks the deletion.
            If LaActual.DataBloqueig <> pbDataBuida Then
                xOLEConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                xOLEConn.Open()
                xSQL = "SELECT AscNúmero, AscData" & _
                       " FROM AssentCap" & _
                       " WHERE AscNúmero >= " & mPrimer & _
                       " And AscData  <= " & aSqlDate(LaActual.DataBloqueig, True) & _
                       " And AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False)
                '--------------------------------------------------
                xSortir = False
                Me.Cursor = Cursors.WaitCursor
                xOLEDad = New OleDbDataAdapter(xSQL, xOLEConn)
                xDTable = New DataTable
                xOLEDad.Fill(xDTable)
                If xDTable.Rows.Count > 0 Then
                    xMissatge = Trad(6110.116, "Aquesta eliminació suposaria la renumeració d'algún registre bloquejat.", False) & "  num." & xDTable.Rows(0)("AscNúmero") & fCR(2) & Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:", False) & "  " & LaActual.DataBloqueig
                    Me.Cursor = Cursors.Default
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                    xSortir = True
                    xOLEDad.Dispose()
                    xDTable.Dispose()
                    xOLEConn.Close()
                    xOLEConn.Dispose()
                    btnAcceptar.Visible = True
                    btnCancelar.Visible = True
                    txtNúmeroA.Enabled = True
                    txtNúmeroZ.Enabled = True
                    Exit Sub
                End If
                xOLEDad.Dispose()
                xDTable.Dispose()
                xOLEConn.Close()
                xOLEConn.Dispose()
            End If
            ' Called with its default argument, so every line in the range is checked. It has
            ' already shown its own message when it returns True.
            If zHiHaAuxiliarsBloquejats() Then
                Me.Cursor = Cursors.Default
                xSortir = True
                btnAcceptar.Visible = True
                btnCancelar.Visible = True
                txtNúmeroA.Enabled = True
                txtNúmeroZ.Enabled = True
                Exit Sub
            End If


            ' Càlculs inicials
            '------------------
            xOLEConn = New OleDbConnection(LaActual.CadenaConnexió)
            xOLEConn.Open()
            ' Four counts drive the confirmation text. Entries after mÚltim will be renumbered,
            ' entries within the range will be deleted, and the same split is done for lines. The
            ' multi-journal filter is added only when that option is on.
            xSQL = "SELECT Count(AssentCap.AscIdCap) AS xQuants" & _
                   " FROM AssentCap" & _
                   " WHERE AscNúmero > " & mÚltim
            If LaActual.OpcióMultiDiari = True Then xSQL = xSQL & " AND AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False)
            xOLECmd = New OleDbCommand(xSQL, xOLEConn)
            xQuantsAss = NullToZero(xOLECmd.ExecuteScalar)

            xSQL = "SELECT Count(AssentCap.AscIdCap) AS xQuants" & _
                   " FROM AssentCap" & _
                   " WHERE AscNúmero >= " & mPrimer & _
                   " AND AscNúmero <= " & mÚltim
            If LaActual.OpcióMultiDiari = True Then xSQL = xSQL & " AND AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False)
            xOLECmd = New OleDbCommand(xSQL, xOLEConn)
            xQuantsAux = NullToZero(xOLECmd.ExecuteScalar)

            xSQL = "SELECT Count(AssentDet.AsdIdDet) AS xQuants" & _
                   " FROM AssentCap" & _
                   " INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap" & _
                   " WHERE AscNúmero > " & mÚltim
            If LaActual.OpcióMultiDiari = True Then xSQL = xSQL & " AND AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False)
            xOLECmd = New OleDbCommand(xSQL, xOLEConn)
            xQuantsLin = NullToZero(xOLECmd.ExecuteScalar)

            xSQL = "SELECT Count(AssentDet.AsdIdDet) AS xQuants" & _
                   " FROM AssentCap" & _
                   " INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap" & _
                   " WHERE AscNúmero >= " & mPrimer & _
                   "   AND AscNúmero <= " & mÚltim
            If LaActual.OpcióMultiDiari = True Then xSQL = xSQL & " AND AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False)
            xOLECmd = New OleDbCommand(xSQL, xOLEConn)
            ' xTotalLín also serves later as the denominator of the progress bar.
            xTotalLín = NullToZero(xOLECmd.ExecuteScalar)

            ' Primera pregunta, ¿procedim?
            '------------------------------
            xMissatge = Trad(1310.001, "S'eliminaran # assentaments * línies", True)
            ' The translated text uses "#" for entries and "*" for lines. The renumbering sentence
            ' is appended only when something after the range exists.
            xMissatge = Replace(xMissatge, "#", xQuantsAux)
            xMissatge = Replace(xMissatge, "*", xTotalLín)

            If xQuantsAss <> 0 Or xQuantsLin <> 0 Then
                xMissatge = xMissatge & fCR(1) & Trad(1310.002, "i caldrà renumerar # assentaments * línies", True)
                xMissatge = Replace(xMissatge, "#", xQuantsAss)
                xMissatge = Replace(xMissatge, "*", xQuantsLin)
            End If
            xMissatge = xMissatge & fCR(2) & Trad(202.001, "Voleu continuar ?", False)

            Me.Cursor = Cursors.Default
            ' DefaultButton2 makes No the default answer. Any answer other than Yes restores the
            ' controls and leaves the data untouched.
            If MsgBox(xMissatge, MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                btnAcceptar.Visible = True
                btnCancelar.Visible = True
                txtNúmeroA.Enabled = True
                txtNúmeroZ.Enabled = True
                xOLEConn.Close()
                xOLEConn.Dispose()
                Exit Sub
            End If

            ' Esborrat
            '------------------------------
            Me.Cursor = Cursors.WaitCursor

            ' Rnd returns a value in [0,1), so 999999*Rnd()+1 lies in [1,1000000) and Int yields 1
            ' to 999999. The tag is therefore between -1 and -999999, and being negative it
            ' differs from any positive line id.
            mLogId = -Int(999999 * Rnd() + 1)
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripProcésEnCurs.Text = ""
            ToolStripBarraProgrés.BackColor = Color.Azure
            ToolStripBarraProgrés.Text = StrDup(10, "·")
            ToolStripBarraProgrés.Visible = True

            Dim xOleDadCap As OleDbDataAdapter = New OleDbDataAdapter()
            Dim xTablaCap As DataTable = New DataTable()
            Dim xOleDadDet As OleDbDataAdapter = New OleDbDataAdapter()
            Dim xTablaDet As DataTable = New DataTable()
            xSQL = "SELECT * FROM AssentCap WHERE AscNúmero >=" & mPrimer & _
                                              "  AND AscNúmero <=" & mÚltim
            If LaActual.OpcióMultiDiari = True Then xSQL = xSQL & " AND AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False)
            xSQL = xSQL & " ORDER BY AscNúmero"
            xOleDadCap = New OleDbDataAdapter(xSQL, xOLEConn)
            xOleDadCap.Fill(xTablaCap)

            ' The whole line table is loaded once. Each header's lines are then picked from memory
            ' with DataTable.Select, already ordered by line within the header.
            xSQL = "Select * From AssentDet order by AsdIdCap, AsdLínia"
            xOleDadDet = New OleDbDataAdapter(xSQL, xOLEConn)
            xOleDadDet.Fill(xTablaDet)

            xNúmero = 0
            xi = 0
            xc = 0

            ' A single line object is reused. Carregar reloads it for each line id before
            ' AcumularAssentament uses its values.
            xReg = New clsGwAssentDet
            For Each xRowCap As DataRow In xTablaCap.Rows
                ToolStripProcésEnCurs.Text = xRowCap("AscNúmero") & " " & xRowCap("AscData")
                StatusStrip1.Refresh()
                xRows = xTablaDet.Select("AsdIdCap=" & xRowCap("AscIdCap")) 'busco correspondencias
                For Each xRow As DataRow In xRows
                    xId = NullToZero(xRow("AsdIdDet"))
                    xLínia = NullToZero(xRow("AsdLínia"))
                    xTipus = xRow("AsdTipus") & ""
                    xReg.clsAssentCap.ClsComptabilitat = LaActual
                    xReg.Carregar(xId, Nothing)

                    xNúmero = xNúmero + 1
                    ' xNúmero counts processed lines here. With xTotalLín = 40 and xNúmero = 19,
                    ' 10*20/40 = 5, giving five filled blocks. Left pads with dots and cuts to
                    ' exactly 10 characters, so a value above 10 still shows ten blocks.
                    xi = Int(Divideix(10 * (xNúmero + 1), xTotalLín))
                    ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(xi, "█") & StrDup(10, "·"), 10)
                    ToolStripProcésEnCurs.Text = xRowCap("AscNúmero") & " " & xRowCap("AscData") & " " & xLínia & " " & xRow("AsdCompte") & " " & xRow("AsdImport")
                    StatusStrip1.Refresh()

                    mAfectatsL = mAfectatsL + 1
                    ' Deletes, unlinks or retags the auxiliary record for this line according to
                    ' its type. Errors there are shown but not raised, so the loop continues with
                    ' the next line.
                    zEsborrarAuxiliars2(xId, xTipus)

                    ' Efectes
                    If xReg.AsdCompte <> "" Then
                        xReg.AcumularAssentament(-1)
                    End If

                Next

                ' The header is deleted after all its lines are processed, one DELETE per header,
                ' on the same connection used for the reads.
                mAfectatsA = mAfectatsA + 1
                xSQL = "DELETE FROM AssentCap WHERE AscIdCap = " & xRowCap("AscIdCap")
                xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                xc = xOLECmd.ExecuteNonQuery
            Next
            xOLEConn.Close()
            Me.Cursor = Cursors.Default

            ' Renumerar
            '----------
            xOleDadCap.Dispose()
            xTablaCap.Dispose()
            xOleDadDet.Dispose()
            xTablaDet.Dispose()
            ToolStripProcésEnCurs.Text = Trad(1352.002, "Renumerant", False) & "......"
            StatusStrip1.Refresh()
            xOLEConn = New OleDbConnection(LaActual.CadenaConnexió)
            xOLEConn.Open()

            ' New numbering starts right after the highest remaining number below the range.
            ' NullToZero turns an empty result into 0, so the first entry becomes 1 when nothing
            ' precedes the range. Example: with entries 1 to 10, deleting 4 to 6 gives max 3, so
            ' the start is 4, and entries 7, 8, 9 and 10 become 4, 5, 6 and 7.
            xSQL = "Select Max(AscNúmero) as xN" & _
                   " FROM AssentCap" & _
                   " WHERE AscNúmero < " & mPrimer
            If LaActual.OpcióMultiDiari = True Then xSQL = xSQL & " AND AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False)
            xOLECmd = New OleDbCommand(xSQL, xOLEConn)
            xNúmero = NullToZero(xOLECmd.ExecuteScalar) + 1
            xTablaCap = New System.Data.DataTable()
            ' AscNúmero > mPrimer is enough because every entry from mPrimer to mÚltim has just
            ' been deleted. Ascending order matters, because each new number is lower than the
            ' row's old one, so a row never receives a number still held by a row later in the
            ' list.
            xSQL = "SELECT AscIdCap, AscNúmero" & _
                   " FROM AssentCap" & _
                   " WHERE AscNúmero > " & mPrimer
            If LaActual.OpcióMultiDiari = True Then xSQL = xSQL & " AND AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False)
            xSQL = xSQL & " ORDER BY AscNúmero"
            xOleDadCap = New OleDbDataAdapter(xSQL, xOLEConn)
            xOleDadCap.Fill(xTablaCap)
            ' OleDbCommandBuilder builds the UPDATE from the SELECT, which is why the key column
            ' AscIdCap is included.
            xComanda = New OleDbCommandBuilder(xOleDadCap)
            xOleDadCap.UpdateCommand = xComanda.GetUpdateCommand
            ' One transaction, so an error leaves every number as it was (closing rolls it back).
            Dim xTransacció As OleDbTransaction = xOLEConn.BeginTransaction()
            ' A command run on a connection with a pending local transaction must be enlisted in
            ' that transaction, or OleDb rejects it.
            xOleDadCap.UpdateCommand.Transaction = xTransacció

            For Each qRow In xTablaCap.Rows
                ToolStripProcésEnCurs.Text = Trad(1352.002, "Renumerant", False) & "   " & xNúmero
                qRow("AscNúmero") = xNúmero
                xNúmero = xNúmero + 1
                ' Update sends only changed rows. Calling it inside the loop writes each
                ' renumbered row before the next one is changed.
                xOleDadCap.Update(xTablaCap)
            Next
            xTablaCap.AcceptChanges()
            xTransacció.Commit()

            xOLEConn.Close()
            xOLEConn.Dispose()
            ToolStripProcésEnCurs.Text = ""

            lblAfectatsA.Text = mAfectatsA
            lblAfectatsL.Text = mAfectatsL
            lblAfectatsD.Text = mAfectatsD
            lblAfectatsI.Text = mAfectatsI
            lblAfectatsR.Text = mAfectatsR
            lblAfectatsS.Text = mAfectatsS
            lblAfectatsV.Text = mAfectatsV
            lblAfectatsW.Text = mAfectatsW
            lblAfectatsX.Text = mAfectatsX
            lblAfectatsY.Text = mAfectatsY
            lblAfectatsAm.Text = mAfectatsAM
            lblAtencióNoEsborrats.Visible = False
            ' Restoring the full height reveals the summary panel with the counters just assigned.
            Me.Height = mAlturaFormulariComplet
            Me.Refresh()

            ' Efectes a cobrar
            '------------------
            If mAfectatsV = 0 Then
                lblAfectatsV.Visible = False
                Label11.Visible = False
            Else
                xOLEConn = New OleDbConnection(LaActual.CadenaConnexió)
                xOLEConn.Open()
                xMissatge = Replace(Trad(1360.206, "Hi ha # efectes a cobrar generats per aquests assentaments.", False), "#", mAfectatsV)
                xMissatge = xMissatge & fCR(2) & Trad(1360.305, "Voleu eliminar-los ?", False)
                If MsgBox(xMissatge, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    xSQL = "Delete From VencimCobr Where VenCobAsdIdDet = " & mLogId
                Else
                    xSQL = "Update VencimCobr Set VenCobAsdIdDet = 0 Where VenCobAsdIdDet = " & mLogId
                    lblAtencióNoEsborrats.Visible = True
                    lblAfectatsV.ForeColor = Color.Red
                    Label11.ForeColor = Color.Red
                End If
                xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                xc = xOLECmd.ExecuteNonQuery
                xOLEConn.Close()
                xOLEConn.Dispose()

            End If
            ' Efectes a pagar
            '------------------
            If mAfectatsW = 0 Then
                lblAfectatsW.Visible = False
                Label10.Visible = False
            Else
                xOLEConn = New OleDbConnection(LaActual.CadenaConnexió)
                xOLEConn.Open()
                xMissatge = Replace(Trad(1360.206, "Hi ha # efectes a pagar generats per aquests assentaments.", False), "#", mAfectatsW)
                xMissatge = xMissatge & fCR(2) & Trad(1360.305, "Voleu eliminar-los ?", False)
                If MsgBox(xMissatge, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    xSQL = "Delete From VencimPaga Where VenPagAsdIdDet = " & mLogId
                Else
                    xSQL = "Update VencimPaga Set VenPagAsdIdDet = 0 Where VenPagAsdIdDet = " & mLogId
                    lblAtencióNoEsborrats.Visible = True
                    lblAfectatsW.ForeColor = Color.Red
                    Label10.ForeColor = Color.Red
                End If
                xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                xc = xOLECmd.ExecuteNonQuery
                xOLEConn.Close()
                xOLEConn.Dispose()
            End If

        Catch ex As Exception
            ' Any failure restores the controls. Deletions already executed before the failure
            ' stay in place, because only the renumbering runs inside a transaction.
            If xOLEConn.State = ConnectionState.Open Then xOLEConn.Close()
            Me.Cursor = Cursors.Default
            btnAcceptar.Visible = True
            btnCancelar.Visible = True
            txtNúmeroA.Enabled = True
            txtNúmeroZ.Enabled = True
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub txtNúmeroA_GotFocus(sender As Object, e As EventArgs) Handles txtNúmeroA.GotFocus
        txtNúmeroA.SelectAll()
    End Sub
    ''' <summary>
    ''' An empty box becomes "0" so the lookup reports a missing entry instead of failing. The line
    ''' label is cleared before the new lookup fills it.
    ''' </summary>
    Private Sub txtNúmeroA_LostFocus(sender As Object, e As EventArgs) Handles txtNúmeroA.LostFocus
        If Trim(txtNúmeroA.Text) = "" Then txtNúmeroA.Text = "0"
        txtNúmeroA.Text = PuntToComa(txtNúmeroA.Text, True)
        lblNúmeroLíniaA.Text = ""
        zBuscarPrimer()
    End Sub
    Private Sub txtNúmeroZ_GotFocus(sender As Object, e As EventArgs) Handles txtNúmeroZ.GotFocus
        txtNúmeroZ.SelectAll()
    End Sub
    Private Sub txtNúmeroZ_LostFocus(sender As Object, e As EventArgs) Handles txtNúmeroZ.LostFocus
        If Trim(txtNúmeroZ.Text) = "" Then txtNúmeroZ.Text = "0"
        txtNúmeroZ.Text = PuntToComa(txtNúmeroZ.Text, True)
        lblNúmeroLíniaZ.Text = ""
        zBuscarÚltim()
    End Sub
    ''' <summary>
    ''' Checks that entry A exists in the active journal and shows "number / first line" beside the
    ''' box. The LEFT JOIN still returns a row for a header without lines, leaving the line part
    ''' empty. If no row is found, the box is reset to 0, which Accept then treats as missing.
    ''' </summary>
    Private Sub zBuscarPrimer()
        Dim xSQL As String
        Dim xDadesAmpliades As OleDbDataAdapter = New OleDbDataAdapter()
        Dim xTablaDadesAmpliades As DataTable = New DataTable()
        Dim xOLEConn As OleDbConnection = New OleDbConnection()
        Dim xWhere As String

        ' Obrir Connexió comptable
        '-------------------------
        Try
            xOLEConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            xOLEConn.Open()
            Me.Cursor = Cursors.WaitCursor

            If LaActual.OpcióMultiDiari = True Then
                xWhere = "WHERE AscNúmero =" & CLng(Val(txtNúmeroA.Text)) & " AND AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False)
            Else
                xWhere = "WHERE AscNúmero =" & CLng(Val(txtNúmeroA.Text))
            End If
            xSQL = "SELECT AssentCap.AscNúmero, AssentDet.AsdLínia" & _
                   " FROM AssentCap LEFT JOIN AssentDet" & _
                   " ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & xWhere & _
                           " ORDER BY AssentDet.AsdLínia"

            xDadesAmpliades = New OleDbDataAdapter(xSQL, xOLEConn)
            xDadesAmpliades.Fill(xTablaDadesAmpliades)
            If xTablaDadesAmpliades.Rows.Count = 0 Then
                MsgBox(Trad(1750.013, "Aquest assentament no existeix", False), MsgBoxStyle.OkOnly)
                txtNúmeroA.Text = "0"
                lblNúmeroLíniaA.Text = ""
            Else
                lblNúmeroLíniaA.Text = xTablaDadesAmpliades.Rows(0)("AscNúmero") & " / " & xTablaDadesAmpliades.Rows(0)("AsdLínia")
            End If
            lblNúmeroLíniaA.Refresh()
            Me.Cursor = Cursors.Default
            xOLEConn.Close()

            xOLEConn.Dispose()
            xDadesAmpliades.Dispose()
            xTablaDadesAmpliades.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as zBuscarPrimer for the last number, but lines are sorted descending, so the
    ''' label shows the entry's last line.
    ''' </summary>
    Private Sub zBuscarÚltim()
        Dim xSQL As String
        Dim xDadesAmpliades As OleDbDataAdapter = New OleDbDataAdapter()
        Dim xTablaDadesAmpliades As DataTable = New DataTable()
        Dim xOLEConn As OleDbConnection = New OleDbConnection()
        Dim xWhere As String

        ' Obrir Connexió comptable
        '-------------------------
        Try
            xOLEConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            xOLEConn.Open()
            Me.Cursor = Cursors.WaitCursor

            If LaActual.OpcióMultiDiari = True Then
                xWhere = "WHERE AscNúmero =" & CLng(Val(txtNúmeroZ.Text)) & " AND AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False)
            Else
                xWhere = "WHERE AscNúmero =" & CLng(Val(txtNúmeroZ.Text))
            End If
            xSQL = "SELECT AssentCap.AscNúmero, AssentDet.AsdLínia" & _
                   " FROM AssentCap LEFT JOIN AssentDet" & _
                   " ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & xWhere & _
                           " ORDER BY AssentDet.AsdLínia DESC"

            xDadesAmpliades = New OleDbDataAdapter(xSQL, xOLEConn)
            xDadesAmpliades.Fill(xTablaDadesAmpliades)
            If xTablaDadesAmpliades.Rows.Count = 0 Then
                MsgBox(Trad(1750.013, "Aquest assentament no existeix", False), MsgBoxStyle.OkOnly)
                txtNúmeroZ.Text = "0"
                lblNúmeroLíniaZ.Text = ""
            Else
                lblNúmeroLíniaZ.Text = xTablaDadesAmpliades.Rows(0)("AscNúmero") & " / " & xTablaDadesAmpliades.Rows(0)("AsdLínia")
            End If
            lblNúmeroLíniaA.Refresh()
            Me.Cursor = Cursors.Default
            xOLEConn.Close()

            xOLEConn.Dispose()
            xDadesAmpliades.Dispose()
            xTablaDadesAmpliades.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True at the first locked item found, after showing which one, or after showing the
    ''' error when the check itself fails. -1 checks every line
    ''' of the block, and any other value checks only that line. Nothing is checked unless the VAT,
    ''' IRPF or cost-centre option is on, and the budget check sits inside that same condition.
    ''' </summary>
    Private Function zHiHaAuxiliarsBloquejats(Optional xAsdIdDet As Long = -1) As Boolean
        Dim xResultat As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim xTrobat As Boolean = False
            Dim xId As Long = 0
            Dim xNúmero As Long = 0
            Dim xReg As New clsGwCentreCost
            Dim xOLEConn As New OleDbConnection
            Dim xSQL As String
            Dim xIdDet As Long
            Dim xTipus As String
            Dim xOLEDad As New OleDbDataAdapter
            Dim xOleTab As New DataTable

            ' The query always filters by the active journal, whether or not the multi-journal
            ' option is on.
            If LaActual.OpcióIva = True Or LaActual.OpcióIrpf = True Or LaActual.OpcióCostos = True Then
                xOLEConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                xOLEConn.Open()
                xSQL = "SELECT AssentDet.AsdIdDet, AssentDet.AsdTipus, AssentDet.AsdCentreCost, pr.PreBaixa, pr.PreCodi " & _
                         "  FROM ((AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " & _
                         " LEFT JOIN Pressupost pr ON pr.PreId = AssentDet.PreId) " & _
                         " WHERE AssentCap.AscNúmero >= " & mPrimer & " AND AssentCap.AscNúmero <= " & mÚltim & _
                         " And AscDiari & '' = " & aSqlString(LaActual.DiariActiuId, False) & _
                         " ORDER BY AssentCap.AscNúmero, AssentDet.AsdLínia"
                xOLEDad = New OleDbDataAdapter(xSQL, xOLEConn)
                xOLEDad.Fill(xOleTab)

                For Each xRow As DataRow In xOleTab.Rows
                    xIdDet = NullToZero(xRow("AsdIdDet"))
                    xTipus = xRow("AsdTipus") & ""
                    ' With the default -1, every row passes. Otherwise only the row whose AsdIdDet
                    ' matches is examined.
                    If xAsdIdDet = -1 Or xIdDet = xAsdIdDet Then
                        ' Iva rep.
                        If LaActual.OpcióIva = True And xTipus = "R" Then
                            If AssRegIvaRBloquejat(xIdDet, xNúmero, xId, xOLEConn) = True Then
                                Me.Cursor = Cursors.Default
                                MsgBox(Trad(1360.011, "Modificació bloquejada.", False) & fCR(1) & Replace(Trad(1360.012, "Afecta al Reg. d'IVA Repercutit núm. #", False), "#", xNúmero), MsgBoxStyle.Exclamation)
                                xResultat = True
                                Exit For
                            End If
                        End If

                        ' Iva sup.
                        If LaActual.OpcióIva = True And xTipus = "S" Then
                            If AssRegIvaSBloquejat(xIdDet, xNúmero, xId, xOLEConn) = True Then
                                Me.Cursor = Cursors.Default
                                MsgBox(Trad(1360.011, "Modificació bloquejada.", False) & fCR(1) & Replace(Trad(1360.013, "Afecta al Reg. d'IVA Suportat núm. #", False), "#", xNúmero), MsgBoxStyle.Exclamation)
                                xResultat = True
                                Exit For
                            End If
                        End If

                        ' Irpf
                        If LaActual.OpcióIrpf = True And xTipus = "I" Then
                            If AssRegRetIrpfBloquejat(xIdDet, xNúmero, xId, xOLEConn) = True Then
                                Me.Cursor = Cursors.Default
                                MsgBox(Trad(1360.011, "Modificació bloquejada.", False) & fCR(1) & Replace(Trad(1360.015, "Afecta al Reg. de Retencions IRPF núm. #", False), "#", xNúmero), MsgBoxStyle.Exclamation)
                                xResultat = True
                                Exit For
                            End If
                        End If

                        ' Centres de cost
                        If LaActual.OpcióCostos And xRow("AsdCentreCost") & "" <> "" Then
                            ' The cost centre is loaded on the same read-only connection. Its
                            ' CenBloquejat flag decides whether the line is locked.
                            xReg.Carregar(LaActual, xRow("AsdCentreCost"), xOLEConn)
                            If xReg.CenBloquejat = True Then
                                Me.Cursor = Cursors.Default
                                MsgBox(Trad(1360.011, "Modificació bloquejada.", False) & fCR(1) & Replace(Trad(1360.014, "El centre de cost # està bloquejat", False), "#", xReg.CenCodi & " " & xReg.CenDescripció), MsgBoxStyle.Exclamation)
                                xResultat = True
                                Exit For
                            End If
                        End If
                        ' Pressupostos
                        If NullToZero(xRow("PreBaixa")) = True Then
                            Me.Cursor = Cursors.Default
                            MsgBox(Trad(1360.011, "Modificació bloquejada.", False) & fCR(1) & Replace(Trad("El pressupost # està bloquejat{ES}El presupuesto # está bloqueado", "", False), "#", xRow("PreCodi")), MsgBoxStyle.Exclamation)
                            xResultat = True
                            Exit For
                        End If
                    End If
                Next
                xOLEConn.Close()
                xOLEDad.Dispose()
                xOleTab.Dispose()
            End If

            Me.Cursor = Cursors.Default
            xOLEConn.Dispose()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            ' A failed check counts as locked, so the caller stops the deletion.
            xResultat = True
        End Try

        Return xResultat

    End Function

    ''' <summary>
    ''' Handles the auxiliary record of one deleted line according to the line type, updating the
    ''' matching mAfectats counter. Each call opens and closes its own connection. A line with an
    ''' empty type is skipped.
    ''' </summary>
    Private Sub zEsborrarAuxiliars2(xId As Long, xTipus As String)
        Dim xOLEConn As OleDbConnection
        Dim xSQL As String
        Dim xOLECmd As OleDbCommand
        Dim xOLEDad As OleDbDataAdapter
        Dim xTaula As DataTable
        Dim xDelete As Integer
        Dim xMidaBuida As Boolean

        Dim xRegIvaRep As clsGwIvaRep
        Dim xRegIvaSup As clsGwIvaSup
        Dim xFiltreInforme As String
        Dim xId1 As Integer
        Dim xId2 As Integer

        xMidaBuida = (Len(xTipus) = 0)
        If xMidaBuida = True Then Exit Sub

        Try
            xOLEConn = New OleDbConnection(LaActual.CadenaConnexió)
            xOLEConn.Open()

            xOLEDad = New OleDbDataAdapter
            xTaula = New DataTable
            xDelete = 0
            xFiltreInforme = ""

            ' Cercar auxiliars
            '-----------------
            Select Case xTipus
                ' For type C, nothing is changed in the database. The reminder appears only when
                ' the option is on, once for each such line.
                Case "C" ' Efectes a cobrar
                    If LaActual.OpcióCarCli = True Then MsgBox(Trad(1360.002, "Penseu a corregir si cal l'arxiu d'Efectes a Cobrar", False))
                ' Types I, D, X and Y delete rows linked by the line id. The counter grows by the
                ' number of rows actually deleted, which can be 0.
                Case "I" ' Irpf
                    xSQL = "Delete From RetenIRPF Where RetAsdIdDet=" & xId
                    xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                    xDelete = xOLECmd.ExecuteNonQuery
                    mAfectatsI = mAfectatsI + xDelete
                Case "D" ' Donacions
                    xSQL = "Delete From Donacions182 Where D182AsdIdDet=" & xId
                    xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                    xDelete = xOLECmd.ExecuteNonQuery
                    mAfectatsD = mAfectatsD + xDelete
                Case "R" ' Iva repercutit
                    xSQL = "select IvRId From IvaRep Where IvRAsdIdDet=" & xId
                    xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                    ' ExecuteScalar returns Nothing when no register row is linked, and assigning
                    ' that to an Integer gives 0. The counter grows by one whenever Eliminar
                    ' returns without an error.
                    xId1 = xOLECmd.ExecuteScalar
                    xRegIvaRep = New clsGwIvaRep
                    xRegIvaRep.Eliminar(LaActual, xId1, xId, xOLEConn)
                    mAfectatsR = mAfectatsR + 1
                Case "S" ' Iva suportat
                    xSQL = "select IvSId From IvaSup Where IvSAsdIdDet=" & xId
                    xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                    xId2 = xOLECmd.ExecuteScalar
                    xRegIvaSup = New clsGwIvaSup
                    xRegIvaSup.Eliminar(LaActual, xId2, xId, xOLEConn)
                    mAfectatsS = mAfectatsS + 1
                Case "X" ' Reg NO meritats
                    xSQL = "Delete From IvaRepNM Where IvRnmAsdIdDet=" & xId
                    xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                    xDelete = xOLECmd.ExecuteNonQuery
                    mAfectatsX = mAfectatsX + xDelete
                Case "Y" ' Reg NO meritats
                    xSQL = "Delete From IvaSupNM Where IvSnmAsdIdDet=" & xId
                    xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                    xDelete = xOLECmd.ExecuteNonQuery
                    mAfectatsY = mAfectatsY + xDelete
                Case "V" ' Efectes a cobrar
                    ' Receivable and payable items are not deleted here. They are retagged with
                    ' mLogId so btnAcceptar_Click can ask the user about them once all entries are
                    ' gone.
                    xSQL = "UPDATE VencimCobr SET VenCobAsdIdDet = " & mLogId & " WHERE VenCobAsdIdDet = " & xId
                    xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                    xDelete = xOLECmd.ExecuteNonQuery
                    mAfectatsV = mAfectatsV + xDelete
                Case "W" ' Efectes a pagar
                    xSQL = "UPDATE VencimPaga SET VenPagAsdIdDet = " & mLogId & " WHERE VenPagAsdIdDet = " & xId
                    xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                    xDelete = xOLECmd.ExecuteNonQuery
                    mAfectatsW = mAfectatsW + xDelete
                Case "A" ' Amortitzacions
                    ' Depreciation rows are kept and only unlinked by setting their line id to 0,
                    ' and only when the depreciation option is on.
                    If LaActual.OpcióAmort = True Then
                        xSQL = "UPDATE Amortdet" & _
                               " SET ADAsdIdDet=0" & _
                               " WHERE ADAsdIdDet= " & xId
                        xOLECmd = New OleDbCommand(xSQL, xOLEConn)
                        xDelete = xOLECmd.ExecuteNonQuery
                        mAfectatsAM = mAfectatsAM + xDelete
                    End If
            End Select
            xOLEConn.Close()
            xOLEConn.Dispose()

        Catch ex As Exception
            MsgBox("zEsborrarAuxiliars" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which saves the form position.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


End Class
