' Fills the IVA register edit form, either proposing values for a new entry from the accounting
' entry it belongs to or loading a stored register record. For a new entry, zOmplirTxts reads the
' earlier lines of the same entry, sums some of them into a proposed base and takes the NIF and
' name from the nearest matching account. When the NIF's fiscal data is confirmed,
' zOmplirDadesFiscalsDelNif lays the defaults from pbTriatDadesFiscals over those fields. The
' zVerificar methods rebuild labels from what the text boxes already hold, so they run after the
' boxes are filled. Each method shows any exception in a message box and does not rethrow it, so
' fields filled before the error stay as they are.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Imports ValteRen.modFuncions
Imports ValteRen.modGemWinComú

Partial Public Class frmIvaRepEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses mAlta to choose the branch: a new record takes its values from mClsAssentCap and
    ''' mClsAssentDet, while an existing one is loaded through mIvRId.
    ''' </summary>
    Private Sub zOmplirTxts()
        Try
            If mAlta Then
                Dim r As DataTable = New DataTable
                ' Selects only the lines of the same header that come before the current line,
                ' newest first, so the first account matched in the loops below is the nearest
                ' earlier line.
                Dim Sql As String = "SELECT * from AssentDet WHERE AsdIdCap = " & mClsAssentCap.AscIdCap & " AND AsdLínia < " & mClsAssentDet.AsdLínia & " ORDER BY AsdLínia  DESC"
                Dim bLaEncerÉsExcepcional As Boolean = False
                Dim bLAEncertrobat As Boolean = False
                Dim lImport As Double = 0
                Dim clsCompte As New clsGwCompte
                Dim sCompte As String = ""

                txtAscData.Text = mClsAssentCap.AscData
                txtIvRDataExpedicióFactura.Text = mClsAssentCap.AscData
                txtIvRDataOper.Text = mClsAssentCap.AscData
                txtAsdImport.Text = Format(mClsAssentDet.AsdImport, LaActual.NumFormat)
                txtIvRDocument.Text = Microsoft.VisualBasic.Left(mClsAssentDet.AsdControl, txtIvRDocument.MaxLength)
                txtIvRNom.Text = Microsoft.VisualBasic.Left(mClsAssentDet.AsdDescripció, txtIvRNom.MaxLength)
                txtIvRResum.Text = "1" 'posem normal. 

                'País normal
                If LaActual.Pais <> "" Then
                    txtIvRPaís.Text = LaActual.Pais
                Else
                    txtIvRPaís.Text = "ES"
                End If

                ' With SII enabled, a new record starts as invoice type F1, regime key 01, not
                ' exempt and rectification type S.
                If LaActual.OpcióSII Then
                    txtIvRTipusFactura.Text = "F1"
                    txtIvRClauRègimEspecial.Text = "01"
                    txtIvRTipusIdentificació.Text = ""
                    optNoExempta.Checked = True
                    optRectTipusS.Checked = True
                End If

                txtIvRRectBaseRectificada.Text = 0
                txtIvRRectQuotaRectificada.Text = 0
                txtIvRRectQuotaRecarRectificada.Text = 0

                Dim da As OleDbDataAdapter
                ' The Using block closes the connection once Fill has run, and the DataTable stays
                ' usable afterwards.
                Using cn As OleDbConnection = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                    cn.Open()
                    da = New OleDbDataAdapter(Sql, cn)
                    da.Fill(r)
                End Using
                For Each Rw As DataRow In r.Rows
                    ' Once a line with an account that is exceptional for "R" or "S" is met, the
                    ' flag is never cleared in this loop, so that line and every older line are
                    ' left out of the sum.
                    If LaActual.ÉsExcepcional(Rw.Item("AsdCompte"), "R") Or LaActual.ÉsExcepcional(Rw.Item("AsdCompte"), "S") Then
                        bLaEncerÉsExcepcional = True
                    End If

                    If Not bLaEncerÉsExcepcional Then
                        ' Example in descending order: 700 on H for 100 adds 100, then 600 on D
                        ' for 40 subtracts 40, which leaves lImport at 60. Lines with other
                        ' prefixes or sides are not counted.
                        If (InStr("632", Microsoft.VisualBasic.Left(Rw.Item("AsdCompte"), 1))) > 0 And Rw.Item("AsdDH") = "D" Then lImport -= modFuncions.NullToZero(Rw.Item("AsdImport"))
                        If Microsoft.VisualBasic.Left(Rw.Item("AsdCompte"), 1) = "7" And Rw.Item("AsdDH") = "H" Then lImport += modFuncions.NullToZero(Rw.Item("AsdImport"))
                    End If

                    If Not bLAEncertrobat Then

                        If (Microsoft.VisualBasic.Left(Rw.Item("AsdCompte"), 2) = "43" Or Microsoft.VisualBasic.Left(Rw.Item("AsdCompte"), 2) = "44") And Rw.Item("AsdDH") = "D" Then
                            clsCompte.Carregar(LaActual, Rw.Item("AsdCompte"), Nothing)
                            txtIvRNom.Text = clsCompte.ComDescripció
                            txtIvRNif.Text = clsCompte.ComNif
                            If txtIvRNif.Text <> "" Then
                                'Anem a buscar les dades fiscals del NIF.
                                'PER COMPTES QUE SÓN DADES DEL PROPI NIF.
                                If VerificarDadesFiscals(LaActual, txtIvRNif.Text, txtIvRNom.Text) Then
                                    'Montem els controls
                                    zOmplirDadesFiscalsDelNif()
                                    ' A verified NIF fills the form from the fiscal data and locks
                                    ' the name. Without verification, the name from the account
                                    ' stays editable.
                                    bLAEncertrobat = True
                                    txtIvRNom.ReadOnly = True
                                Else
                                    txtIvRNom.ReadOnly = False
                                End If
                            End If
                            bLAEncertrobat = True
                        End If

                    End If
                Next

                ' The second pass runs only when no 43/44 account was found and the first sum came
                ' to exactly zero. It uses the opposite signs (2, 3 and 6 on D add, 7 on H
                ' subtract) and looks for 40/41 accounts on the credit side.
                If Not bLAEncertrobat And Not lImport <> 0 Then
                    For Each Rw As DataRow In r.Rows
                        If LaActual.ÉsExcepcional(Rw.Item("AsdCompte"), "S") Then
                            bLaEncerÉsExcepcional = False
                        Else
                            If LaActual.ÉsExcepcional(Rw.Item("AsdCompte"), "R") Or LaActual.ÉsExcepcional(Rw.Item("AsdCompte"), "S") Then
                                bLaEncerÉsExcepcional = True
                            End If

                            If Not bLaEncerÉsExcepcional Then
                                If (InStr("632", Microsoft.VisualBasic.Left(Rw.Item("AsdCompte"), 1))) > 0 And Rw.Item("AsdDH") = "D" Then lImport += modFuncions.NullToZero(Rw.Item("AsdImport"))
                                If Microsoft.VisualBasic.Left(Rw.Item("AsdCompte"), 1) = "7" And Rw.Item("AsdDH") = "H" Then lImport -= modFuncions.NullToZero(Rw.Item("AsdImport"))
                            End If
                            If Not bLAEncertrobat Then

                                ' As in the first pass, the first 40 or 41 account on H ends the
                                ' search whether or not its NIF could be verified.
                                If (Microsoft.VisualBasic.Left(Rw.Item("AsdCompte"), 2) = "40" Or Microsoft.VisualBasic.Left(Rw.Item("AsdCompte"), 2) = "41") And Rw.Item("AsdDH") = "H" Then
                                    clsCompte.Carregar(LaActual, Rw.Item("AsdCompte"), Nothing)
                                    txtIvRNom.Text = clsCompte.ComDescripció
                                    txtIvRNif.Text = clsCompte.ComNif
                                    If txtIvRNif.Text <> "" Then
                                        'Anem a buscar les dades fiscals del NIF.
                                        'PER COMPTES QUE SÓN DADES DEL PROPI NIF.
                                        If VerificarDadesFiscals(LaActual, txtIvRNif.Text, txtIvRNom.Text) Then
                                            'Montem els controls
                                            zOmplirDadesFiscalsDelNif()
                                            bLAEncertrobat = True
                                            txtIvRNom.ReadOnly = True
                                        Else
                                            txtIvRNom.ReadOnly = False
                                        End If
                                    End If
                                    bLAEncertrobat = True
                                End If

                            End If
                        End If
                    Next

                End If

                'Missatge d'advertència EntradaPreviaClientIvaAvisar
                If Not bLAEncertrobat And Not pbEntradaPreviaClientIvaAvisat Then
                    ' The warning is shown once: pbEntradaPreviaClientIvaAvisat stays true
                    ' afterwards, so later calls skip it.
                    Dim sMsgAvis As String
                    sMsgAvis = Trad(1620.001, "No s'ha pogut determinar el compte de # associat a aquest Iva.", False) & fCR(1)
                    sMsgAvis &= Trad(1620.002, "Si entressiu abans la línia d'assentament de # que la línia d'Iva,", False)
                    sMsgAvis &= " " & Trad(1620.003, "seria més fàcil complimentar les dades del registre d'Iva (Nif, Nom)", False)
                    ' Every "#" in the three joined sentences becomes the uppercase translation of
                    ' "Client".
                    sMsgAvis = Replace(sMsgAvis, "#", UCase(Trad(42, "Client", False)))
                    MsgBox(sMsgAvis, vbInformation)

                    pbEntradaPreviaClientIvaAvisat = True
                End If

                'Busquem el nou id.
                mClsIvaRep.clsComptabilitat = LaActual
                ' The register object gets the current comptabilitat before it looks up the next
                ' number. The Id box is left blank because no record has been stored yet.
                mClsIvaRep.BuscarNouIvRNúmero()
                txtIvRNúmero.Text = mClsIvaRep.IvRNúmero
                txtIvRId.Text = ""

                ' The proposed base is the signed sum from the loops above, so it can be zero or
                ' negative.
                txtIvRBase.Text = lImport
                ' Rounds the implied rate to the nearest half point. Quota 10.30 on base 100 gives
                ' 10.3·2 = 20.6, which rounds to 21, so the rate shown is 10.5. Math.Round rounds
                ' halves to even, so 20.5 becomes 20 and the rate shown is 10.
                txtIvRPercent.Text = Math.Round(Divideix((mClsAssentDet.AsdImport), lImport) * 100 * 2, 0) / 2
                ' Runs after the base and rate are set, so the label compares the rounded proposal
                ' with the exact ratio.
                zVerificarPercent()

                ' Copiem les dades de capçalera i detall del suplicament.
                txtAscData.Text = mClsAssentCap.AscData
                txtAscDiari.Text = mClsAssentCap.AscDiari
                txtAscNúmero.Text = mClsAssentCap.AscNúmero

                ' The Bis boxes mirror the date and amount shown elsewhere on the form, so they
                ' are copied after the originals are final.
                txtAscDataBis.Text = txtAscData.Text

                txtAsdCompte.Text = mClsAssentDet.AsdCompte
                txtAsdDescripció.Text = mClsAssentDet.AsdDescripció
                txtAsdControl.Text = mClsAssentDet.AsdControl
                txtAsdImport.Text = Format(mClsAssentDet.AsdImport, "0.00")
                txtAsdImportBis.Text = txtAsdImport.Text
                txtAsdIdDet.Text = mClsAssentDet.AsdIdDet

            Else
                ' Edit mode: the record's own stored values replace the defaults, and the linked
                ' entry's data comes from mClsIvaRep.clsAssentDet.
                mClsIvaRep.Carregar(LaActual, mIvRId, Nothing)

                With mClsIvaRep

                    txtIvRNúmero.Text = .IvRNúmero
                    chkIvRBloquejat.Checked = .IvRBloquejat
                    txtIvRId.Text = .IvRId

                    ' Dates equal to pbDataBuida are shown as empty boxes. A record with
                    ' IvRAsdIdDet = 0 has no entry date to show.
                    txtAscData.Text = IIf(.IvRAsdIdDet = 0, "", .clsAssentDet.clsAssentCap.AscData)
                    txtIvRDataOper.Text = IIf(.IvRDataOper = pbDataBuida, "", .IvRDataOper)
                    txtIvRDataExpedicióFactura.Text = IIf(.IvRDataExpedicióFactura = pbDataBuida, "", .IvRDataExpedicióFactura)
                    txtIvRResum.Text = .IvRResum
                    txtIvRSiiTramesa.Text = .IvRSiiTramesa
                    txtIvRTipusFactura.Text = .IvRTipusFactura
                    lblTipusFactura.Text = mClsSiiTaulesDet.xDescripció("L2_EMI", txtIvRTipusFactura.Text, "")
                    zCampsRectificativa()
                    txtIvRNif.Text = .IvRNif
                    txtIvRNom.Text = .IvRNom
                    txtIvRTipusIdentificació.Text = .IvRTipusIdentificació
                    lblTipusIdentificador.Text = mClsSiiTaulesDet.xDescripció("L4", txtIvRTipusIdentificació.Text, "")
                    txtIvRPaís.Text = .IvRPaís
                    lblPaís.Text = mClsPaís.xDescripció(.IvRPaís, "")
                    txtIvRSerieFactura.Text = .IvRSerieFactura
                    txtIvRDocument.Text = .IvRDocument
                    txtIvRBase.Text = Format(.IvRBase, "0.00")
                    txtIvRPercent.Text = Format(.IvRPercent, "0.00")
                    txtAsdImport.Text = Format(.clsAssentDet.AsdImport, "0.00")
                    chkIvRRecEquiv.Checked = .IvRRecEquiv
                    txtIvRNoExemptaTipus.Text = .IvRNoExemptaTipus
                    ' Only one of the exemption options is selected: not subject is checked first,
                    ' then exempt, and only then the S1/S2 types.
                    If .IvRNoSubjecta Then
                        optNoSubjecta.Checked = True
                    ElseIf .IvRExempta Then
                        optExempta.Checked = True
                        txtIvRCausaExempció.Text = .IvRCausaExempció
                        lblCausaExempció.Text = mClsSiiTaulesDet.xDescripció("L9", txtIvRCausaExempció.Text, "")
                    Else
                        ' Appending "" turns a Nothing value into an empty string for the
                        ' comparison. Any type other than S1 or S2 leaves both options unchecked.
                        optNoExempta.Checked = (.IvRNoExemptaTipus & "" = "S1")
                        optNoExemptaInvSubjPassiu.Checked = (.IvRNoExemptaTipus & "" = "S2")
                    End If
                    txtIvRClauRègimEspecial.Text = .IvRClauRègimEspecial
                    lblClauRègimEspecial.Text = mClsSiiTaulesDet.xDescripció("L3.1", txtIvRClauRègimEspecial.Text, "")

                    txtIvRClaveOper.Text = .IvRClaveOper
                    txtIvRTipusOperació.Text = .IvRTipusOperació
                    lblTipusOperació.Text = mClsSiiTaulesDet.xDescripció("TIP_OPE", txtIvRTipusOperació.Text, "")
                    txtIvRDescripcióOperació.Text = .IvRDescripcióOperació

                    ' The labels are refreshed only after every box they read has been filled from
                    ' the record.
                    zVerificarClave()

                    zVerificarPercent()

                    ' Copiem les dades de capçalera i detall del suplicament.
                    txtAscDiari.Text = .clsAssentDet.clsAssentCap.AscDiari
                    txtAscNúmero.Text = .clsAssentDet.clsAssentCap.AscNúmero

                    txtAscDataBis.Text = txtAscData.Text

                    txtAsdCompte.Text = .clsAssentDet.AsdCompte
                    txtAsdDescripció.Text = .clsAssentDet.AsdDescripció
                    txtAsdControl.Text = .clsAssentDet.AsdControl
                    txtAsdImportBis.Text = txtAsdImport.Text
                    txtAsdIdDet.Text = .IvRAsdIdDet

                    txtIvRTiquetsA.Text = .IvRTiquetsA
                    txtIvRTiquetsZ.Text = .IvRTiquetsZ
                    txtIvRTiquetsN.Text = .IvRTiquetsN
                    zVerificarTiquetsN()

                    txtIvRArrSit.Text = .IvRArrSit
                    txtIvRArrRefCad.Text = .IvRArrRefCad
                    zVerificarArrendamentSituació()

                    txtIvRCobrData.Text = IIf(.IvRCobrData = pbDataBuida, "", .IvRCobrData)
                    txtIvRCobrMitjàCodi.Text = .IvRCobrMitjàCodi
                    txtIvRCobrMitjàDesc.Text = .IvRCobrMitjàDesc

                    txtIvRRectDataExpedFactura.Text = IIf(.IvRRectDataExpedFactura = pbDataBuida, "", .IvRRectDataExpedFactura)
                    txtIvRRectNumSerieFactura.Text = .IvRRectNumSerieFactura
                    txtIvRRectBaseRectificada.Text = .IvRRectBaseRectificada
                    txtIvRRectQuotaRectificada.Text = .IvRRectQuotaRectificada
                    txtIvRRectQuotaRecarRectificada.Text = .IvRRectQuotaRecarRectificada
                    txtIvRRectTipus.Text = .IvRRectTipus

                    ' Only the values "I" and "S" select a rectification option. Any other value
                    ' leaves the options as they were.
                    If .IvRRectTipus & "" = "I" Then
                        optRectTipusI.Checked = True
                    End If
                    If .IvRRectTipus & "" = "S" Then
                        optRectTipusS.Checked = True
                    End If

                    ' If the company has a lock date on or after the entry date, the form switches
                    ' to read-only mode.
                    If (LaActual.DataBloqueig <> pbDataBuida _
                        And LaActual.DataBloqueig >= .clsAssentDet.clsAssentCap.AscData) Then

                        'Posem controls en mode consulata
                        zBloquejarDesbloquejar(True)
                    End If
                End With
            End If

        Catch exc As Exception
            ' The message shows the form name, the method name and the error text, and the fill
            ' stops at the failing step.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & exc.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the fiscal data in pbTriatDadesFiscals onto the form. It is called only after
    ''' VerificarDadesFiscals has returned true for the NIF and name.
    ''' </summary>
    Private Sub zOmplirDadesFiscalsDelNif()

        Try
            With pbTriatDadesFiscals
                ' The NIF and name are always replaced. Most other fields change only when the
                ' stored default is non-empty, so blank defaults keep the values already on the
                ' form.
                txtIvRNif.Text = .DadFisNif
                txtIvRNom.Text = .DadFisNom

                'País: 
                If .DadFisPaís <> "" Then
                    txtIvRPaís.Text = .DadFisPaís
                    Dim clsPais As New clsPaís
                    clsPais.Carregar(.DadFisPaís)
                    ' The translation key joins the Catalan and Spanish country names around
                    ' "{ES}", and the Catalan name is the fallback text.
                    lblPaís.Text = Trad(clsPais.PaiNomCA + "{ES}" + clsPais.PaiNomES, clsPais.PaiNomCA, False)
                End If

                If .DAN_IvRArrRefCad <> "" Then txtIvRArrRefCad.Text = .DAN_IvRArrRefCad
                If .DAN_IvRArrSit <> "" Then
                    txtIvRArrSit.Text = .DAN_IvRArrSit
                    lblArrendamentSituació.Text = mClsSiiTaulesDet.xDescripció("L6", txtIvRArrSit.Text, "")
                End If

                ' The SII defaults (exemption, identification type, regime key, invoice and
                ' operation type) apply only when the company has SII enabled.
                If LaActual.OpcióSII Then

                    If .DAN_IvRNoSubjecta Then
                        optNoSubjecta.Checked = True
                    ElseIf .DAN_IvRExempta Then
                        optExempta.Checked = True
                        If .DAN_IvRCausaExempció <> "" Then
                            txtIvRCausaExempció.Text = .DAN_IvRCausaExempció
                            lblCausaExempció.Text = mClsSiiTaulesDet.xDescripció("L9", txtIvRCausaExempció.Text, "")
                        End If
                    Else
                        If .DAN_IvRNoExemptaTipus <> "" Then
                            optNoExempta.Checked = (.DAN_IvRNoExemptaTipus = "S1")
                            optNoExemptaInvSubjPassiu.Checked = (.DAN_IvRNoExemptaTipus = "S2")
                        End If
                    End If

                    ' The identification type is copied even when it is empty, unlike the fields
                    ' around it.
                    txtIvRTipusIdentificació.Text = .DadFisTipusId
                    lblTipusIdentificador.Text = mClsSiiTaulesDet.xDescripció("L4", txtIvRTipusIdentificació.Text, "")

                    If .DAN_IvRClauRègimEspecial <> "" Then
                        txtIvRClauRègimEspecial.Text = .DAN_IvRClauRègimEspecial
                        lblClauRègimEspecial.Text = mClsSiiTaulesDet.xDescripció("L3.1", txtIvRClauRègimEspecial.Text, "")
                    End If

                    If .DAN_IvRTipusFactura <> "" Then
                        txtIvRTipusFactura.Text = .DAN_IvRTipusFactura
                        lblTipusFactura.Text = mClsSiiTaulesDet.xDescripció("L2_EMI", txtIvRTipusFactura.Text, "")
                    End If

                    ' The operation description is only taken over when an operation type is also
                    ' stored.
                    If .DAN_IvRTipusOperació <> "" Then

                        txtIvRTipusOperació.Text = .DAN_IvRTipusOperació
                        lblTipusOperació.Text = mClsSiiTaulesDet.xDescripció("TIP_OPE", txtIvRTipusOperació.Text, "")

                        If .DAN_IvRDescripcióOperació <> "" Then
                            txtIvRDescripcióOperació.Text = .DAN_IvRDescripcióOperació
                        End If

                    End If

                End If

            End With
        Catch exc As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & exc.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the label for the lease situation code in txtIvRArrSit.
    ''' </summary>
    Private Sub zVerificarArrendamentSituació()
        Try
            'Trobem la descripció
            Dim Dr As DataRow = GwMissatges.TaulaArrendSituacions.Rows.Find(txtIvRArrSit.Text)
            If IsNothing(Dr) Then
                ' A blank code clears the label. A code that is not in the table shows "??????" in
                ' red.
                If Trim(txtIvRArrSit.Text) = "" Then
                    lblArrendamentSituació.Text = ""
                Else
                    lblArrendamentSituació.Text = "??????"
                    lblArrendamentSituació.ForeColor = Drawing.Color.Red
                End If
            Else
                ' Mid from position 3 drops the first two characters of the stored name before
                ' showing it.
                lblArrendamentSituació.Text = Mid(Dr.Item("ArrendSitNom"), 3)
                lblArrendamentSituació.ForeColor = Drawing.Color.DimGray
            End If
        Catch exc As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & exc.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Works like zVerificarArrendamentSituació, using the claves table for txtIvRClaveOper.
    ''' </summary>
    Private Sub zVerificarClave()
        Try
            'Trobem la descripció
            Dim Dr As DataRow = GwMissatges.TaulaClavesIVA.Rows.Find(txtIvRClaveOper.Text)
            If IsNothing(Dr) Then
                If Trim(txtIvRClaveOper.Text) = "" Then
                    lblClave.Text = ""
                Else
                    lblClave.Text = "??????"
                    lblClave.ForeColor = Drawing.Color.Red
                End If
            Else
                lblClave.Text = Mid(Dr.Item("ClaveNom"), 3)
                lblClave.ForeColor = Drawing.Color.DimGray
            End If
        Catch exc As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & exc.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the exact rate only when it differs from the entered one.
    ''' </summary>
    Private Sub zVerificarPercent()
        Try
            ' Quota over base times 100, rounded to two decimals. Quota 10.30 on base 100 gives
            ' 10.30, which differs from an entered 10.5, so the label becomes visible. Non-numeric
            ' text in either box makes CDbl throw, and the Catch below reports it.
            lblPercentReal.Text = Format(Math.Round(Divideix(CDbl(txtAsdImport.Text), CDbl(txtIvRBase.Text)) * 100, 2), "0.00")
            lblPercentReal.Visible = (Val(lblPercentReal.Text) <> Val(txtIvRPercent.Text))
        Catch exc As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & exc.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
