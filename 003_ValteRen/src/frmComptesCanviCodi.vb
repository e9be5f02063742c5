' Renames an accounting account code everywhere it is stored: every stored code that begins with
' the old code is rewritten to begin with the new one, so subaccounts move along with the account.
' The user enters or picks the old and new codes, and btnAcceptar_Click checks that the change is
' allowed. zCanviCodi1Recompte then counts the affected rows on a read-only connection and asks
' for confirmation. zCanviCodi1Substitució rewrites them on a second connection inside one
' transaction. Both phases reuse the single mConn field. mRecompteAfectats gathers the per-column
' report, and mCanviCorrecte tells the click handler whether to close the form.
Imports System.Reflection

Public Class frmComptesCanviCodi


    ''' <summary>
    ''' Filled by picking the account or leaving txtCodiAntic. btnAcceptar_Click reads its
    ''' cost-centre flag.
    ''' </summary>
    Private mClsCompteAntic As New clsGwCompte
    ''' <summary>
    ''' Loaded when txtCodiNou loses focus. A non-empty ComCodi afterwards means the target code is
    ''' already taken.
    ''' </summary>
    Private mClsCompteNou As New clsGwCompte

    ''' <summary>
    ''' Holds the read-only connection during the count and the writable one during the rewrite.
    ''' Each phase replaces it with a new connection.
    ''' </summary>
    Private mConn As New OleDb.OleDbConnection
    ''' <summary>
    ''' Names the table and column being updated, so an error message can say where the failure
    ''' happened.
    ''' </summary>
    Private mProcésEnCurs As String = ""
    ''' <summary>
    ''' Text for the final report. btnAcceptar_Click resets it to a heading, and zCanviarCodiCompte
    ''' adds one line per column that had rows changed.
    ''' </summary>
    Private mRecompteAfectats As String = ""
    Private mTransacció As OleDb.OleDbTransaction
    ''' <summary>
    ''' Set to True only after Commit succeeds. The caller closes the form only when it is True.
    ''' </summary>
    Private mCanviCorrecte As Boolean


    ''' <summary>
    ''' Releases a connection still open when the form closes, such as one left behind when the
    ''' rewrite failed and was rolled back.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try
            If mConn.State <> ConnectionState.Closed Then
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

    End Sub


    ''' <summary>
    ''' Captions are translated with Trad, using each Tag as the key and the current text as the
    ''' fallback. Only direct children of the form are visited, so controls nested inside containers
    ''' keep their design text.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)

            For Each control In Me.Controls
                If control.tag <> "" Then control.text = Trad(control.tag, control.text)
            Next

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

    End Sub


    ''' <summary>
    ''' Turns Enter into Tab so the user can move between fields. A form-level KeyPress only sees
    ''' keys typed in child controls when KeyPreview is on.
    ''' </summary>
    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        Try
            If e.KeyChar = ChrW(Keys.Enter) Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

    End Sub


    ''' <summary>
    ''' TriaCompte starts from the typed text and returns the chosen code. An empty result means
    ''' nothing was chosen, and the current entry is left as it is.
    ''' </summary>
    Private Sub btnTriaCompte_Click(sender As Object, e As EventArgs) Handles btnTriaCompte.Click

        Dim xCompte As String

        Try
            xCompte = Trim(Me.txtCodiAntic.Text)

            xCompte = TriaCompte(xCompte)
            If xCompte <> "" Then
                mClsCompteAntic.Carregar(LaActual, xCompte)
                Me.txtCodiAntic.Text = xCompte
                Me.lblCompteDescripció.Text = mClsCompteAntic.ComDescripció
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

    End Sub


    Private Sub txtCodiAntic_GotFocus(sender As Object, e As EventArgs) Handles txtCodiAntic.GotFocus
        txtCodiAntic.SelectAll()
    End Sub


    ''' <summary>
    ''' Loads the typed account so its description shows and its cost-centre flag is ready for
    ''' validation. It also writes the trimmed code back into the box.
    ''' </summary>
    Private Sub txtCodiAntic_LostFocus(sender As Object, e As EventArgs) Handles txtCodiAntic.LostFocus

        Dim xCodi As String

        Try
            xCodi = Trim(txtCodiAntic.Text)
            If xCodi <> "" Then
                mClsCompteAntic.Carregar(LaActual, xCodi)
                Me.txtCodiAntic.Text = xCodi
                Me.lblCompteDescripció.Text = mClsCompteAntic.ComDescripció
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

    End Sub


    Private Sub txtCodiNou_GotFocus(sender As Object, e As EventArgs) Handles txtCodiNou.GotFocus
        txtCodiNou.SelectAll()
    End Sub


    ''' <summary>
    ''' Loading here is what lets btnAcceptar_Click reject a new code that already exists. Nothing
    ''' is displayed for it.
    ''' </summary>
    Private Sub txtCodiNou_LostFocus(sender As Object, e As EventArgs) Handles txtCodiNou.LostFocus

        Dim xCodi As String

        Try
            xCodi = Trim(txtCodiNou.Text)
            If xCodi <> "" Then
                mClsCompteNou.Carregar(LaActual, xCodi)
                Me.txtCodiNou.Text = xCodi
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

    End Sub


    ''' <summary>
    ''' Runs the checks in order and exits at the first one that fails. Only then does it count,
    ''' confirm and substitute.
    ''' </summary>
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click

        Dim xMsg As String
        Dim xCompteVell As String
        Dim xCompteNou As String
        Dim xNivell As Byte
        Dim xCodiParePlus As String
        Dim xClsCompte As clsGwCompte
        Dim xCalCentreCost As Boolean

        Try
            xClsCompte = New clsGwCompte
            xCompteVell = txtCodiAntic.Text
            xCompteNou = txtCodiNou.Text
            If Len(xCompteVell) = 0 Or Len(xCompteNou) = 0 Then Exit Sub

            ' The SQL rewrite cuts the old prefix by its length and appends the remainder after
            ' the new prefix's length. Different lengths would drop or duplicate characters, so
            ' equal length is required.
            If Len(xCompteVell) <> Len(xCompteNou) Then
                xMsg = Trad(3050.304, "El nou codi de compte, ha de tenir el mateix nombre de dígits que l'antic.")
                MsgBox(xMsg, vbExclamation)
                Exit Sub
            End If

            If mClsCompteNou.ComCodi <> "" Then
                xMsg = Trad(9.037, "Aquest codi ja existeix.") & fCR(1) & xCompteNou & fCR(1) & mClsCompteNou.ComDescripció
                MsgBox(xMsg, vbExclamation)
                Exit Sub
            End If

            ' For a code below the top level, its parent is the prefix that is as long as the
            ' level above. For example, if level 1 codes have 3 digits and the new code 4310 is
            ' level 2, the parent is 431. That parent must already exist.
            xNivell = LaActual.QuinNivellÉs(xCompteNou)
            If xNivell > 0 Then

                xCodiParePlus = Strings.Left(xCompteNou, LaActual.Nivells(xNivell - 1))
                xClsCompte.Carregar(LaActual, xCodiParePlus)
                If xClsCompte.ComCodi = "" Then
                    xMsg = Trad(3050.305, "Abans cal que existeixi el compte #")
                    xMsg = Replace(xMsg, "#", xCodiParePlus)
                    MsgBox(xMsg, vbExclamation)
                    Exit Sub
                End If

                ' The parent must have no journal entries of its own, because it is about to gain
                ' a subaccount.
                If xClsCompte.ComptarAssentaments <> 0 Then
                    xMsg = Trad(3050.306, "Abans cal obrir un subcompte a #2 diferent de #1") & vbCrLf & Trad(3050.307, "per tal de traspassar-hi els assentaments existents a #2")
                    xMsg = Replace(xMsg, "#1", xCompteNou)
                    xMsg = Replace(xMsg, "#2", xCodiParePlus)
                    MsgBox(xMsg, vbExclamation)
                    Exit Sub
                End If

            End If

            ' When cost control is on, the renamed account must share its parent's cost-centre
            ' flag. At level 0 there is no parent, the flag compared stays False, and a mismatch
            ' does not block the change.
            If LaActual.OpcióCostos Then
                If xNivell > 0 Then xCalCentreCost = xClsCompte.ComCalCentreCost
                If mClsCompteAntic.ComCalCentreCost <> xCalCentreCost Then
                    If xNivell > 0 Then
                        xMsg = Trad(3050.311, "Els comptes #1 i #2 estan afectats de manera diferent pel control de costos")
                        xMsg = Replace(xMsg, "#1", xCompteVell)
                        xMsg = Replace(xMsg, "#2", xClsCompte.ComCodi)
                        MsgBox(xMsg, vbExclamation)
                        Exit Sub
                    End If
                End If
            End If

            'Recompte de registres afectats i substitució per fer
            If zCanviCodi1Recompte(xCompteVell) Then
                mRecompteAfectats = Trad(3050.308, "Recompte de registres afectats") & ":" & fCR(2)

                ' The button is disabled during the rewrite so a second click cannot start another
                ' run.
                btnAcceptar.Enabled = False
                Cursor = Cursors.WaitCursor

                zCanviCodi1Substitució(xCompteVell, xCompteNou)

                Cursor = Cursors.Default
                btnAcceptar.Enabled = True

                If mCanviCorrecte Then
                    MsgBox(mRecompteAfectats & fCR(2) & Trad(201, "Procés finalitzat"))

                    Me.Close()
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

    End Sub


    ''' <summary>
    ''' Every column is updated on one connection and one transaction. zCanviarCodiCompte rethrows
    ''' its errors, so the first failure jumps to the Catch block and rolls back every update made
    ''' so far.
    ''' </summary>
    Private Sub zCanviCodi1Substitució(xCodiVell As String, xCodiNou As String)

        Try

            mCanviCorrecte = False
            mTransacció = Nothing
            ' Uses the writable connection string. The count before this ran on the read-only one.
            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()
            mTransacció = mConn.BeginTransaction()

            'Taules comunes
            zCanviarCodiCompte("Comptes", "ComCodi", xCodiVell, xCodiNou)
            zCanviarCodiCompte("AssentDet", "AsdCompte", xCodiVell, xCodiNou)
            zCanviarCodiCompte("EstruBalDet", "EstrDetCompte", xCodiVell, xCodiNou)
            zCanviarCodiCompte("Excepcionals", "ExcCompte", xCodiVell, xCodiNou)
            zCanviarCodiCompte("PreAssentDet", "PreAsdCompte", xCodiVell, xCodiNou)

            'N.B:  No hi ha supressió de preassentaments que s'hagin deixat obsolets per aquest tema.  No se n'hauran de deixar de fer !!!  
            '      No és tant important per als comptes afectats a preassentaments d'exercicis "T"...

            'Taules Opcionals
            If LaActual.OpcióVencimCobr Then zCanviarCodiCompte("VencimCobr", "VenCobClient", xCodiVell, xCodiNou)
            If LaActual.OpcióVencimPaga Then zCanviarCodiCompte("VencimPaga", "VenPagProveidor", xCodiVell, xCodiNou)
            If LaActual.OpcióCostos Then
                zCanviarCodiCompte("EstruBalDetC", "EstrDetCCompte", xCodiVell, xCodiNou)
                zCanviarCodiCompte("Centres", "CenCodi", xCodiVell, xCodiNou)
            End If
            If LaActual.OpcióAmort Then
                ' AmortCap holds three separate account columns. Each column is rewritten with its
                ' own statement.
                zCanviarCodiCompte("AmortCap", "ACCompteAmortAcum", xCodiVell, xCodiNou)
                zCanviarCodiCompte("AmortCap", "ACCompteDespesa", xCodiVell, xCodiNou)
                zCanviarCodiCompte("AmortCap", "ACCompteImmob", xCodiVell, xCodiNou)
            End If
            If LaActual.OpcióCarCli Then
                zCanviarCodiCompte("ccBancs", "BanCompte", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccBancs", "BanDescompte", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccBancs", "BanDiposit", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccCobrCap", "CobrCapClient", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccCobrCap", "CobrCapCaixa", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccDescCap", "DescCapDescompte", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccDescCap", "DescCapCaixa", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccFactures", "FacClient", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccFactures", "FacDescompte", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccIngrCap", "IngrCapCaixa", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccRemCap", "RemCapCaixa", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccXecs", "XecClient", xCodiVell, xCodiNou)
                zCanviarCodiCompte("ccXecs", "XecCaixa", xCodiVell, xCodiNou)
            End If

            ' mCanviCorrecte is set only after Commit. A later error while closing then cannot
            ' trigger a rollback of a transaction that is already committed.
            mTransacció.Commit()
            mCanviCorrecte = True

            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
            If mTransacció IsNot Nothing AndAlso Not mCanviCorrecte Then mTransacció.Rollback()
        End Try

    End Sub


    ''' <summary>
    ''' Builds one UPDATE for a table and column and runs it inside mTransacció. The count of
    ''' changed rows is added to the report. Errors are shown and rethrown so the caller can roll
    ''' back.
    ''' </summary>
    Private Sub zCanviarCodiCompte(xTaula As String, xCamp As String, xCodiVell As String, xCodiNou As String)

        Dim xSQL As String
        Dim xComand As OleDb.OleDbCommand
        Dim xRecompte As Long
        Dim xSQLCamp As String
        Dim xPos As Integer
        Dim xPosFi As Integer

        Try
            ' Cost-centre codes start with an operative prefix LongitudCentreCostOperatiu
            ' characters long, and the account code follows it. xPos is where the account code
            ' starts, and xPosFi is the first character after it.
            xPos = LaActual.LongitudCentreCostOperatiu + 1
            xPosFi = xPos + Len(xCodiNou)
            xComand = New OleDb.OleDbCommand
            xSQLCamp = ""

            Select Case xCamp

                Case "CenCodi"
                    ' Example with a 2-character prefix, old 4300 and new 4310: Mid(CenCodi,3,4)
                    ' must equal 4300. AB43000012 then becomes Left 2 (AB), plus 4310, plus Mid
                    ' from 7 (0012), giving AB43100012.
                    xSQL = "UPDATE Centres SET CenCodi = Left(CenCodi," & xPos - 1 & ") & ? & Mid(" & xCamp & "," & xPosFi & ") " &
                           "Where Mid(CenCodi," & xPos & "," & Len(xCodiVell) & ") = ?"

                Case Else
                    ' Example with old 4300 and new 4310: rows where Left(col,4) = 4300 get 4310
                    ' plus Mid(col,5). So 43000012 becomes 43100012, and the account 4300 itself
                    ' becomes 4310.
                    xSQL = "UPDATE " & xTaula & " SET " & xCamp & " = ? & Mid(" & xCamp & "," & (Len(xCodiNou) + 1) & ") " &
                           "WHERE Left(" & xCamp & "," & Len(xCodiVell) & ") = ?"

            End Select

            mProcésEnCurs = xTaula & "  /  " & xCamp

            xComand = New OleDb.OleDbCommand(xSQL, mConn)
            xComand.Transaction = mTransacció
            ' OleDb binds ? parameters by position, not by name. The new code must be added first,
            ' for the SET part, and the old code second, for the WHERE part.
            xComand.Parameters.AddWithValue("?", xCodiNou)
            xComand.Parameters.AddWithValue("?", xCodiVell)
            xRecompte = xComand.ExecuteNonQuery
            If xRecompte > 0 Then
                pbTriatBoolean = True
                ' Counts are formatted with thousands separators and padded to 8 characters so the
                ' report lines up in columns.
                xSQLCamp = Format(xRecompte, "#,0")
                mRecompteAfectats &= xSQLCamp.PadLeft(8) & "  " & xTaula & " / " & xCamp & fCR(1)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & mProcésEnCurs & fCR(2) & ex.Message, vbExclamation)
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' Counts the rows each rewrite would touch and shows the totals to the user. Returns True only
    ''' if the user answers Yes. No is the default button, and any error makes it return False.
    ''' </summary>
    Private Function zCanviCodi1Recompte(xCodiVell As String) As Boolean

        Dim xEntindre As Boolean = False
        Dim xOn As Integer = 0
        Dim xStrMsg As String

        Try


            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()

            'Taules comunes afectades que convé comptar abans de fer la substitució
            xStrMsg = Trad(3050.308, "Recompte de registres afectats") & ":" & fCR(2)

            ' Each call returns an empty string when no rows match, so only tables that would
            ' change appear in the message.
            xStrMsg &= zComptarAfectatsTaula("Comptes", "ComCodi", Trad(1011, "Pla de Comptes"), xCodiVell)
            xStrMsg &= zComptarAfectatsTaula("AssentDet", "AsdCompte", Trad(1300, "Assentaments"), xCodiVell)
            xStrMsg &= zComptarAfectatsTaula("EstruBalDet", "EstrDetCompte", Trad(6410.003, "Estructures de Balanç"), xCodiVell)
            xStrMsg &= zComptarAfectatsTaula("Excepcionals", "ExcCompte", Trad(1058.501, "Assignació dels comptes especials"), xCodiVell)
            xStrMsg &= zComptarAfectatsTaula("PreAssentDet", "PreAsdCompte", Trad(1014, "Assentaments predefinits"), xCodiVell)

            'Taules Opcionals
            If LaActual.OpcióVencimCobr Then xStrMsg &= zComptarAfectatsTaula("VencimCobr", "VenCobClient", Trad(1019, "Efectes a Cobrar"), xCodiVell)
            If LaActual.OpcióVencimPaga Then xStrMsg &= zComptarAfectatsTaula("VencimPaga", "VenPagProveidor", Trad(1020, "Efectes a Pagar"), xCodiVell)
            If LaActual.OpcióCostos Then
                xStrMsg &= zComptarAfectatsTaula("EstruBalDetC", "EstrDetCCompte", Trad(6410.005, "Estructures de Balanç de Costos"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("Centres", "CenCodi", Trad(3100, "Pla de Comptes de Costos"), xCodiVell)
            End If
            If LaActual.OpcióAmort Then
                ' These labels carry both languages separated by {ES}, and Trad picks the right
                ' one. The Cartera labels below choose their language from LaActual.Idioma
                ' instead.
                xStrMsg &= zComptarAfectatsTaula("AmortCap", "ACCompteAmortAcum", Trad("Amortitzacions - Cte. amort.acumulada{ES}Amortizaciones - Cta. amort.acumulada"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("AmortCap", "ACCompteDespesa", Trad("Amortitzacions - Cte. despeses amortitz.{ES}Amortizaciones - Cta. gastos amortiz."), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("AmortCap", "ACCompteImmob", Trad("Amortitzacions - Cte. immobilitzat{ES}Amortizaciones - Cta. inmobilizado"), xCodiVell)
            End If
            If LaActual.OpcióCarCli Then
                xStrMsg &= zComptarAfectatsTaula("ccBancs", "BanCompte", "Cartera-" & IIf(LaActual.Idioma = "CA", "Bancs/Compte", "Bancos/Cuenta"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccBancs", "BanDescompte", "Cartera-" & IIf(LaActual.Idioma = "CA", "Bancs/Descompte", "Bancos/Descuento"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccBancs", "BanDiposit", "Cartera-" & IIf(LaActual.Idioma = "CA", "Bancs/Dipòsit", "Bancos/Depósito"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccCobrCap", "CobrCapClient", "Cartera-" & IIf(LaActual.Idioma = "CA", "Cobraments/Client", "Cobros/Cliente"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccCobrCap", "CobrCapCaixa", "Cartera-" & IIf(LaActual.Idioma = "CA", "Cobraments/Caixa", "Cobros/Caja"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccDescCap", "DescCapDescompte", "Cartera-" & IIf(LaActual.Idioma = "CA", "Remes.Dte./Descompte", "Remes.Dto./Descuento"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccDescCap", "DescCapCaixa", "Cartera-" & IIf(LaActual.Idioma = "CA", "Remes.Dte./Caixa", "Remes.Dto./Caja"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccFactures", "FacClient", "Cartera-" & IIf(LaActual.Idioma = "CA", "Factures/Client", "Facturas/Cliente"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccFactures", "FacDescompte", "Cartera-" & IIf(LaActual.Idioma = "CA", "Factures/Descompte", "Facturas/Descuento"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccIngrCap", "IngrCapCaixa", "Cartera-" & IIf(LaActual.Idioma = "CA", "Ingr.Xecs/Caixa", "Ingr.Cheq./Caja"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccRemCap", "RemCapCaixa", "Cartera-" & IIf(LaActual.Idioma = "CA", "Remeses/Caixa", "Remesas/Caja"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccXecs", "XecClient", "Cartera-" & IIf(LaActual.Idioma = "CA", "Xecs/Client", "Cheques/Cliente"), xCodiVell)
                xStrMsg &= zComptarAfectatsTaula("ccXecs", "XecCaixa", "Cartera-" & IIf(LaActual.Idioma = "CA", "Xecs/Caixa", "Cheques/Caja"), xCodiVell)
            End If

            mConn.Close()
            mConn.Dispose()

            xStrMsg &= vbCrLf & Trad(3050.312, "Voleu procedir a la substitució de tots aquests registres ?")
            xEntindre = (MsgBox(xStrMsg, vbYesNo + vbDefaultButton2) = vbYes)

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

        Return xEntindre

    End Function 'zCanviCodi1Recompte


    ''' <summary>
    ''' Uses the same matching rule as the UPDATE in zCanviarCodiCompte, so the counts shown match
    ''' the rows that will be rewritten. If a query fails, the error is shown and an empty string is
    ''' returned, so counting goes on with the next table.
    ''' </summary>
    Private Function zComptarAfectatsTaula(xTaula As String, xCamp As String, xText As String, xCodiVell As String) As String

        Dim xStrMsg As String = ""
        Dim xSQL As String
        Dim xPos As Integer
        Dim xRecompte As Long
        Dim xComand As OleDb.OleDbCommand

        Try
            xPos = LaActual.LongitudCentreCostOperatiu + 1
            xComand = New OleDb.OleDbCommand

            Select Case xCamp

                Case "CenCodi"
                    ' As in the rewrite, the old code is compared at the position that follows the
                    ' operative prefix of the cost-centre code.
                    xSQL = "Select Count(CenCodi) as xQuants From Centres Where Mid(CenCodi," & xPos & "," & Len(xCodiVell) & ") = ?"

                Case Else
                    xSQL = "Select Count(" & xCamp & ") From " & xTaula & " Where Left(" & xCamp & "," & Len(xCodiVell) & ") = ?"

            End Select

            xComand = New OleDb.OleDbCommand(xSQL, mConn)
            xComand.Parameters.AddWithValue("?", xCodiVell)
            xRecompte = xComand.ExecuteScalar
            If xRecompte > 0 Then
                xStrMsg = xText & ": " & xRecompte & fCR(1)
            End If

            xComand.Dispose()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

        Return xStrMsg

    End Function 'zComptarAfectatsTaula


End Class
