' Edits a single record held in mClsIvaSup. Each text box is tidied as focus leaves it, F1 or a
' button opens a picker for coded fields, and the save button copies every box into the record and
' stores it. A picker reports its choice through shared values (pbTriatNif, pbTriatDescripció,
' pbTriatDadesFiscals), which the handlers read straight after the call. Saving in new mode
' (mAlta) first creates the row to get an id, then writes the fields, and on success marks the
' linked mClsAssentDet line and closes the form. The lock checkbox switches most controls between
' editable and read-only.
Partial Public Class frmIvaSupEdit
    Inherits System.Windows.Forms.Form

    Private Sub btnDesar_i_Sortir_Click(sender As System.Object, e As System.EventArgs) Handles btnDesar_i_Sortir.Click
        Try

            Dim Rslt As Long

            ' The row is created only once. CrearNouRegistre returns the new id, or 0 on failure,
            ' in which case the save stops with nothing written. Once IvSId is set, a later click
            ' skips this block even if the save below failed or threw. Buidar runs before the id,
            ' the new number and the AsdIdDet link are set, so those values survive the clear; the
            ' other fields are refilled from the boxes below.
            If mAlta AndAlso mClsIvaSup.IvSId = 0 Then
                Rslt = mClsIvaSup.CrearNouRegistre(LaActual)
                If Rslt <> 0 Then
                    mClsIvaSup.Buidar()
                    mClsIvaSup.IvSId = Rslt
                    mClsIvaSup.BuscarNouIvSNúmero()
                    txtIvSNúmero.Text = mClsIvaSup.IvSNúmero
                    mClsIvaSup.IvSAsdIdDet = mClsAssentDet.AsdIdDet
                Else
                    Exit Sub
                End If
            End If

            ' Removes every trailing CR or LF, one character per pass, so "abc" followed by CR LF
            ' loses the LF and then the CR and becomes "abc". An empty box or a box ending in
            ' another character ends the loop at once.
            While Len(txtIvSDescripcióOperació.Text) > 0
                If Microsoft.VisualBasic.Right(txtIvSDescripcióOperació.Text, 1) = ControlChars.Lf Or Microsoft.VisualBasic.Right(txtIvSDescripcióOperació.Text, 1) = ControlChars.Cr Then
                    txtIvSDescripcióOperació.Text = Microsoft.VisualBasic.Left(txtIvSDescripcióOperació.Text, Len(txtIvSDescripcióOperació.Text) - 1)
                Else
                    Exit While
                End If
            End While

            With mClsIvaSup
                .IvSNúmero = txtIvSNúmero.Text
                .IvSNom = txtIvSNom.Text
                .IvSNif = txtIvSNif.Text
                .IvSDocument = txtIvSDocument.Text
                .IvSBase = txtIvSBase.Text
                .IvSPercent = txtIvSPercent.Text
                .IvSResum = txtIvSResum.Text
                .IvSBloquejat = chkIvSBloquejat.Checked
                .IvSClaveOper = txtIvSClaveOper.Text
                ' Date boxes that IsDate rejects, including empty ones, are stored as pbDataBuida
                ' rather than as their text. The same rule applies to each date below.
                If IsDate(txtIvSDataOper.Text) Then
                    .IvSDataOper = txtIvSDataOper.Text
                Else
                    .IvSDataOper = pbDataBuida
                End If
                .IvSTiquetsN = txtIvSTiquetsN.Text
                .IvSTiquetsA = txtIvSTiquetsA.Text
                .IvSTiquetsZ = txtIvSTiquetsZ.Text
                .IvSBensInver = chkIvSBensInver.Checked
                If IsDate(txtIvSPagaData.Text) Then
                    .IvSPagaData = txtIvSPagaData.Text
                Else
                    .IvSPagaData = pbDataBuida
                End If
                .IvSPagaMitjàCodi = txtIvSPagaMitjàCodi.Text
                .IvSPagaMitjàDesc = txtIvSPagaMitjàDesc.Text
                If IsDate(txtIvSDataExpedicióFactura.Text) Then
                    .IvSDataExpedicióFactura = txtIvSDataExpedicióFactura.Text
                Else
                    .IvSDataExpedicióFactura = pbDataBuida
                End If
                If IsDate(txtIvSDataRegistreComptable.Text) Then
                    .IvSDataRegistreComptable = txtIvSDataRegistreComptable.Text
                Else
                    .IvSDataRegistreComptable = pbDataBuida
                End If
                .IvSPaís = txtIvSPaís.Text
                .IvSTipusIdentificació = txtIvSTipusIdentificació.Text
                .IvSInversióSubjectePassiu = chkIvsInversióSubjectePassiu.Checked
                .IvSTipusFactura = txtIvSTipusFactura.Text
                .IvSClauRègimEspecial = txtIvSClauRègimEspecial.Text
                .IvSDescripcióOperació = txtIvSDescripcióOperació.Text
                .IvSQuotaSuportada = txtIvSQuotaSuportada.Text
                .IvSPercentSuportat = txtIvSPercentSuportat.Text
                .IvSSiiTramesa = txtIvSSiiTramesa.Text

                ' The rectification fields start out blank or 0, so any invoice type whose first
                ' letter is not "R" saves them empty whatever the hidden boxes hold.
                .IvSRectTipus = ""
                .IvSRectNumSerieFactura = ""
                .IvSRectDataExpedFactura = pbDataBuida
                .IvSRectBaseRectificada = 0
                .IvSRectQuotaRectificada = 0
                .IvSRectQuotaRecarRectificada = 0
                ' For an "R" type, the rectification type decides what is kept. "I" keeps the
                ' series number and date only. "S" also keeps the three rectified amounts. Any
                ' other value leaves the defaults set above.
                If Microsoft.VisualBasic.Left(.IvSTipusFactura, 1) = "R" Then
                    .IvSRectTipus = txtIvSRectTipus.Text
                    If .IvSRectTipus = "I" Then
                        .IvSRectNumSerieFactura = txtIvSRectNumSerieFactura.Text
                        If IsDate(txtIvSRectDataExpedFactura.Text) Then
                            .IvSRectDataExpedFactura = txtIvSRectDataExpedFactura.Text
                        Else
                            .IvSRectDataExpedFactura = pbDataBuida
                        End If
                    End If
                    If .IvSRectTipus = "S" Then
                        .IvSRectNumSerieFactura = txtIvSRectNumSerieFactura.Text
                        If IsDate(txtIvSRectDataExpedFactura.Text) Then
                            .IvSRectDataExpedFactura = txtIvSRectDataExpedFactura.Text
                        Else
                            .IvSRectDataExpedFactura = pbDataBuida
                        End If
                        .IvSRectBaseRectificada = txtIvSRectBaseRectificada.Text
                        .IvSRectQuotaRectificada = txtIvSRectQuotaRectificada.Text
                        .IvSRectQuotaRecarRectificada = txtIvSRectQuotaRecarRectificada.Text
                    End If
                End If

                ' The form closes only when Desar reports success, so on failure the user can
                ' correct the fields and click again. In new mode the detail line is tagged "S"
                ' and saved after the record, which means the tag is written only once the record
                ' itself has been stored.
                If .Desar(LaActual, Nothing) Then
                    If mAlta Then
                        mClsAssentDet.AsdTipus = "S"
                        mClsAssentDet.Desar(Nothing)
                    End If
                    Me.Close()
                End If
            End With
        Catch ex As Exception
            ' Any error is shown with the form and method name and the form stays open; a row
            ' already created above keeps its id.
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaClave_Click(sender As Object, e As System.EventArgs) Handles btnTriaClave.Click

        ' The picker receives the current code and its result is written back unconditionally
        ' before the clave is checked again.
        txtIvSClaveOper.Text = TriaClaveIva(txtIvSClaveOper.Text)
        zVerificarClave()

    End Sub

    Private Sub btnTriaNIF_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaNIF.Click

        Dim xNif As String

        ' The picker's return value only signals whether something was chosen; the NIF written
        ' into the box comes from pbTriatNif. Focusing the box and sending TAB moves focus out,
        ' which fires txtIvSNif_LostFocus and fills the name, country and identification type from
        ' the fiscal data.
        xNif = TriaDadesFiscals(txtIvSNif.Text)
        If xNif <> "" Then
            txtIvSNif.Text = pbTriatNif
            txtIvSNif.Focus()
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub btnTriaPaís_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaPaís.Click

        Dim xIdPais = TriaPaís(txtIvSPaís.Text)
        ' An empty result means the picker was left without a choice, so the code and its label
        ' stay as they were.
        If Len(xIdPais) > 0 Then
            txtIvSPaís.Text = xIdPais
            lblPaís.Text = pbTriatDescripció
        End If

    End Sub

    Private Sub btnTriaRègimEspecial_Click(sender As Object, e As System.EventArgs) Handles btnTriaRègimEspecial.Click

        Dim xTriada As String

        ' The table codes passed here ("L3.2", and "L2_RECI" and "L4" below) match the ones the
        ' LostFocus handlers give to mClsSiiTaulesDet.xDescripció. A code changed in one place
        ' must be changed in the other too, or the labels will describe a different table.
        xTriada = TriaClauSiiTaula("L3.2", txtIvSClauRègimEspecial.Text)
        If Len(xTriada) > 0 Then
            txtIvSClauRègimEspecial.Text = Trim(xTriada)
            lblClauRègimEspecial.Text = pbTriatDescripció
        End If


    End Sub

    Private Sub btnTriaTipusFactura_Click(sender As Object, e As System.EventArgs) Handles btnTriaTipusFactura.Click

        Dim xTriada As String

        xTriada = TriaClauSiiTaula("L2_RECI", txtIvSTipusFactura.Text)
        If Len(xTriada) > 0 Then
            txtIvSTipusFactura.Text = Trim(xTriada)
            lblTipusFactura.Text = pbTriatDescripció
        End If
        ' Runs even when nothing was picked, so the type is always normalised and the
        ' rectification panel shown or hidden to match.
        zCampsRectificativa()

    End Sub

    Private Sub btnTriaTipusIdentificador_Click(sender As Object, e As System.EventArgs) Handles btnTriaTipusIdentificador.Click

        Dim xTriada As String

        xTriada = TriaClauSiiTaula("L4", txtIvSTipusIdentificació.Text)
        ' An empty pick means nothing was chosen, so the type and its label stay as they were.
        If Len(xTriada) > 0 Then
            txtIvSTipusIdentificació.Text = Trim(xTriada)
            lblTipusIdentificador.Text = pbTriatDescripció
        End If

    End Sub

    Private Sub chkIvSBloquejat_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkIvSBloquejat.CheckedChanged
        zBloquejarDesbloquejar(chkIvSBloquejat.Checked)
    End Sub

    ''' <summary>
    ''' The radio buttons write the rectification type into txtIvSRectTipus, the box the save reads.
    ''' "I" hides the rectified amounts, because a type "I" save ignores them.
    ''' </summary>
    Private Sub optRectTipusI_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optRectTipusI.CheckedChanged
        If optRectTipusI.Checked Then
            txtIvSRectTipus.Text = "I"
            grpImportsRectificats.Visible = False
        End If
    End Sub

    Private Sub optRectTipusS_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optRectTipusS.CheckedChanged
        If optRectTipusS.Checked Then
            txtIvSRectTipus.Text = "S"
            grpImportsRectificats.Visible = True
        End If
    End Sub

    Private Sub txtIvSBase_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSBase.LostFocus
        ' The base feeds both percentage checks, so both run again whenever the base changes.
        txtIvSBase.Text = PuntToComa(txtIvSBase.Text, True)
        zVerificarPercent()
        zVerificarPercentSuportat()
    End Sub

    Private Sub txtIvSClauRègimEspecial_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtIvSClauRègimEspecial.KeyDown
        If e.KeyValue = Keys.F1 Then
            ' The F1 handlers call the button handlers with Nothing for both arguments, which
            ' works because those handlers never read sender or e.
            btnTriaRègimEspecial_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvSClauRègimEspecial_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSClauRègimEspecial.LostFocus
        txtIvSClauRègimEspecial.Text = Trim(UCase(txtIvSClauRègimEspecial.Text))
        lblClauRègimEspecial.Text = mClsSiiTaulesDet.xDescripció("L3.2", txtIvSClauRègimEspecial.Text, "")
    End Sub

    Private Sub txtIvSClaveOper_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtIvSClaveOper.KeyDown
        If e.KeyValue = Keys.F1 Then
            btnTriaClave_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvSClaveOper_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtIvSClaveOper.LostFocus
        txtIvSClaveOper.Text = UCase(Trim(txtIvSClaveOper.Text))
        zVerificarClave()
    End Sub

    Private Sub txtIvSDataExpedicióFactura_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSDataExpedicióFactura.LostFocus
        txtIvSDataExpedicióFactura.Text = ComprovarDates(txtIvSDataExpedicióFactura, True)
        ' DateDiff counts days from today to the typed date, so past dates give negative values. A
        ' date 800 days ago gives -800, which is below -730 and raises the warning; the date
        ' itself is kept.
        Dim Dif As Integer = DateDiff("d", Now, txtIvSDataExpedicióFactura.Text)
        If Dif < -2 * 365 Then
            MsgBox(Trad("Alerta!!!, la data d'expedició de la factura és anterior a 2 anys{ES}Alerta!!!, la fecha de expedición de la factura és anterior a 2 años", "", False))
        End If
    End Sub

    Private Sub txtIvSDataOper_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSDataOper.LostFocus
        txtIvSDataOper.Text = ComprovarDates(txtIvSDataOper, True)
    End Sub

    Private Sub txtIvSDataRegistreComptable_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSDataRegistreComptable.LostFocus
        txtIvSDataRegistreComptable.Text = ComprovarDates(txtIvSDataRegistreComptable, True)
    End Sub

    Private Sub txtIvSDescripcióOperació_GotFocus(sender As Object, e As System.EventArgs) Handles txtIvSDescripcióOperació.GotFocus
        ' The function-key hint is shown only when LaActual has its SII option on; leaving the box
        ' hides it again.
        If LaActual.OpcióSII Then
            lblTeclesDeFunció.Visible = True
        End If
    End Sub

    Private Sub txtIvSDescripcióOperació_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtIvSDescripcióOperació.KeyDown
        Try
            ' Read-only boxes ignore function keys, so a locked record can't be changed by
            ' inserting texts.
            If Not txtIvSDescripcióOperació.ReadOnly Then
                If e.KeyValue = Keys.F1 Then
                    Dim FormHelp As New frmTeclesDeFuncióHelp
                    FormHelp.ShowDialog()
                    FormHelp.Dispose()
                Else
                    ' Keys F2 to F12 have consecutive values, so subtracting F2 maps them to
                    ' indexes 0 to 10 of LaActual.TeclesDeFunció; F5, for example, gives index 3.
                    ' The text replaces the selection, or is inserted at the caret if nothing is
                    ' selected.
                    If e.KeyValue >= Keys.F2 And e.KeyValue <= Keys.F12 Then
                        txtIvSDescripcióOperació.SelectedText = LaActual.TeclesDeFunció(e.KeyValue - Keys.F2)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & "_txtIvSDescripcióOperació_KeyDown" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtIvSDescripcióOperació_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtIvSDescripcióOperació.LostFocus
        lblTeclesDeFunció.Visible = False
    End Sub

    Private Sub txtIvSNif_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtIvSNif.KeyDown
        If e.KeyValue = Keys.F1 Then
            btnTriaNIF_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvSNif_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSNif.LostFocus

        txtIvSNif.Text = Trim(LTrim(txtIvSNif.Text))

        ' When the NIF is recognised, pbTriatDadesFiscals supplies the canonical NIF, name,
        ' country and identification type, overwriting what was typed, and both code labels are
        ' looked up again. The name label is filled but kept hidden. An unrecognised NIF leaves
        ' all the boxes untouched.
        If VerificarDadesFiscals(LaActual, txtIvSNif.Text, txtIvSNom.Text) Then
            With pbTriatDadesFiscals
                txtIvSNif.Text = .DadFisNif
                txtIvSNom.Text = .DadFisNom
                lblNomDadesFiscals.Text = .DadFisNom
                lblNomDadesFiscals.Visible = False
                txtIvSPaís.Text = .DadFisPaís
                lblPaís.Text = mClsPaís.xDescripció(txtIvSPaís.Text, "")
                txtIvSTipusIdentificació.Text = .DadFisTipusId
                lblTipusIdentificador.Text = mClsSiiTaulesDet.xDescripció("L4", txtIvSTipusIdentificació.Text, "")
            End With
        Else
        End If

    End Sub

    Private Sub txtIvSNom_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSNom.LostFocus

    End Sub

    Private Sub txtIvSNúmero_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSNúmero.LostFocus
        ' CLng turns the value into a whole number, so the record number and ticket count never
        ' keep a fraction.
        txtIvSNúmero.Text = CLng(PuntToComa(txtIvSNúmero.Text, True))
    End Sub

    Private Sub txtIvSPagaData_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSPagaData.LostFocus
        txtIvSPagaData.Text = ComprovarDates(txtIvSPagaData, True)
    End Sub

    Private Sub txtIvSPaís_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtIvSPaís.KeyDown
        If e.KeyValue = Keys.F1 Then
            btnTriaPaís_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvSPaís_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSPaís.LostFocus
        txtIvSPaís.Text = Trim(UCase(txtIvSPaís.Text))
        lblPaís.Text = mClsPaís.xDescripció(txtIvSPaís.Text, "")
    End Sub

    Private Sub txtIvSPercent_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSPercent.LostFocus
        ' Formatting with "0.00" always leaves two decimals, using the current culture's
        ' separator; for example 21 becomes 21,00 where the comma is the decimal mark. Only the
        ' check on the plain percentage runs again here.
        txtIvSPercent.Text = Format(Convert.ToDouble(PuntToComa(txtIvSPercent.Text, True)), "0.00")
        zVerificarPercent()
    End Sub

    Private Sub txtIvSQuotaSuportada_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSQuotaSuportada.LostFocus
        ' The supported quota is formatted the same way and feeds only the check on the supported
        ' percentage.
        txtIvSQuotaSuportada.Text = Format(Convert.ToDouble(PuntToComa(txtIvSQuotaSuportada.Text, True)), "0.00")
        zVerificarPercentSuportat()
    End Sub

    Private Sub txtIvSRectBaseRectificada_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSRectBaseRectificada.LostFocus
        ' The rectified amounts are only passed through PuntToComa, unlike the percentage and
        ' quota boxes, which are also reformatted to two decimals.
        txtIvSRectBaseRectificada.Text = PuntToComa(txtIvSRectBaseRectificada.Text, True)

    End Sub

    Private Sub txtIvSRectDataExpedFactura_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSRectDataExpedFactura.LostFocus
        txtIvSRectDataExpedFactura.Text = ComprovarDates(txtIvSRectDataExpedFactura, True)
    End Sub

    Private Sub txtIvSRectQuotaRectificada_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSRectQuotaRectificada.LostFocus
        txtIvSRectQuotaRectificada.Text = PuntToComa(txtIvSRectQuotaRectificada.Text, True)
    End Sub

    Private Sub txtIvSRectQuotaRecarRectificada_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSRectQuotaRecarRectificada.LostFocus
        txtIvSRectQuotaRecarRectificada.Text = PuntToComa(txtIvSRectQuotaRecarRectificada.Text, True)
    End Sub

    Private Sub txtIvSResum_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtIvSResum.LostFocus
        txtIvSResum.Text = Trim(txtIvSResum.Text)
    End Sub

    Private Sub txtIvSSiiTramesa_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSSiiTramesa.LostFocus
        ' The code is uppercased and trimmed, like the other code boxes, before the save copies
        ' it.
        txtIvSSiiTramesa.Text = Trim(UCase(txtIvSSiiTramesa.Text))
    End Sub

    Private Sub txtIvSTipusFactura_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtIvSTipusFactura.KeyDown
        If e.KeyValue = Keys.F1 Then
            btnTriaTipusFactura_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvSTipusFactura_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSTipusFactura.LostFocus
        ' The label is refreshed after zCampsRectificativa, which trims and uppercases the type,
        ' so the description matches the normalised code.
        zCampsRectificativa()
        lblTipusFactura.Text = mClsSiiTaulesDet.xDescripció("L2_RECI", txtIvSTipusFactura.Text, "")
    End Sub

    Private Sub txtIvSTipusIdentificació_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtIvSTipusIdentificació.KeyDown
        If e.KeyValue = Keys.F1 Then
            btnTriaTipusIdentificador_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvSTipusIdentificació_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSTipusIdentificació.LostFocus
        txtIvSTipusIdentificació.Text = Trim(UCase(txtIvSTipusIdentificació.Text))
        lblTipusIdentificador.Text = mClsSiiTaulesDet.xDescripció("L4", txtIvSTipusIdentificació.Text, "")
    End Sub

    Private Sub txtIvSTiquetsN_LostFocus(sender As Object, e As System.EventArgs) Handles txtIvSTiquetsN.LostFocus
        txtIvSTiquetsN.Text = CLng(PuntToComa(txtIvSTiquetsN.Text, True))
    End Sub

    ''' <summary>
    ''' The parameter has no declared type and each Ctrl is used late-bound, so ReadOnly and Enabled
    ''' are resolved at run time. Only controls placed directly on a tab page are visited, and any
    ''' control tagged "RO" is left alone. The first three letters of the name choose the action:
    ''' "txt" boxes become read-only, while "grp", "pan", "chk" and "btn" controls are disabled.
    ''' Disabling a group or panel also greys out everything inside it.
    ''' </summary>
    Private Sub zBloquejarDesbloquejar(xBloquejar)

        Try
            For Each tpesTab As TabPage In TabControl1.TabPages
                For Each Ctrl In tpesTab.Controls
                    If Ctrl.tag <> "RO" Then
                        Select Case LCase(Microsoft.VisualBasic.Left(Ctrl.name, 3))
                            Case "txt" : Ctrl.ReadOnly = xBloquejar
                            Case "grp", "pan", "chk", "btn" : Ctrl.Enabled = Not xBloquejar
                        End Select
                    End If
                Next
            Next
            ' The lock checkbox starts with "chk" and was just disabled by the loop, so it is
            ' enabled again here; otherwise a locked record could never be unlocked.
            chkIvSBloquejat.Enabled = True

        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Normalises the invoice type, then shows the rectification panel only when the type starts
    ''' with "R". Any other type hides the panel and resets its boxes to blanks and 0, so stale
    ''' rectification data is not left in the form.
    ''' </summary>
    Private Sub zCampsRectificativa()
        txtIvSTipusFactura.Text = Trim(UCase(txtIvSTipusFactura.Text))
        If Microsoft.VisualBasic.Left(txtIvSTipusFactura.Text, 1) = "R" Then
            PanelFacturaRectificada.Visible = True
        Else
            PanelFacturaRectificada.Visible = False
            txtIvSRectTipus.Text = ""
            txtIvSRectNumSerieFactura.Text = ""
            txtIvSRectDataExpedFactura.Text = ""
            txtIvSRectBaseRectificada.Text = 0
            txtIvSRectQuotaRectificada.Text = 0
            txtIvSRectQuotaRecarRectificada.Text = 0
        End If
    End Sub

End Class
