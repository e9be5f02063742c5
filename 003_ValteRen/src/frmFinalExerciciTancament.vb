''' <summary>
''' Closes the accounting year by posting entries that bring every operative account's balance back
''' to zero. When first shown, the form refuses to run if the chart of accounts is empty, if any
''' account in groups 6 or 7 still has a balance, or if no other account has one. On accept it
''' validates the optional cost centre and checks that all 14 periods are accumulated. It then walks
''' every account in code order and writes opposite-side detail lines under type "T" headers dated
''' at the exercise end, splitting out foreign-currency balances first. The read-only connection
''' opened in Load serves Shown and Accept and is closed when the form closes; mPrimeraActivació
''' keeps the Shown checks and the cost-centre LostFocus validation from running out of order.
''' </summary>
Public Class frmFinalExerciciTancament

    ''' <summary>
    ''' Set True in Load and cleared only at the end of Me_Shown once all three start-up checks
    ''' pass. While it is True, txtCentre_LostFocus skips validation, so focus changes during
    ''' loading never open the cost-centre picker.
    ''' </summary>
    Private mPrimeraActivació As Boolean = False
    ''' <summary>
    ''' Read-only connection opened in Me_Load and shared by the Shown checks and by
    ''' btnAcceptar_Click for its readers. Me_FormClosing closes it, so it must stay open for as
    ''' long as the form can post.
    ''' </summary>
    Private mConnRO As New OleDb.OleDbConnection
    Private mClsComptePiG As New clsGwCompte
    Private mF1Actiu As Boolean = False
    ''' <summary>
    ''' True only when the company uses cost accounting and at least one account outside groups 6
    ''' and 7 is flagged ComCostos. It decides whether the cost-centre controls are shown, and
    ''' therefore whether Accept validates a centre.
    ''' </summary>
    Private mCostos As Boolean = False

    ''' <summary>
    ''' Command, SQL text and count shared by the count queries in Load and Shown. btnAcceptar_Click
    ''' declares its own locals with the same names, which hide these.
    ''' </summary>
    Private mCmd As New OleDb.OleDbCommand
    Private mSql As String
    Private mQuants As Long = 0

#Region "Form"

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores the current bounds under the form name. The FormSetting* reads in Me_Load
            ' restore them on the next opening.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            ' The connection may already be closed if Load failed before opening it, so it is
            ' closed and disposed only when it is not.
            If Not mConnRO.State = ConnectionState.Closed Then
                mConnRO.Close()
                mConnRO.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCr(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivació = True

            ' Posició
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            ' Si en el Tag hi ha el codi del MSG el posem en el Titol i el treiem del Tag
            Me.Text = Trad(Me.Tag, Me.Text, True)

            ' Traduir els controls. Usen el TAG per camviar el codi pel text i eliminen el Tag
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each c In Me.Controls
                If (c.tag <> "") Then c.text = Trad(c.tag, c.text, False)
            Next

            ' Display only. Accept dates the headers from LaActual.DataFi directly and never reads
            ' this box back.
            txtDataRegul.Text = LaActual.DataFi

            lblProcésEnCurs.Visible = False

            ' Opened here, before Me_Shown, because the Shown checks run their counts on this
            ' connection.
            mConnRO = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConnRO.Open()

            ' Left(ComCodi,1) tests the first digit of the account code. For example, with
            ' accounts 572 (ComCostos) and 629, the count is 1 and the centre controls appear;
            ' with only 629 flagged, the count is 0 and they stay hidden.
            If LaActual.OpcióCostos Then
                mSql = "Select Count(ComCodi) as xQuants From Comptes Where (Left(ComCodi,1)<>'6' And Left(ComCodi,1)<>'7') And ComCostos"
                mCmd = New OleDb.OleDbCommand(mSql, mConnRO)
                mQuants = mCmd.ExecuteScalar
                mCostos = mQuants > 0
            End If

            txtCentre.Text = ""
            lblNomCentre.Text = ""
            ' Hidden controls also switch off the centre check in Accept, which tests
            ' txtCentre.Visible.
            lblCentre.Visible = mCostos
            txtCentre.Visible = mCostos
            btnTriaCentre.Visible = mCostos
            lblNomCentre.Visible = mCostos

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCr(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Shown can fire again after a failed check, but the checks run only until they pass
            ' once, because the flag is cleared only at the end.
            If mPrimeraActivació Then
                Dim mAmbSaldo6i7 As Boolean = False

                ' Si el pla de comptes és buit no es pot fer res
                mSql = "Select Count(ComCodi) as xQuants From Comptes"
                mCmd = New OleDb.OleDbCommand(mSql, mConnRO)
                mQuants = mCmd.ExecuteScalar
                ' An empty chart of accounts leaves nothing to close, so the form closes before
                ' the user can press Accept.
                If mQuants = 0 Then
                    MsgBox(Trad(3000.011, "El pla de comptes és buit." & fCr(1) & Trad(3.002, "Procés cancel·lat"), True), MsgBoxStyle.OkOnly)
                    Me.Close()
                    Exit Sub
                End If

                ' Si hi ha comptesdels grups 6 o 7 amb saldo no es pot fer
                mSql = "Select Count(ComCodi) as xQuants From Comptes " _
                            & "Where (Left(ComCodi,1)='6' or Left(ComCodi,1)='7') And Round((IIf(IsNull(ComDeure13),0,ComDeure13) - IIf(IsNull(ComHaver13),0,ComHaver13)),2) <> 0"
                mCmd = New OleDb.OleDbCommand(mSql, mConnRO)
                mQuants = mCmd.ExecuteScalar
                ' Null debits and credits count as 0 and the difference is rounded to 2 decimals.
                ' For example, Deure13 100.004 and Haver13 100 give 0.004, which rounds to 0, so
                ' the account passes. Any remaining group 6 or 7 balance means the year has not
                ' been regularised, and closing would leave it behind.
                If mQuants <> 0 Then
                    MsgBox(Trad(4304.001, "Hi ha comptes del grup 6 o 7 amb saldo.") & fCr(1) _
                           & Trad(4304.002, "Primer cal fer-ne la Regularització.") & fCr(2) _
                           & Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                    Me.Close()
                    Exit Sub
                End If

                ' Alguns comptes de control poden estar buits i el dels grups de projecte també estaran buits fins que no les posi en servei
                ' Al haver regularitzat el 6 i el 7 Ja sempre hi haura una compesació en la resta de grups amb altres comptes de control
                ' si no hi ha cap moviment en la resta de grups es que el PG és buit i per tant no es pot fer el tancament
                mSql = "Select Count(ComCodi) as xQuants From Comptes " _
                        & "Where (Left(ComCodi,1)<>'6' And Left(ComCodi,1)<>'7') And (IIf(IsNull(ComDeure13),0,ComDeure13) - IIf(IsNull(ComHaver13),0,ComHaver13)) <> 0"
                mCmd = New OleDb.OleDbCommand(mSql, mConnRO)
                mQuants = mCmd.ExecuteScalar
                ' Unlike the group 6/7 check, this difference is not rounded, so even a sub-cent
                ' difference counts as a balance and lets the process continue.
                If mQuants = 0 Then
                    MsgBox(Trad(4304, "No hi ha cap compte que tingui saldo.") & fCr(2) _
                                & Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                    Me.Close()
                    Exit Sub
                End If

                ' Reached only when all checks pass. From here on, LostFocus on txtCentre
                ' validates the centre.
                mPrimeraActivació = False
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCr(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

#Region "Textbox centre"

    Private Sub txtCentre_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCentre.KeyDown
        Try
            ' F1 in the centre box opens the same picker as the button.
            If e.KeyCode = Keys.F1 Then btnTriaCentre_Click(sender, e)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCr(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtCentre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCentre.KeyPress
        ' Enter is swallowed and turned into a Tab keystroke, so it moves to the next control
        ' instead of reaching the text box.
        If e.KeyChar = vbCr Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCentre_LostFocus(sender As Object, e As EventArgs) Handles txtCentre.LostFocus
        If mPrimeraActivació Then Exit Sub
        ' Leaving the box with a code that fails validation or is blocked reopens the picker at
        ' once.
        If Not xComprovarCentre(txtCentre.Text) Then btnTriaCentre_Click(sender, e)
    End Sub

    Private Sub btnTriaCentre_Click(sender As Object, e As EventArgs) Handles btnTriaCentre.Click
        Dim wCentre As String = ""

        ' TriaCentre gets the current text as a starting point. An empty result leaves the box and
        ' the label as they were.
        wCentre = TriaCentre(txtCentre.Text)
        If wCentre <> "" Then
            ' The picked code is accepted only if it passes the same check as typed input. On
            ' success xComprovarCentre has already filled lblNomCentre.
            If xComprovarCentre(wCentre) Then
                txtCentre.Text = wCentre
            Else
                lblNomCentre.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when zComprovarCentre accepts the code and the loaded centre is not
    ''' blocked. As side effects it fills lblNomCentre with the description or shows the blocked
    ''' message and refocuses the box. Any exception is reported and yields False.
    ''' </summary>
    Private Function xComprovarCentre(xCentre) As Boolean
        Dim mClsCentre As clsGwCentreCost

        xComprovarCentre = False
        Try
            If zComprovarCentre(xCentre, False, True, "") Then
                mClsCentre = New clsGwCentreCost
                mClsCentre.Carregar(LaActual, xCentre)
                ' A blocked centre is refused even though it exists, and the message names its
                ' code and description.
                If mClsCentre.CenBloquejat Then
                    MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat"), "#", xCentre & " " & mClsCentre.CenDescripció), MsgBoxStyle.Exclamation)
                    txtCentre.Focus()
                Else
                    lblNomCentre.Text = mClsCentre.CenDescripció
                    xComprovarCentre = True
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCr(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

#End Region

    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Dim mSaldoAcumulat As Double = 0           ' Saldo en l'Exercici
        Dim mSaldoComptes As Double = 0            ' Saldo en cada compte
        Dim mSaldoDivisa As Double = 0            ' Saldo en divisa en cada compte
        Dim mConcepte As String
        Dim mAmbControlSaldo As Boolean = False
        Dim mMissatgeControl As String = ""
        Dim mi As Integer = 0
        Dim mReaderRO As OleDb.OleDbDataReader = Nothing
        Dim mConnAssentaments As New OleDb.OleDbConnection       ' Connexió en acces de escriptura

        Try

            ' Concepte
            mConcepte = Strings.Left(Trad(1043, "Tancament final Pla de Comptes"), 35)

            ' Comprovar el centre de cost
            If txtCentre.Visible Then
                ' The text is trimmed before validation so that stray spaces cannot make a valid
                ' code fail or be stored with padding.
                txtCentre.Text = Trim(txtCentre.Text)
                ' On failure the picker opens and Accept stops, so the user has to press Accept
                ' again after choosing.
                If Not xComprovarCentre(txtCentre.Text) Then
                    txtCentre.Focus()
                    btnTriaCentre_Click(sender, e)
                    Exit Sub
                End If
            End If

            ' Both buttons are hidden from here on, so the process cannot be started twice or
            ' cancelled halfway. Every exit path that follows closes the form.
            btnAcceptar.Visible = False
            btnCancelar.Visible = False
            lblProcésEnCurs.Visible = True
            lblProcésEnCurs.Refresh()

            ' Comprovar que tots els assentaments estan acumulats
            mAmbControlSaldo = False
            Me.Cursor = Cursors.WaitCursor
            ' Periods 0 to 13 inclusive, 14 in all. After the first period that fails
            ' ComprovarAcumulats, the remaining iterations do nothing, and the closing is
            ' cancelled before anything is written.
            For iPeriode As Byte = 0 To 13
                If Not mAmbControlSaldo Then
                    tsslProcésEnCurs.Text = Trad("periode{ES}periodo", "", False) & "  " & LaActual.Periodes(iPeriode)
                    StatusStrip1.Refresh()
                    mAmbControlSaldo = Not LaActual.ComprovarAcumulats(iPeriode)
                End If
            Next
            If mAmbControlSaldo Then
                Me.Cursor = Cursors.Default
                MsgBox(Trad(3.002, "Procés cancelat"), MsgBoxStyle.OkOnly)
                Me.Close()
                Exit Sub
            End If

            tsslProcésEnCurs.Text = ".."
            lblProcésEnCurs.Text = Trad("Generant assentaments de tancament{ES}Generando asientos de cierre", "", False)

            Dim mSql As String = ""
            Dim mCmdRO As OleDb.OleDbCommand
            Dim mCmdW As OleDb.OleDbCommand
            Dim mQuants As Integer
            Dim mClsComptePiG As New clsGwCompte
            Dim mClsCapTmp As New clsGwAssentCap
            Dim mClsDetTmp As New clsGwAssentDet
            Dim mAscCodi As String
            Dim mAscDescripció As String
            Dim mCalCentreCost As String
            Dim mDA As New OleDb.OleDbDataAdapter
            Dim mDT As New DataTable
            Dim mAmbSaldoDivisa As Boolean = False

            ' Previament calculem si hi ha algun compte amb saldo en divisa. Fem una select per totes
            If LaActual.OpcióDivisa Then
                ' Aquest select es el unic que gasta tant temps en recomptar
                mSql = "SELECT AsdCompte, AsdIdDivisa, Round(Sum(AsdImport      *IIf(AsdDH='D',1,-1)),2) AS xSaldoEur," _
                          & " Round(Sum(AsdImportDivisa*IIf(AsdDH='D',1,-1)),2) AS xSaldoDivisa " _
                                & "From AssentDet " _
                                & "Where AsdIdDivisa <> '' And AsdIdDivisa <> 'EUR' " _
                                & "GROUP BY AsdCompte, AsdIdDivisa"
                ' Sums each account and currency pair over every detail row in AssentDet that has
                ' a currency other than EUR. Debit rows add and credit rows subtract, in both EUR
                ' and the currency. Rows with an empty currency are excluded by the Where clause.
                mDA = New OleDb.OleDbDataAdapter(mSql, mConnRO)
                mDT = New DataTable
                mDA.Fill(mDT)
                If mDT.Rows.Count > 0 Then
                    ' DataTable.Select filters in memory. One pair with a non-zero currency
                    ' balance is enough to turn on the per-currency lines for the whole run.
                    Dim mRows = mDT.Select("xSaldoDivisa <> 0")

                    If mRows.Count <> 0 Then
                        mAmbSaldoDivisa = True
                    End If
                End If
            End If

            ' En recorrem tots els comptes
            mSql = "Select ComCodi, ComDescripció, Round(IIf(IsNull(ComDeure13),0,ComDeure13) - IIf(IsNull(ComHaver13),0,ComHaver13), 2) As xSaldo from Comptes Order by ComCodi"
            ' Ordered by ComCodi so the lines come out in account order and any header change
            ' falls between accounts. The balance is Deure13 minus Haver13, with Null treated as
            ' 0.
            mCmdRO = New OleDb.OleDbCommand(mSql, mConnRO)
            mReaderRO = mCmdRO.ExecuteReader

            ' Accounts with a zero balance, and accounts that are not ComÉsOperatiu, write nothing
            ' and do not advance the line counter.
            While mReaderRO.Read
                mAscCodi = mReaderRO("ComCodi") & ""
                mAscDescripció = mReaderRO("ComDescripció") & ""
                tsslProcésEnCurs.Text = mAscCodi & " - " & mAscDescripció
                StatusStrip1.Refresh()

                ' El saldo Del compte
                mSaldoComptes = Math.Round(mReaderRO("xSaldo"), 2)

                ' Si el compte no té saldo no cal fer-ne l'assentament
                If mSaldoComptes <> 0 Then
                    'Carregem la informació del compte que toca
                    mClsComptePiG.Carregar(LaActual, mAscCodi, mConnRO)

                    ' Si el compte es actiu o passiu o patrimoni net l'analitzem
                    If mClsComptePiG.ComÉsOperatiu Then
                        ' The line counter restarts when the lines this account may write would
                        ' take it past 9999 as a new account starts. A zero counter then opens a
                        ' new header below, so lines never pass that number within one header.
                        If mi + 1 + If(mAmbSaldoDivisa, mDT.Select("AsdCompte = '" & mAscCodi & "' And xSaldoDivisa <> 0").Length, 0) > 9999 Then mi = 0
                        ' Cal un assentament. El capçalera el creem i el guardem només si es el primer que anem a escriure
                        If mi = 0 Then
                            ' A new header is created only when the counter is 0, that is for the
                            ' first account that writes and after each 9999-line rollover. It gets
                            ' a new number, the date LaActual.DataFi and type "T". If creation
                            ' fails, the process stops here.
                            With mClsCapTmp
                                ' Creem el capçalera
                                .Buidar()
                                .ClsComptabilitat = LaActual
                                .BuscarNouAscNúmero("")
                                .AscData = LaActual.DataFi
                                .AscDiari = ""
                                .AscTipus = "T"
                                .AscDescripció = ""
                                If Not .CrearNouAssentCap() Then
                                    Me.Cursor = Cursors.Default
                                    MsgBox(Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                                    Me.Close()
                                    Exit Sub
                                End If
                            End With

                            ' Obrir la connexió per poder escriure els moviments
                            mConnAssentaments.Close()
                            ' The write connection is reopened with each new header, using the
                            ' read-write connection string rather than the read-only one the
                            ' reader holds.
                            mConnAssentaments = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                            mConnAssentaments.Open()
                        End If

                        ' Calcular el Centre de cost si cal
                        mCalCentreCost = IIf(mClsComptePiG.ComCalCentreCost, txtCentre.Text, "")

                        ' Detall de moviment de Tancament
                        With mClsDetTmp
                            ' Graba primer els comptes que tenen saldo dividida per a les divises que apliquen
                            If mAmbSaldoDivisa Then
                                ' Cercarem les divises que el saldo a la divisa no és 0
                                Dim mRows = mDT.Select("AsdCompte = '" & mAscCodi & "' And xSaldoDivisa <> 0")
                                ' Only currency pairs of this account with a non-zero currency
                                ' balance produce lines, one line per currency.
                                If mRows.Count > 0 Then
                                    For Each Rw In mRows
                                        mSaldoDivisa = Math.Round(Rw("xSaldoDivisa"), 2)

                                        If mSaldoDivisa <> 0 Then
                                            ' The counter is incremented before each line, so line
                                            ' numbers within a header start at 1 and stay
                                            ' consecutive across accounts.
                                            mi += 1
                                            .AsdIdCap = mClsCapTmp.AscIdCap
                                            .AsdLínia = mi
                                            .AsdCompte = mAscCodi                                                               ' segons pantalla
                                            .AsdCentreCost = mCalCentreCost                                                     ' segons pantalla
                                            ' The side comes from the sign of the currency
                                            ' balance, and the line takes the opposite side to
                                            ' close it: a negative currency balance becomes a
                                            ' debit line (D) and a positive one a credit line (H).
                                            .AsdDH = IIf(mSaldoDivisa < 0, "D", "H")                                            'segons lo real
                                            .AsdDescripció = mConcepte                                                          ' segons pantalla
                                            ' The EUR amount is flipped when the currency balance
                                            ' is negative. For example, xSaldoDivisa -330 and
                                            ' xSaldoEur -300 give D, with import 300 and currency
                                            ' amount 330.
                                            If mSaldoDivisa < 0 Then
                                                .AsdImport = Math.Round(-Rw("xSaldoEur"), 2)                                    'abs del real
                                            Else
                                                .AsdImport = Math.Round(Rw("xSaldoEur"), 2)                                     'abs del real
                                            End If
                                            .AsdControl = ""                                                                    ' segons pantalla
                                            .AsdIdDivisa = Rw("AsdIdDivisa")                                                    ' segons pantalla
                                            .AsdImportDivisa = Math.Abs(mSaldoDivisa)                                           ' abs(real)
                                            .AsdAuxiliar = 0                                                                    '0
                                            .AsdTipus = ""
                                            .AsdVerificat = False
                                            .clsAssentCap = mClsCapTmp

                                            ' Only the EUR part already closed in currency is
                                            ' taken off the account balance. For example, a
                                            ' balance of 500 with a USD pair at xSaldoEur 300
                                            ' leaves 200 for the local-currency line.
                                            mSaldoComptes -= Rw("xSaldoEur") ' solo ha mesos si s'ha fet el tancament parcial

                                            'Grabar l'assentament del tancament
                                            mSql = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat) VALUES (" _
                                                & aSqlPunt(.AsdIdCap) & ", " _
                                                & aSqlPunt(.AsdLínia) & ", " _
                                                & aSqlString(.AsdCompte, False) & ", " _
                                                & aSqlString(.AsdCentreCost, False) & ", " _
                                                & aSqlString(.AsdDH, False) & ", " _
                                                & aSqlString(Strings.Left(.AsdDescripció, 35), False) & ", " _
                                                & aSqlString(Strings.Left(.AsdControl, 60), False) & ", " _
                                                & aSqlPunt(.AsdImport) & ", " _
                                                & aSqlString(.AsdIdDivisa, False) & ", " _
                                                & aSqlPunt(.AsdImportDivisa) & ", " _
                                                & aSqlPunt(.AsdAuxiliar) & ", " _
                                                & aSqlString(.AsdTipus, False) & ", " _
                                                & aSqlBoolean(.AsdVerificat) & ")"
                                            mCmdW = New OleDb.OleDbCommand(mSql, mConnAssentaments)
                                            ' Exactly one inserted row counts as success. Anything
                                            ' else cancels and closes the form, leaving the
                                            ' process unfinished.
                                            mQuants = mCmdW.ExecuteNonQuery

                                            If mQuants = 1 Then
                                                .AcumularAssentament(1)
                                            Else
                                                Me.Cursor = Cursors.Default
                                                MsgBox(Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                                                Me.Close()
                                                Exit Sub
                                            End If

                                            ' The signed EUR amounts are added up so the end check
                                            ' can confirm that all closing lines net to zero.
                                            mSaldoAcumulat += Rw("xSaldoEur")

                                        End If

                                    Next
                                End If
                            End If

                            ' Si hi ha saldo amb la divisa local Cal el moviment principal
                            If mSaldoComptes <> 0 Then
                                ' Writes whatever balance is not covered by currency lines. If the
                                ' currency lines took the whole balance, the remainder is 0 and no
                                ' line is written.
                                mi += 1
                                .Buidar()
                                .AsdIdCap = mClsCapTmp.AscIdCap
                                .AsdLínia = mi
                                .AsdCompte = mAscCodi                                                                               ' segons pantalla
                                .AsdCentreCost = mCalCentreCost                                                                     ' segons pantalla
                                ' A positive remaining balance becomes a credit line (H) and a
                                ' negative one a debit line (D), always with the absolute amount.
                                ' For example, 200 gives H 200 and -80 gives D 80.
                                .AsdDH = IIf(mSaldoComptes < 0, "D", "H")                                                           'segons lo real
                                .AsdDescripció = mConcepte                                                                          ' segons pantalla
                                .AsdImport = Math.Round(Math.Abs(mSaldoComptes), 2)                                                 'abs del real
                                .AsdControl = ""
                                .AsdIdDivisa = ""
                                .AsdImportDivisa = 0
                                .AsdAuxiliar = 0                                                                                    '0
                                .AsdTipus = ""
                                .AsdVerificat = False
                                .clsAssentCap = mClsCapTmp

                                'Grabar l'assentament del tancament
                                mSql = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat) VALUES (" _
                                    & aSqlPunt(.AsdIdCap) & ", " _
                                    & aSqlPunt(.AsdLínia) & ", " _
                                    & aSqlString(.AsdCompte, False) & ", " _
                                    & aSqlString(.AsdCentreCost, False) & ", " _
                                    & aSqlString(.AsdDH, False) & ", " _
                                    & aSqlString(Strings.Left(.AsdDescripció, 35), False) & ", " _
                                    & aSqlString(Strings.Left(.AsdControl, 60), False) & ", " _
                                    & aSqlPunt(.AsdImport) & ", " _
                                    & aSqlString(.AsdIdDivisa, False) & ", " _
                                    & aSqlPunt(.AsdImportDivisa) & ", " _
                                    & aSqlPunt(.AsdAuxiliar) & ", " _
                                    & aSqlString(.AsdTipus, False) & ", " _
                                    & aSqlBoolean(.AsdVerificat) & ")"
                                mCmdW = New OleDb.OleDbCommand(mSql, mConnAssentaments)
                                mQuants = mCmdW.ExecuteNonQuery

                                If mQuants = 1 Then
                                    .AcumularAssentament(1)
                                Else
                                    Me.Cursor = Cursors.Default
                                    MsgBox(Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                                    Me.Close()
                                    Exit Sub
                                End If
                                ' With the 500 example, 300 from the USD line plus 200 here adds
                                ' the full account balance to the running total.
                                mSaldoAcumulat += mSaldoComptes

                            End If
                        End With
                    End If
                End If

            End While
            ' Reached only after every account has been read. The Finally block closes the reader
            ' and the write connection again on every path.
            mReaderRO.Close()
            mConnAssentaments.Close()
            Me.Cursor = Cursors.Default

            ' If the balances of the accounts written net to zero, this total is 0. Otherwise the
            ' difference is shown with two decimals, for example -0.01, but closing still
            ' completes.
            mSaldoAcumulat = Math.Round(mSaldoAcumulat, 2)
            If Math.Round(mSaldoAcumulat, 2) <> 0 Then MsgBox(Trad(4302, "Atenció! l'assentament de tancament està desquadrat: ") & Format(mSaldoAcumulat, "0.00"))

            MsgBox(Trad(4303, "Ha finalitzat el procés de tancament."))

            ' The form closes after a successful run as well, so it performs at most one closing
            ' per opening.
            Me.Close()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCr(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs on every exit, including early Exit Sub and exceptions, so the reader and the
            ' write connection are released. The read-only connection stays open until
            ' FormClosing.
            If mReaderRO IsNot Nothing Then mReaderRO.Close()
            mConnAssentaments.Close()
        End Try

    End Sub

End Class
