' Handles the posting stage of the customer receipt form: it validates the receipt held in
' mClsCobrament, creates or updates its linked cheque, and writes one accounting entry. The entry
' gets a credit line per receivable, a debit line per payable and a debit cash line, with each
' line created and then accumulated. When the user cancels midway, zDesferAssentament reverses the
' accumulated lines and deletes the header, and item situations are set back to pending. The other
' handlers open the posted entry read-only, save and close, delete the whole receipt after
' resetting its items, or remove single items from either grid and then save and reload.
Partial Public Class frmCCCobrament
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changing the receipt date rebuilds the entry description, so the text shown in the
    ''' description boxes matches the date that will be posted.
    ''' </summary>
    Private Sub dtpCobrCapData_ValueChanged(sender As Object, e As EventArgs) Handles dtpCobrCapData.ValueChanged
        zGenerarDescripcióAssent()
    End Sub


    ''' <summary>
    ''' Runs every validation before anything is written; any failed check shows a message and
    ''' leaves without touching the database. Once the entry header exists, a failed line lets the
    ''' user either cancel everything or skip that line and go on.
    ''' </summary>
    Private Sub btnComptabilitzar_Click(sender As Object, e As EventArgs) Handles btnComptabilitzar.Click

        ' Single message buffer reused by every warning in this method.
        Dim pl1 As String = ""

        ' Stay empty unless the client or cash account demands a cost centre; an empty string is
        ' what gets written on the entry lines in that case.
        Dim pCaixaCentreCost As String = ""
        Dim pClientCentreCost As String = ""

        Dim lCompte As New clsGwCompte
        Dim lCobrament As clsGwCCCobrament
        Dim lIdXec As Long
        Dim lClsAssentCap As clsGwAssentCap
        Dim lEfecte As clsGwCCEfecte
        Dim lAssentamentDet As clsGwAssentDet
        Dim lLínia As Integer
        ' Running total of lines the user chose to skip, so the cash line can be reduced to match.
        ' Receivables add to it and payables subtract from it.
        Dim lOmèsImport As Decimal = 0
        Dim lOmèsImportDivisa As Decimal = 0

        Try
            ' Module-level flag read throughout the rest of this method; it must start False or a
            ' previous cancel would abort this posting.
            mCancelar = False
            '- actualitzem les dades en pantalla en el clsCobrament
            If zDesarCobrament() = False Then
                Exit Sub
            End If
            lCobrament = mClsCobrament
            '- mirem si la data és de l'exercici actiu
            If LaActual.ÉsExercici(lCobrament.CobrCapData) = False Then
                pl1 = "(" & CStr(lCobrament.CobrCapData) & ")" & fCR(1) &
                        Trad(8.014, "La data és fora de l'exercici.", False) & fCR(1) &
                        LaActual.DataInici & " - " & LaActual.DataFi
                MsgBox(pl1, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' pbDataBuida marks that no lock date is set. A receipt dated exactly on the lock date
            ' is rejected too, because the test is less-or-equal.
            If LaActual.DataBloqueig <> pbDataBuida Then
                If lCobrament.CobrCapData <= LaActual.DataBloqueig Then
                    pl1 = Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:", False) & "  " & LaActual.DataBloqueig & fCR(1) &
                            Trad(3.002, "Procés cancelat.", False)
                    MsgBox(pl1, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
            '- hauran de quadrar l'import de la capçalera amb els efectes
            If lCobrament.CobrCapImport <> Math.Round(lCobrament.xEfectesSuma - lCobrament.xEfectesPagarSuma, 2) Then
                pl1 = Trad("La suma d'efectes no quadra amb l'import del cobrament{ES}La suma de efectos no cuadra con el importe del cobro", "", False)
                MsgBox(pl1, MsgBoxStyle.Exclamation) : Exit Sub
            End If
            '- també els d'import en divises han de quadrar amb els efectes.

            If LaActual.OpcióDivisa = True Then
                If lCobrament.CobrCapImportDivisa <> Math.Round(lCobrament.xEfectesSumaDivisa - lCobrament.xEfectesPagarSumaDivisa, 2) Then
                    pl1 = Trad("La suma d'efectes no quadra amb l'import en divisa del cobrament{ES}La suma de efectos no cuadra con el importe en divisa del cobro", "", False)
                    MsgBox(pl1, MsgBoxStyle.Exclamation) : Exit Sub
                End If
                '- i naturalment que tots els efectes siguin de la mateixa divisa
                For Each dgvRow As DataGridViewRow In dgv1.Rows
                    ' Each receivable row in the first grid must carry the receipt's currency; the
                    ' first mismatch stops the posting.
                    If dgvRow.Cells("FacDivisa").Value <> lCobrament.CobrCapDivisa Then
                        pl1 = Trad("Algun de efectes no està en la mateixa divisa que el cobrament{ES}Alguno de los efectos no está en la misma divisa que el cobro", "", False)
                        MsgBox(pl1, MsgBoxStyle.Exclamation) : Exit Sub
                    End If
                Next
                For Each dgvRow2 As DataGridViewRow In dgv2.Rows
                    ' Same check for each payable row in the second grid.
                    If dgvRow2.Cells("VenPagDivisa").Value <> lCobrament.CobrCapDivisa Then
                        pl1 = Trad("Algun de efectes a pagar no està en la mateixa divisa que el cobrament{ES}Alguno de los efectos a pagar no está en la misma divisa que el cobro", "", False)
                        MsgBox(pl1, MsgBoxStyle.Exclamation) : Exit Sub
                    End If
                Next
            End If
            '- si s'ha entrat un xec o pagaré a la capçalera calen les dades referents al xec
            If lCobrament.CobrCapTip = "X" Or lCobrament.CobrCapTip = "P" Then
                If Trim(txtXecNúmero.Text) = "" Or txtXecBanc.Text = "" Then
                    txtXecNúmero.Focus()
                    pl1 = Trad("Entreu les dades del xec o pagaré{ES}Entre los datos del cheque o pagaré", "", False) : MsgBox(pl1, MsgBoxStyle.Exclamation) : Exit Sub
                End If
            End If
            '- client
            lCompte.Carregar(LaActual, lCobrament.CobrCapClient, Nothing)
            If lCompte.ComÉsOperatiu = False Then
                txtCobrCapClient.Focus()
                pl1 = Trad("El compte de client no és operatiu: {ES}La cuenta de cliente no es operativa: ", "", False) & lCobrament.CobrCapClient
                MsgBox(pl1, MsgBoxStyle.Exclamation) : Exit Sub
            End If
            '- si és de centre de cost
            If lCompte.ComCalCentreCost Then
                pClientCentreCost = frmCCXecsIngressosFitxa.zAplicarCentreCost(lCobrament.CobrCapClient, LaActual)
                If pClientCentreCost = "" Then Exit Sub
            End If
            '- caixa - nota : caldrà desar-ho sempre per controlar els descoberts,
            lCompte.Carregar(LaActual, lCobrament.CobrCapCaixa, Nothing)
            If lCompte.ComÉsOperatiu = False Then
                txtCobrCapClient.Focus()
                pl1 = Trad("El compte de caixa no és operatiu: {ES}La cuenta de caja no es operativa: ", "", False) & lCobrament.CobrCapCaixa
                MsgBox(pl1, MsgBoxStyle.Exclamation) : Exit Sub
            End If
            '- si és de centre de cost
            If lCompte.ComCalCentreCost Then
                pCaixaCentreCost = frmCCXecsIngressosFitxa.zAplicarCentreCost(lCobrament.CobrCapCaixa, LaActual)
                If pCaixaCentreCost = "" Then Exit Sub
            End If
            ' From here on the method works on mClsCobrament directly.
            lCobrament = Nothing
            '- efectes a pagar
            For Each dgvRow As DataGridViewRow In dgv2.Rows
                lCompte.Carregar(LaActual, CStr(dgvRow.Cells("VenPagProveidor").Value), Nothing)
                If lCompte.ComÉsOperatiu = False Then
                    pl1 = Trad("El compte de proveïdor no és operatiu: {ES}La cuenta de proveedor no es operativa: ", "", False) & dgvRow.Cells("VenPagProveidor").Value : MsgBox(pl1, MsgBoxStyle.Exclamation) : Exit Sub
                End If
            Next
            '- diari - nota: caldrà desar-la sempre per controlar descoberts
            If EscollirDiariActiu(LaActual) Then
            Else
                Exit Sub
            End If
            ' lIdXec stays 0 unless a new cheque record is created below.
            lIdXec = 0
            If mClsCobrament.CobrCapTip = "X" Or mClsCobrament.CobrCapTip = "P" Then
                Dim lClsXec As New clsGwCCXec
                With lClsXec
                    ' A receipt with no linked cheque (0) gets a new cheque record. lIdXec keeps
                    ' the new id, which is stored on the receipt as soon as it is created.
                    If mClsCobrament.CobrCapXec = 0 Then
                        lIdXec = .CrearNouRegistre(LaActual)
                        ' The Long is used as a Boolean: any non-zero id counts as success. A zero
                        ' id skips the cheque block, and posting carries on with no cheque linked.
                        If lIdXec Then
                            .Carregar(LaActual, lIdXec)
                            .XecBanc = txtXecBanc.Text
                            .XecCaixa = mClsCobrament.CobrCapCaixa
                            .XecClient = mClsCobrament.CobrCapClient
                            .XecDataSituació = dtpCobrCapData.Value
                            ' The value date is only copied when the text box holds a valid date;
                            ' otherwise the cheque keeps whatever Carregar loaded.
                            If IsDate(txtXecDataValor.Text) Then .XecDataValor = txtXecDataValor.Text
                            .XecImport = mClsCobrament.CobrCapImport
                            .XecNúmero = txtXecNúmero.Text
                            .XecObservacions = txtXecObservacions.Text
                            .XecSituació = ""
                            .Desar(LaActual)
                            mClsCobrament.CobrCapXec = lIdXec
                            txtXecId.Text = CStr(lIdXec)
                            mClsCobrament.Desar(LaActual)
                        End If
                    Else
                        ' The existing cheque is loaded by the id shown in txtXecId, not by
                        ' CobrCapXec.
                        .Carregar(LaActual, Val(txtXecId.Text))
                        ' A non-zero XecId means the load found a record; otherwise the cheque
                        ' part is skipped silently.
                        If .XecId Then
                            ' Any difference in client, cash account or amount between the stored
                            ' cheque and the receipt triggers the prompt.
                            If .XecClient <> mClsCobrament.CobrCapClient Or .XecCaixa <> mClsCobrament.CobrCapCaixa Or .XecImport <> mClsCobrament.CobrCapImport Then
                                pl1 = "ATENCIÓN. La información referente a este cheque ha variado." & fCR(1) &
                                        "Desea actualizar el cheque con la información actual?" & fCR(1) &
                                        "Cliente: #Cl1# -> #Cl2#" & fCR(1) &
                                        "Caja: #Ca1# -> #Ca2#" & fCR(1) &
                                        "Importe: #Im1# -> #Im2#{ES}" &
                                        "ATENCIÓ. La informació referent a aquest xec ha canviat." & fCR(1) &
                                        "Voleu actualitzar el xec amb la informació actual?" & fCR(1) &
                                        "Client: #Cl1#  ->  #Cl2#" & fCR(1) &
                                        "Caixa: #Ca1#  ->  #Ca2#" & fCR(1) &
                                        "Import: #Im1#  ->  #Im2#"
                                ' The two-language text is passed to Trad first, and the
                                ' placeholders are filled afterwards. Old values are padded or cut
                                ' to 9 characters so the arrows line up; for example, "4300001"
                                ' becomes "4300001  ".
                                pl1 = Trad(pl1, "", False)
                                pl1 = Replace(pl1, "#Cl1#", Strings.Left(.XecClient & Space(9), 9))
                                pl1 = Replace(pl1, "#Cl2#", mClsCobrament.CobrCapClient & "")
                                pl1 = Replace(pl1, "#Ca1#", Strings.Left(.XecCaixa & Space(9), 9))
                                pl1 = Replace(pl1, "#Ca2#", mClsCobrament.CobrCapCaixa & "")
                                pl1 = Replace(pl1, "#Im1#", .XecImport & "")
                                pl1 = Replace(pl1, "#Im2#", mClsCobrament.CobrCapImport & "")
                                ' Only Yes rewrites the cheque; No keeps the stored cheque as it
                                ' is and the posting still goes ahead.
                                If MsgBox(pl1, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    .XecClient = mClsCobrament.CobrCapClient
                                    .XecCaixa = mClsCobrament.CobrCapCaixa
                                    .XecImport = mClsCobrament.CobrCapImport
                                    .XecDataSituació = dtpCobrCapData.Value
                                    If IsDate(txtXecDataValor.Text) Then .XecDataValor = txtXecDataValor.Text
                                    .XecNúmero = Trim(txtXecNúmero.Text)
                                    .XecObservacions = Trim(txtXecObservacions.Text)
                                    .Desar(LaActual)
                                End If
                            End If
                        End If
                    End If
                End With
            End If

            '- creem la capçalera de l'assentament
            lClsAssentCap = New clsGwAssentCap
            With lClsAssentCap
                ' Buidar clears any previous values before the header fields and number are set.
                .Buidar()
                .ClsComptabilitat = LaActual
                '- buscar el número de l'assentament, l'ordinal segons la data
                .BuscarNouAscNúmero(LaActual.DiariActiuId, False, Nothing)
                .AscData = mClsCobrament.CobrCapData
                .AscDiari = LaActual.DiariActiuId
                ' If the header cannot be created, nothing has been written to the entry yet, so
                ' leaving here needs no undo.
                If .CrearNouAssentCap = False Then
                    MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation) : Exit Sub
                End If
            End With
            ' The wait cursor is set back to default on the success, cancel and exception paths
            ' below.
            Me.Cursor = Cursors.WaitCursor
            '- un cop desada la capçalera en farem els apunts
            mClsCobrament.CarregarEfectesColecció()
            lEfecte = New clsGwCCEfecte
            lAssentamentDet = New clsGwAssentDet
            ' Line counter shared by receivable, payable and cash lines; zDesferAssentament uses
            ' it as the highest line number to reverse.
            lLínia = 0
            ' One credit line ("H") on the client account for each receivable, carrying both the
            ' local and the currency amount.
            For Each lEfecte In mClsCobrament.ColEfectes
                With lAssentamentDet
                    '- efectes ( costat haber )
                    lLínia += 1
                    .Buidar()
                    .AsdIdCap = lClsAssentCap.AscIdCap
                    .AsdLínia = lLínia
                    .AsdCompte = mClsCobrament.CobrCapClient
                    .AsdCentreCost = pClientCentreCost
                    .AsdDH = "H"
                    .AsdDescripció = txtAsdDescripcióClient.Text
                    ' Control text is series and number, for example "A" and "125" give "A/125",
                    ' cut to 60 characters.
                    .AsdControl = Strings.Left(LTrim(Trim(lEfecte.ClsFactura.FacSerie) & "/" & Trim(lEfecte.ClsFactura.FacNúmero)), 60)
                    .AsdImport = lEfecte.CarImport ' import en divisa local
                    .AsdIdDivisa = lEfecte.ClsFactura.FacDivisa
                    .AsdImportDivisa = lEfecte.CarImportDivisa
                    .AsdTipus = "C"
                    .clsAssentCap = lClsAssentCap
                End With
                ' A failed line creation asks whether to cancel. Yes stops the loop; No skips the
                ' line and adds its amounts to the omitted totals.
                If lAssentamentDet.CrearNouAssentDet(Nothing) = False Then
                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        mCancelar = True : Exit For
                    Else
                        lOmèsImport += lEfecte.CarImport
                        lOmèsImportDivisa += lEfecte.CarImportDivisa
                    End If
                Else
                    ' A created line is then accumulated into the account balances. Only when both
                    ' steps succeed is the item marked collected ("C") with the receipt date.
                    If lAssentamentDet.AcumularAssentament(1) = False Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            mCancelar = True : Exit For
                        End If
                    Else
                        '- canviem la situació de l'efecte a cobrat.
                        lEfecte.CarSituació = "C"
                        lEfecte.CarDataSituació = mClsCobrament.CobrCapData
                        lEfecte.Desar(LaActual)
                    End If
                End If
            Next
            '- si estem cobrant uns pagaré i/o làsciutilises quelcom, també s'han
            '- de treure els propis pagaments corresponents
            If mCancelar = False Then
                mClsCobrament.CarregarEfectesPagarColecció()
                ' Count is used as a Boolean, so an empty payables collection skips the loop.
                If mClsCobrament.ColEfectesPagar.Count Then
                    '- efectes ( a pagar )
                    Dim lEfectePag As New clsGwVencimPaga
                    For Each lEfectePag In mClsCobrament.ColEfectesPagar
                        With lAssentamentDet
                            lLínia += 1
                            .Buidar()
                            .AsdIdCap = lClsAssentCap.AscIdCap
                            .AsdLínia = lLínia
                            .AsdCompte = lEfectePag.VenPagProveidor
                            .AsdCentreCost = pClientCentreCost
                            ' Payables are debits on the provider account. A skipped payable is
                            ' subtracted from the omitted total, because payables reduce the
                            ' header amount; for example, skipping a 250.00 payable makes the
                            ' omitted total -250.00.
                            .AsdDH = "D"
                            .AsdDescripció = txtAsdDescripcióClient.Text
                            .AsdControl = Strings.Left(Trim(lEfectePag.VenPagControl), 60)
                            .AsdImport = lEfectePag.VenPagImport
                            .AsdIdDivisa = lEfectePag.VenPagDivisa
                            .AsdImportDivisa = lEfectePag.VenPagImportDivisa
                            .AsdTipus = "C"
                            .clsAssentCap = lClsAssentCap
                        End With
                        If lAssentamentDet.CrearNouAssentDet(Nothing) = False Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                mCancelar = True : Exit For
                            Else
                                lOmèsImport -= lEfectePag.VenPagImport
                                lOmèsImportDivisa -= lEfectePag.VenPagImportDivisa
                            End If
                        Else
                            If lAssentamentDet.AcumularAssentament(1) = False Then
                                If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    mCancelar = True : Exit For
                                End If
                            Else
                                ' A payable whose line was created and accumulated is marked "PG"
                                ' with the receipt date.
                                lEfectePag.VenPagSituació = "PG"
                                lEfectePag.VenPagDataSituació = mClsCobrament.CobrCapData
                                lEfectePag.Desar(LaActual)
                            End If
                        End If
                    Next
                End If
            End If
            '- caixa
            If mCancelar = False Then
                '- import de la capçalera del cobrament
                With lAssentamentDet
                    .Buidar()
                    lLínia += 1
                    .AsdIdCap = lClsAssentCap.AscIdCap
                    .AsdLínia = lLínia
                    .AsdCompte = mClsCobrament.CobrCapCaixa
                    .AsdCentreCost = pCaixaCentreCost
                    ' For cheques and promissory notes, the cash line's control shows number and
                    ' bank, for example "123 / Bank".
                    If mClsCobrament.CobrCapTip = "X" Or mClsCobrament.CobrCapTip = "P" Then
                        .AsdControl = Strings.Left(Trim(txtXecNúmero.Text) & " / " & Trim(txtXecBanc.Text), 60)
                    Else
                        .AsdControl = ""
                    End If
                    .AsdDH = "D"
                    .AsdDescripció = txtAsdDescripcióCaixa.Text
                    ' The cash line carries the header amount, which is the net of items minus
                    ' payables, adjusted by any lines that were skipped.
                    .AsdImport = mClsCobrament.CobrCapImport - lOmèsImport
                    .AsdIdDivisa = mClsCobrament.CobrCapDivisa
                    ' The currency amount is adjusted the same way, using the omitted currency
                    ' total.
                    .AsdImportDivisa = mClsCobrament.CobrCapImportDivisa - lOmèsImportDivisa
                    ' The cash line gets an empty type, while the receivable and payable lines are
                    ' typed "C".
                    .AsdTipus = ""
                    .clsAssentCap = lClsAssentCap
                End With
                If lAssentamentDet.CrearNouAssentDet(Nothing) = False Then
                    ' Answering No here leaves mCancelar False, so the entry is finished without
                    ' its cash line.
                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                Else
                    If lAssentamentDet.AcumularAssentament(1) = False Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                    End If
                End If
            End If
            '- si som aquí encara és que no hem cancel.lat..
            If mCancelar = False Then
                ' The entry id is stored on the receipt before saving; btnConsultarAssentament
                ' uses it later.
                mClsCobrament.CobrCapAscIdCap = lClsAssentCap.AscIdCap
                '- informem l'id del xec si cal
                If mClsCobrament.CobrCapTip = "X" Or mClsCobrament.CobrCapTip = "P" Then
                    ' Only a cheque created in this run sets the id here; it was already stored
                    ' when the cheque was created.
                    If lIdXec <> 0 Then mClsCobrament.CobrCapXec = lIdXec
                End If
                mClsCobrament.Desar(LaActual)
                '- deixem el tipus de la darrera comptabilització
                SaveSetting(Application.ProductName, "settings", "UltimTipusCobrament", mClsCobrament.CobrCapTip)
                Me.Cursor = Cursors.Default
                MsgBox(Trad(201, "Procés finalitzat", False))
            Else
                '- cancel·lat: desfem l'assentament a mig fer i tornem a pendents els efectes que ja hi constaven
                zDesferAssentament(lClsAssentCap, lLínia)
                For Each lEfecte In mClsCobrament.ColEfectes
                    ' Only receivables this run marked "C" are set back to pending ("").
                    If lEfecte.CarSituació = "C" Then lEfecte.CarSituació = "" : lEfecte.Desar(LaActual)
                Next
                For Each lPag As clsGwVencimPaga In mClsCobrament.ColEfectesPagar
                    ' Likewise, only payables marked "PG" are set back to pending.
                    If lPag.VenPagSituació = "PG" Then lPag.VenPagSituació = "" : lPag.Desar(LaActual)
                Next
                Me.Cursor = Cursors.Default
                MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
            End If
            '- i refresquem
            zCarregarCobrament()
        Catch ex As Exception
            ' Any exception ends here with the cursor reset and the message shown.
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & "btnComptabilitzar_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Undoes an entry that a cancelled posting left half-written: each of its lines 1 to xLínies is
    ''' taken back out of the chart, and then its header is deleted, which takes its lines with it.
    ''' </summary>
    Friend Shared Sub zDesferAssentament(ByVal xCap As clsGwAssentCap, ByVal xLínies As Integer)
        ' Shared so it can be called without a form instance; the header's accounting context is
        ' copied onto the detail object so its lookups and accumulations run against the same
        ' accounting.
        Dim lDet As New clsGwAssentDet
        lDet.clsAssentCap.ClsComptabilitat = xCap.ClsComptabilitat
        For l As Integer = 1 To xLínies
            ' The detail id is looked up by header id and line number. When nothing is found, the
            ' id stays 0 and that line is not reversed, which covers lines whose creation failed.
            lDet.Carregar(lDet.CercarIdDetPerIdCapMésLínia(xCap.AscIdCap, l))
            ' Accumulating with -1 takes the line's amounts back out of the account balances,
            ' mirroring the +1 used when posting.
            If lDet.AsdIdDet <> 0 Then lDet.AcumularAssentament(-1)
        Next
        Dim lConn As New OleDb.OleDbConnection(xCap.ClsComptabilitat.CadenaConnexió)
        lConn.Open()
        ' OleDb binds "?" parameters by position, so the parameter name given below is only a
        ' label.
        Dim lCmd As New OleDb.OleDbCommand("DELETE FROM AssentCap WHERE AscIdCap = ?", lConn)
        lCmd.Parameters.AddWithValue("@AscIdCap", xCap.AscIdCap)
        lCmd.ExecuteNonQuery()
        lConn.Close()
    End Sub

    Private Sub btnConsultarAssentament_Click(sender As Object, e As EventArgs) Handles btnConsultarAssentament.Click
        ' The button does nothing until the receipt has been posted and linked to an entry.
        If mClsCobrament.CobrCapAscIdCap >= 1 Then
            Dim lfrmAssentamentFitxa As New frmAssentamentFitxa
            With lfrmAssentamentFitxa
                ' Opens the entry by header rather than by detail, in read-only mode, as a modal
                ' dialog.
                .mAsdIdDet = 0
                .mAscIdCap = mClsCobrament.CobrCapAscIdCap
                .mModeConsulta = True
                .mClsComptabilitat = LaActual
                .ShowDialog()
            End With
        End If
    End Sub

    Private Sub btnDesar_i_Sortir_Click(sender As Object, e As EventArgs) Handles btnDesar_i_Sortir.Click
        ' The form stays open when saving fails, so the user can correct the data.
        If zDesarCobrament() Then Me.Close()
    End Sub
    Private Sub btnEliminarCobrament_Click(sender As Object, e As EventArgs) Handles btnEliminarCobrament.Click
        ' The plain confirmation is used when the receipt is not posted; a posted receipt gets a
        ' warning first, and then the same question.
        Dim pl1 As String = Trad("Segur que voleu eliminar TOT aquest cobrament ?{ES}Seguro que desea eliminar TODO este cobro ?", "", False)
        If mClsCobrament.CobrCapAscIdCap <> 0 Then
            pl1 = Trad("ATENCIÓ, Aquest cobrament consta com a comptabilitzat." & fCR(1) &
                       "Si l'elimineu, es restituirà la situació dels seus efectes com a pendents, " &
                       "però caldrà que modifiqueu o afegiu manualment els assentaments pertiments a la comptabilitat{ES}" &
                       "ATENCIÓN, Este cobro consta como contabilizado." & fCR(1) &
                       "Si lo elimina, se restituirá la situación de sus efectos como pendientes, " &
                       "pero habrá que modificar o añadir manualmente los asientos pertimentes a la contabilidad", "", False) & fCR(2)
            pl1 = pl1 & Trad("Segur que voleu eliminar TOT aquest cobrament ?{ES}Seguro que desea eliminar TODO este cobro ?", "", False)
        End If
        ' DefaultButton2 makes No the default, so pressing Enter does not delete.
        If MsgBox(pl1, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ' canviar la situació dels efectes a ""
            ' dels pagarés i lasciutilis.
            Dim lEfecte As New clsGwCCEfecte
            Dim lEfectePag As New clsGwVencimPaga
            ' Every receivable and payable with a non-empty situation is reset to pending before
            ' the receipt itself is deleted; the entry is left untouched.
            For Each lEfecte In mClsCobrament.ColEfectes
                If lEfecte.CarSituació <> "" Then
                    lEfecte.CarSituació = ""
                    lEfecte.Desar(LaActual)
                End If
            Next
            For Each lEfectePag In mClsCobrament.ColEfectesPagar
                If lEfectePag.VenPagSituació <> "" Then
                    lEfectePag.VenPagSituació = ""
                    lEfectePag.Desar(LaActual)
                End If
            Next
            ' The form closes only when Eliminar succeeds; CobrCapId is set to -1 first.
            If mClsCobrament.Eliminar(LaActual) Then
                mClsCobrament.CobrCapId = -1
                Me.Close()
            End If
        End If

    End Sub

    Private Sub btnEliminarEfecte_Click(sender As Object, e As EventArgs) Handles btnEliminarEfecte.Click
        Dim plId As Long = 0
        Try
            If IsNothing(dgv1.CurrentRow) = False Then
                ' The item id comes from the current row's CarId cell; with no current row nothing
                ' happens.
                plId = dgv1.CurrentRow.Cells("CarId").Value
                mClsCobrament.EliminarEfecte(LaActual, plId)
                ' Saving and then reloading refreshes the grid and totals after removing the item.
                zDesarCobrament()
                zCarregarCobrament()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & "btnEliminarEfecte_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnEliminarEfectePagar_Click(sender As Object, e As EventArgs) Handles btnEliminarEfectePagar.Click
        Dim plId As Long = 0
        Try
            If IsNothing(dgv2.CurrentRow) = False Then
                ' Same flow for the payables grid, using the VenPagId cell.
                plId = dgv2.CurrentRow.Cells("VenPagId").Value
                mClsCobrament.EliminarEfectePagar(LaActual, plId)
                zDesarCobrament()
                zCarregarCobrament()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & "btnEliminarEfectePagar_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
