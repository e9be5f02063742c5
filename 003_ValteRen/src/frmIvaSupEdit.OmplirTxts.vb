' Fills the fields of a VAT register editing form and keeps its derived indicators current. When
' mAlta is set it proposes values for a new record from the current journal header and line and
' from the lines entered before it in the same entry; otherwise it loads the stored record
' identified by mIvSId into the same fields. The verification helpers recompute a value from other
' fields (actual percentage, supported percentage, ticket count, operation key text) and show a
' label only when it differs from the typed value, so they must run after those fields are filled.
' State is shared through form-level members such as LaActual, mClsIvaSup, mClsAssentCap,
' mClsAssentDet and mClsSiiTaulesDet.
Partial Public Class frmIvaSupEdit
    Inherits System.Windows.Forms.Form

    Private Sub zOmplirTxts()

        Dim DAd As OleDb.OleDbDataAdapter
        Dim tAssentDet As DataTable
        Dim mConn As OleDb.OleDbConnection = Nothing
        Dim strCmd As String
        Dim mFins632 As Boolean
        Dim mFinsPrS As Boolean
        Dim mImporIvaBase As Double
        Dim mClsCompte As clsGwCompte
        Dim nNif As String

        Try

            If mAlta Then

                tAssentDet = New DataTable
                ' Only lines of the same header that come before the current line are read, newest
                ' first, so the loop below meets the nearest preceding lines before older ones.
                strCmd = "SELECT * from AssentDet " _
                & "WHERE AsdIdCap = " & mClsAssentCap.AscIdCap _
                & " AND AsdLínia < " & mClsAssentDet.AsdLínia _
                & " ORDER BY AsdLínia  DESC"
                ' mFins632 stops the base from accumulating once an R or S exceptional account is
                ' met, and mFinsPrS stops the search after the first PRS credit line; neither flag
                ' is ever reset inside the loop.
                mFins632 = False
                mFinsPrS = False
                mImporIvaBase = 0
                mClsCompte = New clsGwCompte
                nNif = ""

                'cal triar el compte de IVA.

                txtAscData.Text = mClsAssentCap.AscData ''Probar d'obtenir la data d'asscap
                txtIvSDataExpedicióFactura.Text = mClsAssentCap.AscData
                txtIvSDataOper.Text = mClsAssentCap.AscData
                txtIvSDataRegistreComptable.Text = mClsAssentCap.AscData
                txtAsdImport.Text = Format(mClsAssentDet.AsdImport, LaActual.NumFormat)
                ' Text from the journal line is cut to each box's MaxLength so that assigning it
                ' never exceeds the field limit.
                txtIvSDocument.Text = Strings.Left(mClsAssentDet.AsdControl, txtIvSDocument.MaxLength)
                txtIvSNom.Text = Strings.Left(mClsAssentDet.AsdDescripció, txtIvSNom.MaxLength)
                txtIvSResum.Text = "1"

                txtIvSRectDataExpedFactura.Text = ""

                ' An empty company country falls back to "ES".
                If LaActual.Pais <> "" Then

                    txtIvSPaís.Text = LaActual.Pais

                Else

                    txtIvSPaís.Text = "ES"

                End If

                If LaActual.OpcióSII Then

                    txtIvSTipusFactura.Text = "F1"
                    txtIvSClauRègimEspecial.Text = "01"
                    txtIvSTipusIdentificació.Text = ""
                    ' With the SII option the supported quota starts equal to the line amount, and
                    ' the invoice type and special regime key get starting codes.
                    txtIvSQuotaSuportada.Text = Format(mClsAssentDet.AsdImport, "0.00")
                    txtIvSPercentSuportat.Text = 0
                    optRectTipusS.Checked = True

                Else
                    txtIvSQuotaSuportada.Text = 0
                    txtIvSPercentSuportat.Text = 0
                End If

                txtIvSRectBaseRectificada.Text = 0
                txtIvSRectQuotaRectificada.Text = 0
                txtIvSRectQuotaRecarRectificada.Text = 0


                ' The connection is opened only in this branch, and the Finally block disposes it
                ' even if the query fails.
                mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
                mConn.Open()

                DAd = New OleDb.OleDbDataAdapter(strCmd, mConn)
                DAd.Fill(tAssentDet)
                For Each rResultat As DataRow In tAssentDet.Rows
                    ' VB's Or and And evaluate both operands, so ÉsExcepcional is called for both
                    ' the "R" and "S" checks on every row.
                    If (LaActual.ÉsExcepcional(rResultat.Item("AsdCompte"), "R")) _
                        Or LaActual.ÉsExcepcional(rResultat.Item("AsdCompte"), "S") Then mFins632 = True

                    If Not mFins632 Then
                        ' Debit lines whose account starts with 6, 3 or 2 add to the base and
                        ' credit lines starting with 7 subtract from it; for example, a 600 debit
                        ' of 100 followed by a 700 credit of 20 gives a base of 80.
                        If InStr("632", Strings.Left(rResultat.Item("AsdCompte"), 1)) > 0 _
                            And rResultat.Item("AsdDH") = "D" Then

                            mImporIvaBase = mImporIvaBase + NullToZero(rResultat.Item("AsdImport"))

                        End If

                        If Strings.Left(rResultat.Item("AsdCompte"), 1) = "7" _
                        And rResultat.Item("AsdDH") = "H" Then

                            mImporIvaBase = mImporIvaBase - NullToZero(rResultat.Item("AsdImport"))

                        End If


                    End If

                    If Not (mFinsPrS) Then

                        ' The first credit line on a PRS exceptional account supplies the
                        ' counterpart: its name and tax id come from the account record.
                        If LaActual.ÉsExcepcional(rResultat.Item("AsdCompte"), "PRS") _
                            And rResultat.Item("AsdDH") = "H" Then
                            'És una línia sense Iva

                            ' mìró quina entrada és de lo sense Iva. buscar si te Nif:
                            mClsCompte.Carregar(LaActual, rResultat.Item("AsdCompte"), Nothing)

                            txtIvSNom.Text = mClsCompte.ComDescripció

                            txtIvSNif.Text = mClsCompte.ComNif

                            If txtIvSNif.Text <> "" Then
                                'Verificar el Nif:
                                If VerificarDadesFiscals(LaActual, txtIvSNif.Text, txtIvSNom.Text) Then
                                    zOmplirDadesFiscalsDelNif()
                                    mFinsPrS = True
                                    txtIvSNom.ReadOnly = True

                                Else
                                    txtIvSNom.ReadOnly = False

                                End If
                            End If

                            ' Set even when the account has no tax id, so later rows are never
                            ' examined as counterparts.
                            mFinsPrS = True

                        End If
                    End If

                Next

                ' The notice appears only while pbEntradaPreviaClientIvaAvisat is False, and
                ' setting that flag after showing it keeps it from repeating.
                If Not mFinsPrS And Not pbEntradaPreviaClientIvaAvisat Then
                    Dim mMsg As String

                    mMsg = Trad(1620.001, "No s'ha pogut determinar el compte de # associat a aquest Iva.", False) _
                    & fCR(1) & Trad(1620.002, "Si entressiu abans la línia d'assentament de # que la línia d'Iva,", False) _
                    & " " & Trad(1620.003, "seria més fàcil complimentar les dades del registre d'Iva (Nif, Nom)", False)

                    ' Each "#" in the three translated sentences is replaced with the upper-cased
                    ' translation of "Proveïdor".
                    mMsg = Replace(mMsg, "#", UCase(Trad(43, "Proveïdor", False)))

                    MsgBox(mMsg, MsgBoxStyle.Information)

                    pbEntradaPreviaClientIvaAvisat = True

                End If


                ' BuscarNouIvSNúmero is called only after clsComptabilitat is assigned, and the
                ' number it produces is then shown.
                mClsIvaSup.clsComptabilitat = LaActual
                mClsIvaSup.BuscarNouIvSNúmero()

                txtIvSNúmero.Text = mClsIvaSup.IvSNúmero
                txtIvSId.Text = ""
                txtIvSBase.Text = Format(mImporIvaBase, "0.00")
                ' The proposed rate is rounded to the nearest half point by doubling, rounding and
                ' halving: an amount of 10.4 on a base of 100 gives 20.8, then 21, then 10.50.
                txtIvSPercent.Text = Format(Math.Round(Divideix(mClsAssentDet.AsdImport, mImporIvaBase) * 100 * 2, 0) / 2, "0.00")
                txtIvSPercentSuportat.Text = txtIvSPercent.Text
                ' At this point txtAsdImport still holds the amount in LaActual.NumFormat; it is
                ' reformatted with "0.00" only further down.
                zVerificarPercent()

                txtAscData.Text = mClsAssentCap.AscData
                txtIvSTiquetsA.Text = ""
                txtIvSTiquetsZ.Text = ""
                txtIvSTiquetsN.Text = 0
                ' Both ticket bounds are cleared and the count set to 0, so the check finds a
                ' computed count of 0 and keeps its label hidden.
                zVerificarTiquetsN()

                'übos d'assentaments
                txtAscDiari.Text = mClsAssentCap.AscDiari
                txtAscNúmero.Text = mClsAssentCap.AscNúmero
                txtAscDataBis.Text = txtAscData.Text
                txtAsdCompte.Text = mClsAssentDet.AsdCompte
                txtAsdDescripció.Text = mClsAssentDet.AsdDescripció
                txtAsdControl.Text = mClsAssentDet.AsdControl
                txtAsdImport.Text = Format(mClsAssentDet.AsdImport, "0.00")
                txtAsdImportBis.Text = txtAsdImport.Text
                txtAsdIdDet.Text = mClsAssentDet.AsdIdDet

            Else

                ' Edit branch: the stored record is loaded and copied into the fields, with each
                ' date equal to pbDataBuida shown as an empty box.
                mClsIvaSup.Carregar(LaActual, mIvSId, Nothing)

                With mClsIvaSup

                    txtIvSNúmero.Text = .IvSNúmero
                    chkIvSBloquejat.Checked = .IvSBloquejat
                    txtIvSId.Text = .IvSId

                    txtAscData.Text = IIf(.IvSAsdIdDet = 0, "", .clsAssentDet.clsAssentCap.AscData)
                    txtIvSDataExpedicióFactura.Text = IIf(.IvSDataExpedicióFactura = pbDataBuida, "", .IvSDataExpedicióFactura)
                    txtIvSDataRegistreComptable.Text = IIf(.IvSDataRegistreComptable = pbDataBuida, "", .IvSDataRegistreComptable)
                    txtIvSDataOper.Text = IIf(.IvSDataOper = pbDataBuida, "", .IvSDataOper)

                    txtIvSResum.Text = .IvSResum
                    txtIvSSiiTramesa.Text = .IvSSiiTramesa
                    txtIvSTipusFactura.Text = .IvSTipusFactura
                    ' Each code field is followed by its description from the SII tables: L2_RECI
                    ' for invoice type, L4 for identification type and L3.2 for special regime.
                    lblTipusFactura.Text = mClsSiiTaulesDet.xDescripció("L2_RECI", txtIvSTipusFactura.Text, "")
                    ' Runs after txtIvSTipusFactura is set, so it sees the stored invoice type.
                    zCampsRectificativa()

                    txtIvSNif.Text = .IvSNif
                    txtIvSNom.Text = .IvSNom
                    txtIvSTipusIdentificació.Text = .IvSTipusIdentificació
                    lblTipusIdentificador.Text = mClsSiiTaulesDet.xDescripció("L4", txtIvSTipusIdentificació.Text, "")

                    txtIvSPaís.Text = .IvSPaís
                    lblPaís.Text = mClsPaís.xDescripció(.IvSPaís, "")

                    txtIvSDocument.Text = .IvSDocument

                    txtIvSBase.Text = Format(.IvSBase, "0.00")
                    txtIvSPercent.Text = Format(.IvSPercent, "0.00")
                    txtAsdImport.Text = Format(.clsAssentDet.AsdImport, "0.00")
                    txtIvSQuotaSuportada.Text = Format(.IvSQuotaSuportada, "0.00")
                    txtIvSPercentSuportat.Text = Format(.IvSPercentSuportat, "0.00")

                    chkIvSBensInver.Checked = .IvSBensInver
                    chkIvsInversióSubjectePassiu.Checked = .IvSInversióSubjectePassiu

                    txtIvSClauRègimEspecial.Text = .IvSClauRègimEspecial
                    lblClauRègimEspecial.Text = mClsSiiTaulesDet.xDescripció("L3.2", txtIvSClauRègimEspecial.Text, "")
                    txtIvSClaveOper.Text = .IvSClaveOper
                    ' The checks run only after base, rate, amount and supported quota are loaded,
                    ' because each reads those boxes.
                    zVerificarClave()
                    zVerificarPercent()
                    zVerificarPercentSuportat()


                    txtIvSTiquetsA.Text = .IvSTiquetsA
                    txtIvSTiquetsZ.Text = .IvSTiquetsZ
                    txtIvSTiquetsN.Text = .IvSTiquetsN
                    zVerificarTiquetsN()

                    txtIvSPagaData.Text = IIf(.IvSPagaData = pbDataBuida, "", .IvSPagaData)
                    txtIvSPagaMitjàCodi.Text = .IvSPagaMitjàCodi
                    txtIvSPagaMitjàDesc.Text = .IvSPagaMitjàDesc

                    txtIvSRectDataExpedFactura.Text = IIf(.IvSRectDataExpedFactura = pbDataBuida, "", .IvSRectDataExpedFactura)
                    txtIvSRectNumSerieFactura.Text = .IvSRectNumSerieFactura
                    txtIvSRectBaseRectificada.Text = Format(.IvSRectBaseRectificada, "0.00")
                    txtIvSRectQuotaRectificada.Text = Format(.IvSRectQuotaRectificada, "0.00")
                    txtIvSRectQuotaRecarRectificada.Text = Format(.IvSRectQuotaRecarRectificada, "0.00")
                    txtIvSRectTipus.Text = .IvSRectTipus
                    ' Only "S" and "I" select a radio button; any other stored value leaves both
                    ' as they were.
                    If .IvSRectTipus = "S" Then optRectTipusS.Checked = True
                    If .IvSRectTipus = "I" Then optRectTipusI.Checked = True

                    'übos d'assentaments
                    txtAscDiari.Text = .clsAssentDet.clsAssentCap.AscDiari
                    txtAscNúmero.Text = .clsAssentDet.clsAssentCap.AscNúmero
                    txtAscDataBis.Text = txtAscData.Text
                    txtAsdCompte.Text = .clsAssentDet.AsdCompte
                    txtAsdDescripció.Text = .clsAssentDet.AsdDescripció
                    txtAsdControl.Text = .clsAssentDet.AsdControl
                    txtAsdImportBis.Text = txtAsdImport.Text
                    txtAsdIdDet.Text = .IvSAsdIdDet

                    'NO BORRAR ESTOS DATOS POR SI SE USAN EN EL FUTURO
                    txtIvSDescripcióOperació.Text = .IvSDescripcióOperació


                    ' If a lock date is set and is on or after the entry date, the form is
                    ' switched to locked mode.
                    If LaActual.DataBloqueig <> pbDataBuida _
                        And LaActual.DataBloqueig >= .clsAssentDet.clsAssentCap.AscData Then
                        zBloquejarDesbloquejar(True)
                    End If

                End With
            End If

        Catch ex As Exception
            ' Errors are reported with the form name and method name rather than rethrown, so the
            ' form stays open with whatever fields were filled.
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the fiscal data held in pbTriatDadesFiscals into the form; zOmplirTxts calls it right
    ''' after VerificarDadesFiscals succeeds.
    ''' </summary>
    Private Sub zOmplirDadesFiscalsDelNif()
        'Omple Dades Fiscals

        Try
            With pbTriatDadesFiscals

                txtIvSNif.Text = .DadFisNif
                txtIvSNom.Text = .DadFisNom
                ' A blank country keeps the one already shown; otherwise the label is translated
                ' using the Catalan and Spanish country names joined by "{ES}", with the Catalan
                ' name as the fallback.
                If .DadFisPaís <> "" Then
                    txtIvSPaís.Text = .DadFisPaís
                    Dim clsPaísNif As New clsPaís
                    clsPaísNif.Carregar(.DadFisPaís)
                    lblPaís.Text = Trad(clsPaísNif.PaiNomCA & "{ES}" & clsPaísNif.PaiNomES, clsPaísNif.PaiNomCA, False)
                End If

                ' SII fields are overwritten only by non-empty values, and the reverse-charge box
                ' is only ever checked here, never cleared.
                If LaActual.OpcióSII Then
                    If .DadFisTipusId <> "" Then
                        txtIvSTipusIdentificació.Text = .DadFisTipusId
                        lblTipusIdentificador.Text = mClsSiiTaulesDet.xDescripció("L4", txtIvSTipusIdentificació.Text, "")
                    End If

                    If .DAN_IvSClauRègimEspecial <> "" Then
                        txtIvSClauRègimEspecial.Text = .DAN_IvSClauRègimEspecial

                        lblClauRègimEspecial.Text = mClsSiiTaulesDet.xDescripció("L3.2", txtIvSClauRègimEspecial.Text, "")

                    End If

                    If .DAN_IvSTipusFactura <> "" Then
                        txtIvSTipusFactura.Text = .DAN_IvSTipusFactura
                        lblTipusFactura.Text = mClsSiiTaulesDet.xDescripció("L2_RECI", txtIvSTipusFactura.Text, "")
                    End If

                    If .DAN_IvSDescripcióOperació <> "" Then
                        txtIvSDescripcióOperació.Text = .DAN_IvSDescripcióOperació
                    End If

                    If .DAN_IvSInversióSubjectePassiu Then
                        chkIvsInversióSubjectePassiu.Checked = True
                    End If
                End If

            End With
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub zVerificarClave()

        Dim drClaveOper As DataRow

        Try
            ' Rows.Find searches by the table's primary key, so the code text must match a key
            ' value exactly.
            drClaveOper = GwMissatges.TaulaClavesIVA.Rows.Find(txtIvSClaveOper.Text)
            If IsNothing(drClaveOper) Then
                ' A blank code clears the description, an unknown code shows question marks in
                ' red, and a known one shows ClaveNom without its first two characters.
                If Trim(txtIvSClaveOper.Text) = "" Then
                    lblClave.Text = ""
                Else
                    lblClave.Text = "??????"
                    lblClave.ForeColor = Color.Red

                End If
            Else
                lblClave.Text = Mid(drClaveOper("ClaveNom"), 3)
                lblClave.ForeColor = Color.DimGray

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Private Sub zVerificarPercent()

        Try

            ' The actual rate is the line amount over the base times 100, rounded to two decimals;
            ' the label is shown only when it differs from the entered rate.
            lblPercentReal.Text = Format(Math.Round(Divideix(txtAsdImport.Text, txtIvSBase.Text) * 100, 2), "0.00")
            lblPercentReal.Visible = Not (Val(lblPercentReal.Text) = Val(txtIvSPercent.Text))

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub zVerificarPercentSuportat()

        Try
            ' Runs only with the SII option, and compares the two formatted strings exactly, so
            ' both must use the same "0.00" format.
            If LaActual.OpcióSII Then

                lblPercentSuportatReal.Text = Format(Math.Round(Divideix(txtIvSQuotaSuportada.Text, txtIvSBase.Text) * 100, 2), "0.00")
                lblPercentSuportatReal.Visible = Not (lblPercentSuportatReal.Text = txtIvSPercentSuportat.Text)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zVerificarTiquetsN()

        Dim mA As Long
        Dim mZ As Long
        Dim mN As Long

        Try

            ' Int(Val(...)) turns each bound into a whole number, and a blank or zero bound gives
            ' a count of 0.
            mA = Int(Val(txtIvSTiquetsA.Text))
            mZ = Int(Val(txtIvSTiquetsZ.Text))
            If mA <> 0 And mZ <> 0 Then
                ' The range is inclusive: tickets 101 to 150 give 50.
                mN = mZ - mA + 1
            Else
                mN = 0

            End If

            lblTiquetsN.Text = mN
            ' The computed count is shown only when it differs from the count typed in
            ' txtIvSTiquetsN.
            lblTiquetsN.Visible = (mN <> Val(txtIvSTiquetsN.Text))

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub txtIvSPercentSuportat_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIvSPercentSuportat.LostFocus

        ' The entry is normalised to "0.00" before the check so that the string comparison in
        ' zVerificarPercentSuportat matches the formatted real percentage.
        txtIvSPercentSuportat.Text = Format(Convert.ToDouble(PuntToComa(txtIvSPercentSuportat.Text, True)), "0.00")
        zVerificarPercentSuportat()

    End Sub

    Private Sub txtIvSPercentSuportat_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIvSPercentSuportat.GotFocus

    End Sub

End Class
