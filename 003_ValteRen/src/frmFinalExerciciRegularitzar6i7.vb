''' <summary>
''' Closes out account groups 6 and 7 by posting one entry per group: each operative account with a
''' balance gets a line that zeroes it, and a last line on the account in txtCompte balances the
''' entry. Load restores the form's layout, translates captions and opens a read-only connection.
''' Shown runs once: it cancels when there are no 6/7 accounts or none has a balance, and otherwise
''' preloads the target account. Accept validates through xComprovarCompte and xComprovarCentre,
''' checks period totals, reads accounts through mConn and writes lines through a second connection.
''' mPrimeraActivació keeps the LostFocus handlers inactive until Shown has finished.
''' </summary>
Public Class frmFinalExerciciRegularitzar6i7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True in Load and False only at the end of a completed first Shown. While True, both
    ''' LostFocus handlers skip validation, so focus changes during setup do not load accounts or
    ''' open the centre picker.
    ''' </summary>
    Private mPrimeraActivació As Boolean = False
    ''' <summary>
    ''' Opened in Load with the read-only connection string. It serves the count queries and the
    ''' account reader in Accept; inserts go through a separate connection.
    ''' </summary>
    Private mConn As New OleDb.OleDbConnection
    ''' <summary>
    ''' Holds the target account. Shown, txtCompte_LostFocus and xComprovarCompte reload it, and the
    ''' final message reads its balance.
    ''' </summary>
    Private mClsComptePiG As New clsGwCompte

    Private mF1Actiu As Boolean = False 'Indica que s'ha executat el F1 des de la comprovació de compte

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            ' A State of 0 is ConnectionState.Closed, so only a connection that Load managed to
            ' open is closed and disposed here.
            If mConn.State <> 0 Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            mPrimeraActivació = True

            ' Position and size come from the saved settings written in FormClosing. The position
            ' arguments hold the form within three quarters of pbXmax/pbYmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)

            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            'Carrega les traduccions dels controls del formulari
            Me.Text = Trad(Me.Tag, Me.Text, True)
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)

            'Carrega les traduccions dels controls
            Dim RecorreControls As IEnumerator = Me.Controls.GetEnumerator()
            Dim Ctl As Object
            While RecorreControls.MoveNext
                Ctl = RecorreControls.Current
                If Ctl.tag <> "" Then
                    Ctl.text = Trad(Ctl.tag, Ctl.text, False)
                End If
            End While

            'ReObrim connexió.
            txtDataRegul.Text = LaActual.DataFi
            ' The cost-centre controls appear only when cost accounting is enabled. Accept checks
            ' the centre under the same flag.
            lblCentre.Visible = LaActual.OpcióCostos
            txtCentre.Visible = LaActual.OpcióCostos
            btnTriaCentre.Visible = LaActual.OpcióCostos
            lblNomCentre.Visible = LaActual.OpcióCostos
            lblProcésEnCurs.Visible = False


            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Shown can fire again, so the guard keeps the checks and defaults to the first
            ' showing. If either count is zero the form closes before the flag is reset.
            If mPrimeraActivació Then
                Dim MiConnect As Boolean = False

                Dim cmd As New OleDb.OleDbCommand
                Dim strSql As String
                Dim nTots As Long = 0

                'Comprovar que hi ha comptes 6/7
                strSql = "Select Count(ComCodi) as xQuants From Comptes Where Left(ComCodi,1)='6' or Left(ComCodi,1)='7'"
                cmd = New OleDb.OleDbCommand(strSql, mConn)
                nTots = cmd.ExecuteScalar
                If nTots = 0 Then
                    MsgBox(Trad(4204, "No hi ha cap compte 6/7.") & fCR(1) & Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                    Me.Close()
                    Exit Sub
                End If

                ' The balance is debit minus credit from the 13 columns, with a null on either
                ' side counted as zero, rounded to 2 decimals. An account at 0.004 therefore
                ' counts as having no balance, the same rounding Accept applies per account.
                strSql = "Select Count(ComCodi) as xQuants From Comptes Where (Left(ComCodi,1)='6' or Left(ComCodi,1)='7') And Round((IIf(IsNull(ComDeure13),0,ComDeure13) - IIf(IsNull(ComHaver13),0,ComHaver13)),2) <> 0"
                cmd = New OleDb.OleDbCommand(strSql, mConn)
                nTots = cmd.ExecuteScalar
                If nTots = 0 Then
                    MsgBox(Trad(4205, "Cap compte 6 o 7 té saldo.") & fCR(1) & Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                    Me.Close()
                    Exit Sub
                End If

                ' An empty configured account falls back to the literal code "129". The account is
                ' then loaded here without the zero-balance check, which only runs on selection or
                ' Accept.
                If LaActual.PerdGuanyCompte = "" Then
                    txtCompte.Text = "129"
                Else
                    txtCompte.Text = LaActual.PerdGuanyCompte
                End If
                Call mClsComptePiG.Carregar(LaActual, txtCompte.Text, Nothing)
                lblNomCompte.Text = mClsComptePiG.ComDescripció

                txtCentre.Text = ""
                lblNomCentre.Text = ""


                mPrimeraActivació = False
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtCompte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCompte.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then Call btnTriaCompte_Click(sender, e)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtCompte_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompte.KeyPress
        ' Enter is swallowed and turned into Tab, which moves focus on and so triggers
        ' txtCompte_LostFocus validation.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCompte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompte.LostFocus
        If Not mPrimeraActivació Then
            ' The typed code is expanded to a full account code before loading. The label shows
            ' whatever description the load leaves, even for a nonexistent code, because this
            ' handler does not run xComprovarCompte.
            txtCompte.Text = LaActual.ExpandirCodiCompte(Trim(txtCompte.Text))
            Call mClsComptePiG.Carregar(LaActual, txtCompte.Text, Nothing)
            lblNomCompte.Text = mClsComptePiG.ComDescripció
        End If
    End Sub

    Private Sub txtCentre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCentre.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then Call btnTriaCentre_Click(sender, e)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtCentre_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCentre.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCentre_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCentre.LostFocus
        If Not mPrimeraActivació Then
            ' An invalid or blocked centre opens the picker instead of leaving the box invalid.
            ' xComprovarCentre has already shown its message for a blocked centre.
            If Not xComprovarCentre(txtCentre.Text) Then
                Call btnTriaCentre_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub btnTriaCompte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCompte.Click
        Dim xComp As String = ""

        Try
            ' An empty return means the picker was dismissed, and the current code and label stay
            ' as they were.
            xComp = TriaCompte(txtCompte.Text)
            If xComp <> "" Then
                ' The chosen code is kept even when the check below fails; only the label is
                ' cleared in that case.
                txtCompte.Text = xComp
                'Comprovar extern
                If xComprovarCompte(xComp) Then
                    txtCompte.Text = xComp
                    lblNomCompte.Text = pbTriatCompteDescripció
                Else
                    lblNomCompte.Text = ""
                End If
            End If


        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when zComprovarCompte accepts the code and the loaded account's final
    ''' balance is exactly 0. A nonzero balance, such as 12.50, shows the account and formatted
    ''' balance and returns False. On success the label is set here as a side effect. Any exception
    ''' is shown and yields False.
    ''' </summary>
    Private Function xComprovarCompte(ByVal xCompte As Object) As Boolean
        Dim xOK As Boolean = False

        Dim strMiss As String = ""

        Try
            If zComprovarCompte(xCompte, False, True, "", "", True) Then
                Call mClsComptePiG.Carregar(LaActual, xCompte, Nothing)
                If mClsComptePiG.ComSaldoFinal <> 0 Then
                    strMiss = Trad(4203.001, "El compte de pèrdues i guanys, encara té saldo.") & fCR(1) & Trad(4203.002, "Abans, cal cancelar-lo.") & fCR(1) & Trad(9, "Compte") & ": " & xCompte & fCR(1) & Trad(25, "Saldo") & ": " & Format(mClsComptePiG.ComSaldoFinal, LaActual.NumFormat)
                    MsgBox(strMiss, MsgBoxStyle.Exclamation)
                Else
                    xOK = True
                    lblNomCompte.Text = mClsComptePiG.ComDescripció
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xOK
    End Function

    Private Sub btnTriaCentre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCentre.Click
        Dim xCentre As String = ""

        xCentre = TriaCentre(txtCentre.Text)
        If xCentre <> "" Then
            ' On success the box takes the picked code, and xComprovarCentre has already filled
            ' the label. On failure only the label is cleared, so the box keeps its previous text.
            If xComprovarCentre(xCentre) Then txtCentre.Text = xCentre Else lblNomCentre.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns True only for a centre that zComprovarCentre accepts and that is not flagged
    ''' blocked. A blocked centre shows its code and description, returns focus to txtCentre and
    ''' returns False.
    ''' </summary>
    Private Function xComprovarCentre(ByVal xCentre As Object) As Boolean
        Dim xOK As Boolean = False

        Try
            If zComprovarCentre(xCentre, False, True, "") Then

                Dim cc As New clsGwCentreCost
                Call cc.Carregar(LaActual, xCentre, Nothing)
                If cc.CenBloquejat Then
                    MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat"), "#", xCentre & " " & cc.CenDescripció), MsgBoxStyle.Exclamation)
                    txtCentre.Focus()
                Else
                    lblNomCentre.Text = cc.CenDescripció
                    xOK = True

                End If

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xOK
    End Function

    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Dim miCompte As String = ""
        Dim miNom As String = ""
        Dim mConnAssent As New OleDb.OleDbConnection
        Dim Dr As OleDb.OleDbDataReader = Nothing

        Try
            ' Both checks repeat here, because the boxes may have been edited without leaving
            ' focus, and the target account's balance may have changed since it was picked.
            If Not xComprovarCompte(txtCompte.Text) Then
                txtCompte.Focus()
                Exit Sub
            End If

            If LaActual.OpcióCostos Then
                If Not xComprovarCentre(txtCentre.Text) Then
                    txtCentre.Focus()
                    Exit Sub
                End If
            End If

            ' Hiding both buttons stops a second run or a cancel while the entries are being
            ' posted. The form always closes afterwards, so they are never shown again.
            btnAcceptar.Visible = False
            btnCancelar.Visible = False
            lblProcésEnCurs.Visible = True
            lblProcésEnCurs.Refresh()

            Dim mError As Boolean = False

            Me.Cursor = Cursors.WaitCursor

            ' Periods 0 through 13 are checked in order. After the first failure mError stops
            ' further checks, and the whole process cancels before anything is written.
            For i As Byte = 0 To 13
                If Not mError Then
                    tsslProcésEnCurs.Text = Trad("periode" & fES & "periodo") & "  " & LaActual.Periodes(i)
                    StatusStrip1.Refresh()
                    mError = Not LaActual.ComprovarAcumulats(i)
                End If
            Next

            If mError Then
                Me.Cursor = Cursors.Default
                MsgBox(Trad(3.002, "Procés cancelat"))
                Me.Close()
                Exit Sub
            End If


            tsslProcésEnCurs.Text = ".."

            Dim cmd As OleDb.OleDbCommand
            Dim strSql As String = ""
            Dim nReg As Integer
            Dim miLinia As Integer
            Dim miTotal As Double
            Dim miCentre As String

            Dim mCom As New clsGwCompte
            Dim mAsc As New clsGwAssentCap
            Dim mAsd As New clsGwAssentDet

            Me.Cursor = Cursors.WaitCursor

            ' Each group is handled on its own: the line counter and total reset, and a new header
            ' is created only when the group's first qualifying account is found. A group with no
            ' such account produces no entry at all.
            For i As Byte = 6 To 7
                miLinia = 0
                miTotal = 0

                ' Cut to 35 characters because this text becomes each line's description, and the
                ' insert truncates descriptions to 35.
                lblProcésEnCurs.Text = Strings.Left(Replace(Trad(4200.002, "Regularització final grup #", False), "#", i), 35)
                lblProcésEnCurs.Refresh()

                ' Ordered by code, so line numbers follow account order. The reader's balance only
                ' decides inclusion; the posted amount comes from the account loaded by
                ' mCom.Carregar.
                strSql = "Select ComCodi, ComDescripció, IIf(IsNull(ComDeure13),0,ComDeure13) - IIf(IsNull(ComHaver13),0,ComHaver13) as xSaldo from Comptes Where Left(ComCodi,1) = " & i & " Order by ComCodi"
                cmd = New OleDb.OleDbCommand(strSql, mConn)
                Dr = cmd.ExecuteReader
                Do While Dr.Read
                    miCompte = Dr("ComCodi") & ""
                    miNom = Dr("ComDescripció") & ""
                    tsslProcésEnCurs.Text = miCompte & " - " & miNom
                    StatusStrip1.Refresh()
                    If Math.Round(Dr("xSaldo"), 2) <> 0 Then
                        mCom.Carregar(LaActual, miCompte, mConn)

                        'Nomes considerem els operatius
                        If mCom.ComÉsOperatiu Then

                            ' miLinia is 0 only before the group's first posted line. That is
                            ' where the type "R" header dated DataFi is created, and the writable
                            ' connection used by the inserts is opened.
                            If miLinia = 0 Then
                                With mAsc
                                    .Buidar()
                                    .ClsComptabilitat = LaActual
                                    .BuscarNouAscNúmero("", False)
                                    .AscData = LaActual.DataFi
                                    .AscDiari = ""
                                    .AscTipus = "R"
                                    .AscDescripció = ""

                                    If Not .CrearNouAssentCap Then
                                        Me.Cursor = Cursors.Default
                                        MsgBox(Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                                        Me.Close()
                                        Exit Sub
                                    End If

                                End With

                                'ReObrim connexio
                                mConnAssent = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                                mConnAssent.Open()

                            End If


                            miLinia = miLinia + 1

                            ' The centre from the form is set only on lines whose account requires
                            ' a cost centre; all other lines get an empty centre.
                            miCentre = IIf(mCom.ComCalCentreCost, txtCentre.Text, "")

                            With mAsd
                                .Buidar()
                                .AsdIdCap = mAsc.AscIdCap
                                .AsdLínia = miLinia
                                .AsdCompte = miCompte
                                .AsdCentreCost = miCentre
                                ' Each line posts the opposite side of the balance to bring it to
                                ' zero. A balance of -150.00 posts D 150.00, while 200.00 posts H
                                ' 200.00. A balance of exactly 0 would post H, but such accounts
                                ' are filtered out above.
                                .AsdDH = IIf(mCom.ComSaldoFinal < 0, "D", "H")
                                .AsdDescripció = lblProcésEnCurs.Text
                                .AsdImport = Math.Round(Math.Abs(mCom.ComSaldoFinal), 2)
                                .AsdControl = ""
                                .AsdIdDivisa = ""
                                .AsdImportDivisa = 0
                                .AsdAuxiliar = 0
                                .AsdTipus = ""
                                .AsdVerificat = False
                                .clsAssentCap = mAsc

                                strSql = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat) VALUES (" _
                                & aSqlPunt(.AsdIdCap) & ", " _
                                & aSqlPunt(.AsdLínia) & ", " _
                                & aSqlString(.AsdCompte) & ", " _
                                & aSqlString(.AsdCentreCost) & ", " _
                                & aSqlString(.AsdDH) & ", " _
                                & aSqlString(Strings.Left(.AsdDescripció, 35)) & ", " _
                                & aSqlString(Strings.Left(.AsdControl, 60)) & ", " _
                                & aSqlPunt(.AsdImport) & ", " _
                                & aSqlString(.AsdIdDivisa) & ", " _
                                & aSqlPunt(.AsdImportDivisa) & ", " _
                                & aSqlPunt(.AsdAuxiliar) & ", " _
                                & aSqlString(.AsdTipus) & ", " _
                                & aSqlBoolean(.AsdVerificat) & ")"
                                cmd = New OleDb.OleDbCommand(strSql, mConnAssent)
                                nReg = cmd.ExecuteNonQuery()

                                ' Accumulation runs only after exactly one row was inserted. Any
                                ' other count cancels the process, and the lines and header
                                ' already written in this group stay in the database.
                                If nReg = 1 Then
                                    .AcumularAssentament(1)
                                Else
                                    Me.Cursor = Cursors.Default
                                    MsgBox(Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                                    Me.Close()
                                    Exit Sub
                                End If

                            End With

                            ' The signed balance is summed so the closing line can offset the net
                            ' of all lines posted in this group.
                            miTotal = miTotal + mCom.ComSaldoFinal
                        End If
                    End If

                Loop
                Dr.Close()
                mConnAssent.Close()

                miTotal = Math.Round(miTotal, 2)

                'I quadrem
                If miTotal <> 0 Then
                    ' The balancing line goes to the target account on the side opposite the
                    ' lines' net. For balances 300 and -100, the lines post H 300 and D 100, and
                    ' the total of 200 gives D 200, so debits and credits both reach 300. A total
                    ' of 0 needs no line.
                    miLinia = miLinia + 1

                    With mAsd
                        .Buidar()
                        .AsdIdCap = mAsc.AscIdCap
                        .AsdLínia = miLinia
                        .AsdCompte = txtCompte.Text
                        .AsdCentreCost = ""
                        .AsdDH = IIf(miTotal < 0, "H", "D")
                        .AsdDescripció = lblProcésEnCurs.Text
                        .AsdImport = Math.Round(Math.Abs(miTotal), 2)
                        ' The control field records which group the line closed, in the same
                        ' language Trad resolves for the rest of the text.
                        .AsdControl = Trad("Grup" & fES & "Grupo") & " " & i
                        .AsdIdDivisa = ""
                        .AsdImportDivisa = 0
                        .AsdAuxiliar = 0
                        .AsdTipus = ""
                        .AsdVerificat = False
                        .clsAssentCap = mAsc

                        ' The balancing line goes through CrearNouAssentDet rather than an inline
                        ' INSERT. On failure the process is cancelled and the form is closed.
                        If Not .CrearNouAssentDet() Then
                            Me.Cursor = Cursors.Default
                            MsgBox(Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                            Me.Close()
                            Exit Sub
                        End If

                        .AcumularAssentament(1)

                    End With
                End If


                mConnAssent.Close()

            Next

            lblProcésEnCurs.Visible = False
            tsslProcésEnCurs.Text = ".."
            Me.Cursor = Cursors.Default

            With mClsComptePiG
                ' Reloaded so the message shows the target account's balance after both groups
                ' have been posted to it.
                .Carregar(LaActual, txtCompte.Text, Nothing)

                MsgBox(Trad(4206.001, "El procés de regularització dels grups 6 i 7 ha finalitzat.") & _
                       fCR(2) & .ComCodi & " " & .ComDescripció & fCR(1) & Trad(25.003, "Saldo Actual:") & "  " & Format(.ComSaldoFinal, LaActual.NumFormat) & " " & LaActual.SímbolMoneda & _
                       fCR(2) & Trad(4206.002, "Ara, caldrà que realitzeu el Tancament General de Comptes."))
            End With
            Me.Close()

        Catch ex As Exception
            ' The current account code and name are added to the error, so a failure during
            ' posting shows which account was being processed.
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & miCompte & miNom & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' The reader is closed only if it was opened and is still open. Closing the connection
            ' again is harmless, because ADO.NET's Close allows repeated calls.
            If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
            mConnAssent.Close()
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
