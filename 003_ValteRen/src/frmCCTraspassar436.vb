''' <summary>
''' Moves a set of pending receivables (effects) to doubtful-collection accounts whose codes start
''' with 436. The caller fills mEfectes; on first activation zComprovar checks every effect and
''' either lists them or closes the form. Accept then builds one journal entry: for each effect it
''' credits the invoice's current client account, debits a 436 account built from that client's
''' code, and creates any missing 436 accounts along the way. Last, it repoints the invoice to that
''' 436 account.
''' </summary>
Public Class frmCCTraspassar436

    '----------------------------------------------------------------------------------->
    'Traspàs d'efectes a 'Clients de dubtós cobrament' (436...)
    '----------------------------------------------------------------------------------->
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Effect ids to process; the caller must fill this before the form is first activated, because
    ''' zComprovar and btnAcceptar_Click both read it.
    ''' </summary>
    Public mEfectes() As Long


    '==========================================================================================
    '||   FORMULARI
    '==========================================================================================

    Private Sub frmCCTraspassar436_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The check runs only on the first activation, so the list is built once and the form can
        ' close itself once it is already showing.
        If mPrimeraActivació Then
            mPrimeraActivació = False
            Call zComprovar()
        End If
    End Sub

    Private Sub frmCCTraspassar436_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ctl As Object
        Dim ctl1 As Object
        mPrimeraActivació = True
        Try
            ' The Tag of the form and of each control is the translation key, and the current Text
            ' is the fallback.
            Me.Text = Trad(Me.Tag, Me.Text, True)
            For Each ctl In Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                ' Only containers whose names start with "grp" are searched, one level deep, so
                ' controls nested further in are not translated.
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                    For Each ctl1 In ctl.Controls
                        If ctl1.tag <> "" Then ctl1.text = Trad(ctl1.tag, ctl1.text, False)
                    Next
                End If
            Next
            LaActual.DiarisOmplirCombo(Me.comboDiaris)

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads each effect and rejects it if it is not pending or its invoice already posts to a 436
    ''' account. Valid effects are listed in txtEfectes, and any rejection cancels the whole
    ''' process.
    ''' </summary>
    Private Sub zComprovar()
        Dim Efe As clsGwCCEfecte
        Dim mMsg As String = ""
        Dim mOK As Boolean = True
        Dim lEfecte As Long

        Efe = New clsGwCCEfecte

        txtEfectes.Text = ""
        Cursor.Current = Cursors.WaitCursor
        ' One effect object is reused; Carregar reloads it for each id.
        For Each lEfecte In mEfectes
            Efe.Carregar(LaActual, lEfecte)
            ' A non-empty situation means the effect is no longer pending.
            If Efe.CarSituació <> "" Then
                mMsg = "Només es poden traspassar efectes que estan en situació 'PENDENT'{ES}Solo pueden ser traspasados efectos que estén en situación 'PENDIENTE'"
                ' Each rejection overwrites mMsg, so the final message shows the details of the
                ' last rejected effect.
                mMsg = Trad(mMsg, "", False) & fCR(1) & "Efec. : " & Efe.ClsFactura.xSèrie_i_Número & fCR(1) & "Cli. : " & Efe.ClsFactura.FacClient & "  " & Efe.ClsFactura.ClsClient.ComDescripció & fCR(1) & "Sit. : " & Efe.CarSituació
                mOK = False
            Else
                ' An invoice whose client code already begins with 436 was moved before;
                ' btnAcceptar_Click sets FacClient to the 436 account.
                If Microsoft.VisualBasic.Left(Efe.ClsFactura.FacClient, 3) = "436" Then
                    mMsg = "No es pot traspassar un efecte que ja pertany al compte 436{ES}No se puede traspasar un efecto que ya pertenece a la cuenta 436"
                    mMsg = Trad(mMsg, "", False) & fCR(1) & "Efec. : " & Efe.ClsFactura.xSèrie_i_Número & fCR(1) & "Cli. : " & Efe.ClsFactura.FacClient & "  " & Efe.ClsFactura.ClsClient.ComDescripció
                    mOK = False
                Else
                    ' Account, description padded or cut to 40 characters, then the amount
                    ' right-aligned in 12 characters with the euro sign.
                    txtEfectes.Text &= Efe.ClsFactura.FacClient & " " & Microsoft.VisualBasic.Left(Efe.ClsFactura.ClsClient.ComDescripció & Space(40), 40) & Microsoft.VisualBasic.Right(Space(12) & Format(Efe.CarImport, "standard") & " €", 12) & fCR(1)
                End If
            End If
        Next lEfecte
        Cursor.Current = Cursors.Default

        ' Closing here means Accept is never reached when any effect fails the check.
        If Not mOK Then
            mMsg &= fCR(1) & fCR(1) & Trad(3.002, "Procés cancelat", False)
            MsgBox(mMsg, MsgBoxStyle.Exclamation)
            Me.Close()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Dim mCap As clsGwAssentCap
        Dim mDet As clsGwAssentDet
        Dim mEfe As clsGwCCEfecte
        Dim mCom As clsGwCompte
        Dim mNivell As Integer
        Dim mNivells As Integer
        Dim mN As Integer
        Dim mClient436 As String
        Dim mContraCompte As String
        Dim mProcessAbortat As Boolean
        Dim mDEscripcio As String
        Dim mDataAssentament As Date

        Try
            mDataAssentament = dtpCarData.Value
            ' The posting date must fall inside the current fiscal year, or nothing is posted.
            If Not LaActual.ÉsExercici(mDataAssentament) Then
                MsgBox(Trad(8.014, "La data és fora de l'exercici.", False), MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                Dim msg As String
                msg = "Voleu traspassar els seguents efectes al compte de Clients de dubtós cobrament ?{ES}Desea traspasar los siguientes efectos a la cuenta de Clientes de dudoso cobro ?"
                msg = Trad(msg, "", False)
                If MsgBox(msg, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            End If

            'Creem l'assentament
            mCap = New clsGwAssentCap
            mDet = New clsGwAssentDet
            mEfe = New clsGwCCEfecte
            mCom = New clsGwCompte
            mProcessAbortat = False
            mDEscripcio = Trad("Traspàs a dubtós cobram.{ES}Traspaso a dudoso cobro.", "", False)

            mCap = New clsGwAssentCap
            Cursor = Cursors.WaitCursor
            ' Every effect goes into a single journal entry header; mCap is created once before
            ' the loop.
            For iE As Integer = 0 To mEfectes.GetUpperBound(0)
                lblProcésEnCurs.Text = iE & " / " & mEfectes.GetUpperBound(0)
                lblProcésEnCurs.Refresh()
                With mCap
                    ' The header is created only on the first pass, while AscIdCap is still 0, so
                    ' later effects reuse the same entry number.
                    If .AscIdCap = 0 Then
                        Dim mDiariActiu As String
                        ' The journal code is the first two characters of the combo text, trimmed.
                        mDiariActiu = Trim(Microsoft.VisualBasic.Left(comboDiaris.Text, 2))
                        .Buidar()
                        .ClsComptabilitat = LaActual
                        .BuscarNouAscNúmero(mDiariActiu, False, Nothing)
                        .AscData = mDataAssentament
                        .AscDiari = mDiariActiu
                        If .CrearNouAssentCap() Then
                            LaActual.DiariActiuId = mDiariActiu
                            LaActual.DiariActiuDescripció = comboDiaris.Text
                        Else
                            mProcessAbortat = True
                            Exit For
                        End If
                    End If
                End With

                mEfe = New clsGwCCEfecte
                mEfe.Carregar(LaActual, mEfectes(iE))
                mClient436 = mEfe.ClsFactura.FacClient
                mContraCompte = ""

                ' Nivells holds the account code lengths for each level; the loop walks them all,
                ' starting at index 0.
                mNivells = LaActual.Nivells.Count - 1

                For mN = 0 To mNivells
                    mNivell = LaActual.Nivells(mN)
                    ' Only levels longer than 3 characters, and no longer than the client code,
                    ' produce a 436 account; mContraCompte keeps the last, longest one.
                    If mNivell > 2 And mNivell <= Len(mClient436) Then
                        ' Replaces the first three digits with 436 and cuts the result to the
                        ' level length. For client 430000123 and levels 4 and 9, this gives 4360
                        ' and 436000123.
                        mContraCompte = Microsoft.VisualBasic.Left("436" & Mid(mClient436, 4), mNivell)
                        mCom.Carregar(LaActual, mContraCompte, Nothing)
                        If mCom.ComCodi = "" Then
                            mCom.ComCodi = mContraCompte
                            ' Parent accounts get the generic doubtful-collection name. The
                            ' full-length account copies the client's name and tax id.
                            If Len(mContraCompte) < Len(mClient436) Then
                                mCom.ComDescripció = Trad("Clients de dubtós cobrament{ES}Clientes de dudoso cobro", "", False)
                            Else
                                mCom.ComDescripció = mEfe.ClsFactura.ClsClient.ComDescripció
                                mCom.ComNif = mEfe.ClsFactura.ClsClient.ComNif
                            End If
                            If Not mCom.Crear(Nothing) Then
                                mProcessAbortat = True
                                ' This leaves only the level loop; the check just below carries
                                ' the abort out to the effect loop.
                                Exit For
                            End If
                        End If
                    End If
                Next
                If mProcessAbortat Then Exit For


                'Compte 436
                mDet = New clsGwAssentDet
                With mDet
                    .clsAssentCap = mCap
                    .AsdIdCap = mCap.AscIdCap
                    .AsdLínia = iE * 2 + 1
                    ' Although named mClient436, this holds the invoice's original client account,
                    ' which is credited (H) for the effect amount.
                    .AsdCompte = mClient436
                    .AsdCentreCost = ""
                    .AsdDH = "H"
                    .AsdDescripció = mDEscripcio
                    .AsdControl = mEfe.ClsFactura.xSèrie_i_Número
                    .AsdImport = mEfe.CarImport
                    .AsdImportDivisa = mEfe.CarImportDivisa
                    .AsdAuxiliar = 0
                    .AsdTipus = "C"
                    If .CrearNouAssentDet(Nothing) Then
                        ' The line is stored and then added to the account balances; if either
                        ' step fails, the loop stops.
                        If Not .AcumularAssentament(1) Then
                            mProcessAbortat = True
                            Exit For
                        End If
                    Else
                        mProcessAbortat = True
                        Exit For
                    End If
                End With

                'Compte de contrapartida ...
                mDet = New clsGwAssentDet
                With mDet
                    .clsAssentCap = mCap
                    .AsdIdCap = mCap.AscIdCap
                    .AsdIdCap = mCap.AscIdCap
                    .AsdLínia = iE * 2 + 2
                    .AsdCompte = mContraCompte
                    .AsdCentreCost = ""
                    ' The debit (D) goes to the 436 account built above, for the same amount, so
                    ' each effect's pair of lines balances.
                    .AsdDH = "D"
                    .AsdDescripció = mDEscripcio
                    .AsdControl = mEfe.ClsFactura.xSèrie_i_Número
                    .AsdImport = mEfe.CarImport
                    .AsdImportDivisa = mEfe.CarImportDivisa
                    .AsdAuxiliar = 0
                    .AsdTipus = "C"
                    If .CrearNouAssentDet(Nothing) Then
                        If Not .AcumularAssentament(1) Then
                            mProcessAbortat = True
                            Exit For
                        End If
                    Else
                        mProcessAbortat = True
                        Exit For
                    End If
                End With

                ' Repointing the invoice to the 436 account is what makes zComprovar reject this
                ' effect next time. It is saved only after both lines posted.
                mEfe.ClsFactura.FacClient = mContraCompte
                mEfe.ClsFactura.Desar(LaActual)

            Next iE
            Cursor = Cursors.Default

            ' After an abort the form stays open, but Accept can no longer be pressed.
            If mProcessAbortat Then
                MsgBox(Trad(3.002, "Procés cancelat", False), MsgBoxStyle.Exclamation)
                lblProcésEnCurs.Text = "--"
                btnAcceptar.Enabled = False
            Else
                MsgBox(Trad(201, "Procés finalitzat", False))
                Me.Close()
            End If

        Catch ex As Exception
            ' The wait cursor set before the loop is reset here as well, because an exception
            ' skips the normal reset.
            Cursor = Cursors.Default
            MsgBox(Me.Name & ".btnAcceptar_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
