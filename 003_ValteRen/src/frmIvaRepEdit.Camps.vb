' Lets the user edit one output VAT record, held in mClsIvaRep, through the controls of this form.
' Most text boxes are tidied up on LostFocus, and lookups refresh the description labels beside
' them. F1 keys and the Tria buttons open pickers, whose results come back through the pb globals
' that are read straight after each call. The save handler first creates the record when adding,
' then copies every control into mClsIvaRep, saves it, and when adding also saves mClsAssentDet
' before closing. zCampsRectificativa and the option-button handlers keep the visible fields in
' step with the invoice type, the rectification type and the exemption choice.
Imports System.Windows.Forms
Partial Public Class frmIvaRepEdit
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Saves and closes the form. Any exception is caught and shown, and the form stays open.
  ''' </summary>
  Private Sub btnDesar_i_Sortir_Click(sender As Object, e As EventArgs) Handles btnDesar_i_Sortir.Click
    Try
      Dim l As Long
      ' A new row is created only while adding and before any id has been assigned. Once IvRId is
      ' set, a second click after a failed Desar skips creation and just saves again into the same
      ' row.
      If mAlta AndAlso mClsIvaRep.IvRId = 0 Then
        ' A return of 0 means creation failed, so the handler leaves without copying or saving
        ' anything. Otherwise Buidar clears the object, and the new id, a fresh number and the
        ' link to the entry detail are then set on it in that order.
        l = mClsIvaRep.CrearNouRegistre(LaActual)
        If l <> 0 Then
          mClsIvaRep.Buidar()
          mClsIvaRep.IvRId = l
          mClsIvaRep.BuscarNouIvRNúmero()
          txtIvRNúmero.Text = mClsIvaRep.IvRNúmero
          mClsIvaRep.IvRAsdIdDet = mClsAssentDet.AsdIdDet
        Else
          Exit Sub
        End If
      End If

      ' Strips trailing line feeds and carriage returns one character at a time, so "Text"
      ' followed by CR LF is stored as "Text". The loop also stops when the box becomes empty.
      While Len(txtIvRDescripcióOperació.Text) > 0
        If Strings.Right(txtIvRDescripcióOperació.Text, 1) = Chr(10) Or
           Strings.Right(txtIvRDescripcióOperació.Text, 1) = Chr(13) Then
          txtIvRDescripcióOperació.Text = Strings.Left(txtIvRDescripcióOperació.Text,
                                           Len(txtIvRDescripcióOperació.Text) - 1)
        Else
          Exit While
        End If
      End While

      With mClsIvaRep
        .IvRNúmero = txtIvRNúmero.Text
        .IvRNom = txtIvRNom.Text
        .IvRNif = txtIvRNif.Text
        .IvRSerieFactura = txtIvRSerieFactura.Text
        .IvRDocument = txtIvRDocument.Text
        .IvRBase = txtIvRBase.Text
        .IvRPercent = txtIvRPercent.Text
        .IvRResum = txtIvRResum.Text
        .IvRBloquejat = chkIvRBloquejat.Checked
        .IvRClaveOper = txtIvRClaveOper.Text
        ' Text that IsDate rejects, including an empty box, is stored as pbDataBuida instead of
        ' being converted. The same rule is used for the payment date, the issue date and the
        ' rectified invoice date.
        If IsDate(txtIvRDataOper.Text) Then
          .IvRDataOper = txtIvRDataOper.Text
        Else
          .IvRDataOper = pbDataBuida
        End If
        .IvRTiquetsN = txtIvRTiquetsN.Text
        .IvRTiquetsA = txtIvRTiquetsA.Text
        .IvRTiquetsZ = txtIvRTiquetsZ.Text
        .IvRRecEquiv = chkIvRRecEquiv.Checked
        .IvRArrSit = txtIvRArrSit.Text
        .IvRArrRefCad = txtIvRArrRefCad.Text
        If IsDate(txtIvRCobrData.Text) Then
          .IvRCobrData = txtIvRCobrData.Text
        Else
          .IvRCobrData = pbDataBuida
        End If
        .IvRCobrMitjàCodi = txtIvRCobrMitjàCodi.Text
        .IvRCobrMitjàDesc = txtIvRCobrMitjàDesc.Text
        If IsDate(txtIvRDataExpedicióFactura.Text) Then
          .IvRDataExpedicióFactura = txtIvRDataExpedicióFactura.Text
        Else
          .IvRDataExpedicióFactura = pbDataBuida
        End If
        .IvRPaís = txtIvRPaís.Text
        .IvRTipusIdentificació = txtIvRTipusIdentificació.Text

        .IvRNoSubjecta = optNoSubjecta.Checked
        .IvRExempta = optExempta.Checked
        ' The exemption cause is kept only when the exempt option is checked. Otherwise it is
        ' saved blank, even if the hidden text box still holds a code.
        .IvRCausaExempció = IIf(.IvRExempta, txtIvRCausaExempció.Text, "")
        .IvRNoExemptaTipus = txtIvRNoExemptaTipus.Text

        .IvRTipusFactura = txtIvRTipusFactura.Text
        .IvRClauRègimEspecial = txtIvRClauRègimEspecial.Text
        .IvRTipusOperació = txtIvRTipusOperació.Text
        .IvRDescripcióOperació = txtIvRDescripcióOperació.Text
        .IvRSiiTramesa = txtIvRSiiTramesa.Text

        ' The rectification fields are reset first, so they stay empty or zero unless the invoice
        ' type starts with "R". For example, type "F1" saves a blank rectification type and zero
        ' amounts, whatever the panel shows.
        .IvRRectTipus = "" : .IvRRectNumSerieFactura = ""
        .IvRRectDataExpedFactura = pbDataBuida : .IvRRectBaseRectificada = 0
        .IvRRectQuotaRectificada = 0 : .IvRRectQuotaRecarRectificada = 0
        If Strings.Left(.IvRTipusFactura, 1) = "R" Then
          .IvRRectTipus = txtIvRRectTipus.Text
          ' Type "I" stores only the rectified invoice number and date. Type "S" below also stores
          ' the three rectified amounts, and any other value leaves everything reset.
          If .IvRRectTipus = "I" Then
            .IvRRectNumSerieFactura = txtIvRRectNumSerieFactura.Text
            If IsDate(txtIvRRectDataExpedFactura.Text) Then
              .IvRRectDataExpedFactura = txtIvRRectDataExpedFactura.Text
            Else
              .IvRRectDataExpedFactura = pbDataBuida
            End If
          End If
          If .IvRRectTipus = "S" Then
            .IvRRectNumSerieFactura = txtIvRRectNumSerieFactura.Text
            If IsDate(txtIvRRectDataExpedFactura.Text) Then
              .IvRRectDataExpedFactura = txtIvRRectDataExpedFactura.Text
            Else
              .IvRRectDataExpedFactura = pbDataBuida
            End If
            .IvRRectBaseRectificada = txtIvRRectBaseRectificada.Text
            .IvRRectQuotaRectificada = txtIvRRectQuotaRectificada.Text
            .IvRRectQuotaRecarRectificada = txtIvRRectQuotaRecarRectificada.Text
          End If
        End If

        ' Desar returning False keeps the form open with the user's input. Only a successful save
        ' in add mode also saves the linked entry detail, and then the form closes.
        If .Desar(LaActual, Nothing) Then
          If mAlta Then
            mClsAssentDet.AsdTipus = "R"          ' indica al clsAssentDet que és un registre del model d'IVA repercutit
            mClsAssentDet.Desar(Nothing)
          End If
          Me.Close()
        End If
      End With  ' de mClsIvaRep
    Catch ex As Exception
      ' The message names the form and the failing method, followed by the exception text.
      MsgBox(Name & " - " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) &
             ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub btnTriaArrendamentSituació_Click(sender As Object, e As EventArgs) Handles btnTriaArrendamentSituació.Click
    ' The picker receives the current code and its result is written back. zVerificarClave-style
    ' validation then runs through zVerificarArrendamentSituació on whatever came back.
    txtIvRArrSit.Text = TriaArrendamentSituació(txtIvRArrSit.Text)
    zVerificarArrendamentSituació()
  End Sub

  Private Sub btnTriaCausaExempció_Click(sender As Object, e As EventArgs) Handles btnTriaCausaExempció.Click
    ' An empty result means nothing was picked, and the field is left as it was. pbTriatDescripció
    ' is set by the picker, so it must be read right after the call.
    Dim yCodi As String = TriaClauSiiTaula("L9", txtIvRCausaExempció.Text)
    If Len(yCodi) > 0 Then
      txtIvRCausaExempció.Text = Trim(yCodi)
      lblCausaExempció.Text = pbTriatDescripció
    End If
  End Sub

  Private Sub btnTriaClave_Click(sender As Object, e As EventArgs) Handles btnTriaClave.Click
    txtIvRClaveOper.Text = TriaClaveIva(txtIvRClaveOper.Text)
    zVerificarClave()
  End Sub

  Private Sub btnTriaNIF_Click(sender As Object, e As EventArgs) Handles btnTriaNIF.Click
    Dim yResposta As String
    ' An empty answer leaves the NIF untouched. Otherwise the NIF is taken from pbTriatNif, and
    ' focus plus a TAB keystroke make txtIvRNif_LostFocus run, which fills the name, country and
    ' identification type.
    yResposta = TriaDadesFiscals(txtIvRNif.Text)
    If yResposta <> "" Then
      txtIvRNif.Text = pbTriatNif
      txtIvRNif.Focus()
      SendKeys.Send("{TAB}")
    End If
  End Sub

  Private Sub btnTriaPaís_Click(sender As Object, e As EventArgs) Handles btnTriaPaís.Click
    Dim yPaís As String = TriaPaís(txtIvRPaís.Text)
    If Len(yPaís) > 0 Then
      txtIvRPaís.Text = yPaís
      lblPaís.Text = pbTriatDescripció
    End If
  End Sub

  Private Sub btnTriaReferènciaCadastral_Click(sender As Object, e As EventArgs) Handles btnTriaReferènciaCadastral.Click
    ' The old cadastral reference is kept when the picker returns an empty string.
    Dim yResposta As String = modGemWinComú.TriaIvaRepRefCad(txtIvRArrRefCad.Text)
    If yResposta <> "" Then txtIvRArrRefCad.Text = yResposta
  End Sub

  Private Sub btnTriaRègimEspecial_Click(sender As Object, e As EventArgs) Handles btnTriaRègimEspecial.Click
    Dim yCodi As String = TriaClauSiiTaula("L3.1", txtIvRClauRègimEspecial.Text)
    If Len(yCodi) > 0 Then
      txtIvRClauRègimEspecial.Text = Trim(yCodi)
      lblClauRègimEspecial.Text = pbTriatDescripció
    End If
  End Sub

  Private Sub btnTriaTipusFactura_Click(sender As Object, e As EventArgs) Handles btnTriaTipusFactura.Click
    ' zCampsRectificativa runs even when nothing was picked, so the rectification panel always
    ' matches the current invoice type.
    Dim yCodi As String = TriaClauSiiTaula("L2_EMI", txtIvRTipusFactura.Text)
    If Len(yCodi) > 0 Then
      txtIvRTipusFactura.Text = Trim(yCodi)
      lblTipusFactura.Text = pbTriatDescripció
    End If
    zCampsRectificativa()
  End Sub

  Private Sub btnTriaTipusIdentificador_Click(sender As Object, e As EventArgs) Handles btnTriaTipusIdentificador.Click
    Dim yCodi As String = TriaClauSiiTaula("L4", txtIvRTipusIdentificació.Text)
    If Len(yCodi) > 0 Then
      txtIvRTipusIdentificació.Text = Trim(yCodi)
      lblTipusIdentificador.Text = pbTriatDescripció
    End If
  End Sub

  Private Sub btnTriaTipusOperació_Click(sender As Object, e As EventArgs) Handles btnTriaTipusOperació.Click
    Dim yCodi As String = TriaClauSiiTaula("TIP_OPE", txtIvRTipusOperació.Text)
    If Len(yCodi) > 0 Then
      txtIvRTipusOperació.Text = Trim(yCodi)
      lblTipusOperació.Text = pbTriatDescripció
    End If
  End Sub

  Private Sub txtIvRBase_LostFocus(sender As Object, e As EventArgs) Handles txtIvRBase.LostFocus
    ' Normalises the typed amount through PuntToComa. The same call is used for the percent and
    ' the three rectified amounts.
    txtIvRBase.Text = PuntToComa(txtIvRBase.Text, True)
  End Sub

  Private Sub txtIvRCausaExempció_LostFocus(sender As Object, e As EventArgs) Handles txtIvRCausaExempció.LostFocus
    txtIvRCausaExempció.Text = UCase(txtIvRCausaExempció.Text)
    ' The label is looked up again in table "L9" from the upper-cased code. It is refreshed
    ' whether or not the code exists.
    lblCausaExempció.Text = mClsSiiTaulesDet.xDescripció("L9", txtIvRCausaExempció.Text, "")
  End Sub

  Private Sub txtIvRClauRègimEspecial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRClauRègimEspecial.KeyDown
    ' F1 reuses the button handler with Nothing arguments, which works because these handlers
    ' never read sender or e. The same pattern serves the other F1 keys.
    If e.KeyValue = Keys.F1 Then btnTriaRègimEspecial_Click(Nothing, Nothing)
  End Sub
  Private Sub txtIvRClauRègimEspecial_LostFocus(sender As Object, e As EventArgs) Handles txtIvRClauRègimEspecial.LostFocus
    txtIvRClauRègimEspecial.Text = UCase(txtIvRClauRègimEspecial.Text)
    lblClauRègimEspecial.Text = mClsSiiTaulesDet.xDescripció("L3.1", txtIvRClauRègimEspecial.Text, "")
  End Sub

  Private Sub txtIvRClaveOper_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRClaveOper.KeyDown
    If e.KeyValue = Keys.F1 Then btnTriaClave_Click(Nothing, Nothing)
  End Sub
  Private Sub txtIvRClaveOper_LostFocus(sender As Object, e As EventArgs) Handles txtIvRClaveOper.LostFocus
    ' The code is trimmed and upper-cased before zVerificarClave checks it.
    txtIvRClaveOper.Text = UCase(Trim(txtIvRClaveOper.Text))
    zVerificarClave()
  End Sub

  Private Sub txtIvRCobrData_LostFocus(sender As Object, e As EventArgs) Handles txtIvRCobrData.LostFocus
    ' ComprovarDates receives the control itself and its result replaces the text. The same
    ' applies to the other date boxes.
    txtIvRCobrData.Text = ComprovarDates(txtIvRCobrData, True)
  End Sub

  Private Sub txtIvRCobrMitjàCodi_LostFocus(sender As Object, e As EventArgs) Handles txtIvRCobrMitjàCodi.LostFocus
    txtIvRCobrMitjàCodi.Text = Trim(UCase(txtIvRCobrMitjàCodi.Text))
  End Sub

  Private Sub txtIvRDataOper_LostFocus(sender As Object, e As EventArgs) Handles txtIvRDataOper.LostFocus
    txtIvRDataOper.Text = ComprovarDates(txtIvRDataOper, True)
  End Sub
  Private Sub txtIvRDataExpedicióFactura_LostFocus(sender As Object, e As EventArgs) Handles txtIvRDataExpedicióFactura.LostFocus
    txtIvRDataExpedicióFactura.Text = ComprovarDates(txtIvRDataExpedicióFactura, True)
  End Sub

  Private Sub txtIvRDescripcióOperació_GotFocus(sender As Object, e As EventArgs) Handles txtIvRDescripcióOperació.GotFocus
    ' The function-key hint is shown only when the active company has the OpcióSII option.
    If LaActual.OpcióSII Then lblTeclesDeFunció.Visible = True
  End Sub

  Private Sub txtIvRDescripcióOperació_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRDescripcióOperació.KeyDown
    Try
      ' Keys do nothing while the field is read-only, for example when the record is locked
      ' through zBloquejarDesbloquejar.
      If Not txtIvRDescripcióOperació.ReadOnly Then
        If e.KeyValue = Keys.F1 Then
          Dim yFrmAjuda As New frmTeclesDeFuncióHelp
          yFrmAjuda.ShowDialog()
          yFrmAjuda.Dispose()
        Else
          ' F2 to F12 map to indexes 0 to 10 of TeclesDeFunció. For example, F5 (116) minus F2
          ' (113) gives index 3, whose text replaces the current selection or is inserted at the
          ' caret.
          If e.KeyValue >= Keys.F2 And e.KeyValue <= Keys.F12 Then
            txtIvRDescripcióOperació.SelectedText = LaActual.TeclesDeFunció(e.KeyValue - Keys.F2)
          End If
        End If
      End If
    Catch ex As Exception
      MsgBox(Name & "_txtIvRDescripcióOperació_KeyDown" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub
  Private Sub txtIvRDescripcióOperació_LostFocus(sender As Object, e As EventArgs) Handles txtIvRDescripcióOperació.LostFocus
    lblTeclesDeFunció.Visible = False
  End Sub

  Private Sub txtIvRNif_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRNif.KeyDown
    If e.KeyValue = Keys.F1 Then btnTriaNIF_Click(Nothing, Nothing)
  End Sub
  Private Sub txtIvRNif_LostFocus(sender As Object, e As EventArgs) Handles txtIvRNif.LostFocus
    ' After trimming, VerificarDadesFiscals decides whether the NIF matches stored tax data. When
    ' it does, pbTriatDadesFiscals supplies the NIF, name, country and identification type, and
    ' both labels are refreshed. When it does not, the typed values are left as they are.
    txtIvRNif.Text = Trim(LTrim(txtIvRNif.Text))
    Dim yDades As clsGwDadesFiscals
    If VerificarDadesFiscals(LaActual,
                             txtIvRNif.Text, txtIvRNom.Text) Then
      yDades = pbTriatDadesFiscals
      txtIvRNif.Text = yDades.DadFisNif
      txtIvRNom.Text = yDades.DadFisNom
      lblNomDadesFiscals.Text = yDades.DadFisNom
      lblNomDadesFiscals.Visible = False
      txtIvRPaís.Text = yDades.DadFisPaís
      lblPaís.Text = mClsPaís.xDescripció(txtIvRPaís.Text, "")
      txtIvRTipusIdentificació.Text = yDades.DadFisTipusId
      lblTipusIdentificador.Text = mClsSiiTaulesDet.xDescripció("L4", txtIvRTipusIdentificació.Text, "")
      yDades = Nothing
    Else
    End If
  End Sub

  Private Sub txtIvRNom_LostFocus(sender As Object, e As EventArgs) Handles txtIvRNom.LostFocus
  End Sub
  
  Private Sub txtIvRNúmero_LostFocus(sender As Object, e As EventArgs) Handles txtIvRNúmero.LostFocus
    ' The number is normalised through PuntToComa and CLng, so the box ends up holding a whole
    ' number. This conversion runs outside any Try.
    txtIvRNúmero.Text = CLng(PuntToComa(txtIvRNúmero.Text, True))
  End Sub

  Private Sub txtIvRPercent_LostFocus(sender As Object, e As EventArgs) Handles txtIvRPercent.LostFocus
    txtIvRPercent.Text = PuntToComa(txtIvRPercent.Text, True)
  End Sub

  Private Sub txtIvRPaís_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRPaís.KeyDown
    If e.KeyValue = Keys.F1 Then btnTriaPaís_Click(Nothing, Nothing)
  End Sub
  Private Sub txtIvRPaís_LostFocus(sender As Object, e As EventArgs) Handles txtIvRPaís.LostFocus
    ' The country code is trimmed and upper-cased before its description is looked up for the
    ' label.
    txtIvRPaís.Text = Trim(UCase(txtIvRPaís.Text))
    lblPaís.Text = mClsPaís.xDescripció(txtIvRPaís.Text, "")
  End Sub

  Private Sub txtIvRRectDataExpedFactura_LostFocus(sender As Object, e As EventArgs) Handles txtIvRRectDataExpedFactura.LostFocus
    txtIvRRectDataExpedFactura.Text = ComprovarDates(txtIvRRectDataExpedFactura, True)
  End Sub
  Private Sub txtIvRRectBaseRectificada_LostFocus(sender As Object, e As EventArgs) Handles txtIvRRectBaseRectificada.LostFocus
    txtIvRRectBaseRectificada.Text = PuntToComa(txtIvRRectBaseRectificada.Text, True)
  End Sub
  Private Sub txtIvRRectQuotaRectificada_LostFocus(sender As Object, e As EventArgs) Handles txtIvRRectQuotaRectificada.LostFocus
    txtIvRRectQuotaRectificada.Text = PuntToComa(txtIvRRectQuotaRectificada.Text, True)
  End Sub
  Private Sub txtIvRRectQuotaRecarRectificada_LostFocus(sender As Object, e As EventArgs) Handles txtIvRRectQuotaRecarRectificada.LostFocus
    txtIvRRectQuotaRecarRectificada.Text = PuntToComa(txtIvRRectQuotaRecarRectificada.Text, True)
  End Sub

  Private Sub txtIvRResum_LostFocus(sender As Object, e As EventArgs) Handles txtIvRResum.LostFocus
    txtIvRResum.Text = Trim(txtIvRResum.Text)
  End Sub

  Private Sub txtIvRSiiTramesa_LostFocus(sender As Object, e As EventArgs) Handles txtIvRSiiTramesa.LostFocus
    txtIvRSiiTramesa.Text = Trim(UCase(txtIvRSiiTramesa.Text))
  End Sub

  Private Sub txtIvRTipusFactura_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRTipusFactura.KeyDown
    If e.KeyValue = Keys.F1 Then btnTriaTipusFactura_Click(Nothing, Nothing)
  End Sub
  Private Sub txtIvRTipusFactura_LostFocus(sender As Object, e As EventArgs) Handles txtIvRTipusFactura.LostFocus
    ' The description is refreshed before zCampsRectificativa upper-cases the code. The lookup
    ' therefore uses the text exactly as it was typed.
    lblTipusFactura.Text = mClsSiiTaulesDet.xDescripció("L2_EMI", txtIvRTipusFactura.Text, "")
    zCampsRectificativa()
  End Sub

  Private Sub txtIvRTipusIdentificació_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRTipusIdentificació.KeyDown
    If e.KeyValue = Keys.F1 Then btnTriaTipusIdentificador_Click(Nothing, Nothing)
  End Sub
  Private Sub txtIvRTipusIdentificació_LostFocus(sender As Object, e As EventArgs) Handles txtIvRTipusIdentificació.LostFocus
    txtIvRTipusIdentificació.Text = Trim(UCase(txtIvRTipusIdentificació.Text))
    lblTipusIdentificador.Text = mClsSiiTaulesDet.xDescripció("L4", txtIvRTipusIdentificació.Text, "")
  End Sub

  Private Sub txtIvRTipusOperació_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRTipusOperació.KeyDown
    If e.KeyValue = Keys.F1 Then btnTriaTipusOperació_Click(Nothing, Nothing)
  End Sub
  Private Sub txtIvRTipusOperació_LostFocus(sender As Object, e As EventArgs) Handles txtIvRTipusOperació.LostFocus
    txtIvRTipusOperació.Text = Trim(UCase(txtIvRTipusOperació.Text))
    lblTipusOperació.Text = mClsSiiTaulesDet.xDescripció("TIP_OPE", txtIvRTipusOperació.Text, "")
  End Sub

  Private Sub txtIvRTiquetsA_GotFocus(sender As Object, e As EventArgs) Handles txtIvRTiquetsA.GotFocus
    txtIvRTiquetsA.SelectAll()
  End Sub
  Private Sub txtIvRTiquetsA_LostFocus(sender As Object, e As EventArgs) Handles txtIvRTiquetsA.LostFocus
    txtIvRTiquetsA.Text = Trim(txtIvRTiquetsA.Text)
  End Sub

  Private Sub txtIvRTiquetsZ_GotFocus(sender As Object, e As EventArgs) Handles txtIvRTiquetsZ.GotFocus
    txtIvRTiquetsZ.SelectAll()
  End Sub
  Private Sub txtIvRTiquetsZ_LostFocus(sender As Object, e As EventArgs) Handles txtIvRTiquetsZ.LostFocus
    txtIvRTiquetsZ.Text = Trim(txtIvRTiquetsZ.Text)
    ' The count is filled in only when N is empty or "0" and the range gives a positive count. For
    ' example, A=101 and Z=150 sets N to 50. A count the user already typed is never overwritten.
    Dim yNoTiquets As Long = zComptarTiquets(txtIvRTiquetsA.Text, txtIvRTiquetsZ.Text)
    If (txtIvRTiquetsN.Text = "" Or txtIvRTiquetsN.Text = "0") And yNoTiquets > 0 Then
      txtIvRTiquetsN.Text = yNoTiquets
    End If
  End Sub

  Private Sub txtIvRTiquetsN_GotFocus(sender As Object, e As EventArgs) Handles txtIvRTiquetsN.GotFocus
    txtIvRTiquetsN.SelectAll()
  End Sub
  Private Sub txtIvRTiquetsN_LostFocus(sender As Object, e As EventArgs) Handles txtIvRTiquetsN.LostFocus
    txtIvRTiquetsN.Text = Trim(txtIvRTiquetsN.Text)
    ' Int(Val()) keeps the leading number and drops the rest, so "12abc" becomes 12 and an empty
    ' box becomes 0. The result is written back before it is compared.
    Dim yNo As Long = Int(Val(txtIvRTiquetsN.Text))
    txtIvRTiquetsN.Text = yNo
    Dim ySub As Long = zComptarTiquets(txtIvRTiquetsA.Text, txtIvRTiquetsZ.Text)
    ' When the typed count differs from the A-to-Z range, the range count is shown in lblTiquetsN.
    ' For example, N=40 with A=101 and Z=150 shows 50. If A or Z is blank the range gives 0, so
    ' any nonzero N shows 0.
    If ySub <> yNo Then
      lblTiquetsN.Text = ySub
      lblTiquetsN.Visible = True
    Else
      lblTiquetsN.Visible = False
    End If
  End Sub

  Private Sub optRectTipusS_CheckedChanged(sender As Object, e As EventArgs) Handles optRectTipusS.CheckedChanged
    ' Acts only when this option becomes checked, so unchecking it when the other option is chosen
    ' does not overwrite the type. "S" shows the rectified amounts group, and "I" hides it.
    If optRectTipusS.Checked Then
      txtIvRRectTipus.Text = "S"
      grpImportsRectificats.Visible = True
    End If
  End Sub
  Private Sub optRectTipusI_CheckedChanged(sender As Object, e As EventArgs) Handles optRectTipusI.CheckedChanged
    If optRectTipusI.Checked Then
      txtIvRRectTipus.Text = "I"
      grpImportsRectificats.Visible = False
    End If
  End Sub

  Private Sub optNoExempta_Click(sender As Object, e As EventArgs) Handles optNoExempta.CheckedChanged
    txtIvRCausaExempció.Visible = False
    btnTriaCausaExempció.Visible = False
    lblCausaExempció.Visible = False
    ' The saved NoExemptaTipus comes from this box: "S1" here, "S2" for the reverse-charge option,
    ' and blank for the exempt and not-subject options. These handlers are wired to
    ' CheckedChanged, so they run on both checking and unchecking.
    txtIvRNoExemptaTipus.Text = "S1"
  End Sub

  Private Sub optNoExemptaInvSubjPassiu_Click(sender As Object, e As EventArgs) Handles optNoExemptaInvSubjPassiu.CheckedChanged
    txtIvRCausaExempció.Visible = False
    btnTriaCausaExempció.Visible = False
    lblCausaExempció.Visible = False
    txtIvRNoExemptaTipus.Text = "S2"
  End Sub

  Private Sub optExempta_Click(sender As Object, e As EventArgs) Handles optExempta.CheckedChanged
    ' Only the exempt option shows the cause box, its picker and its label. btnDesar also saves
    ' the cause only in that case.
    txtIvRCausaExempció.Visible = True
    btnTriaCausaExempció.Visible = True
    lblCausaExempció.Visible = True
    txtIvRNoExemptaTipus.Text = ""
  End Sub

  Private Sub optNoSubjecta_Click(sender As Object, e As EventArgs) Handles optNoSubjecta.CheckedChanged
    txtIvRCausaExempció.Visible = False
    btnTriaCausaExempció.Visible = False
    lblCausaExempció.Visible = False
    txtIvRNoExemptaTipus.Text = ""
  End Sub

  ''' <summary>
  ''' Counts tickets in an inclusive range from A to Z, so A=5 and Z=9 gives 5. If either value is 0
  ''' or not numeric the count is 0. Z below A gives a negative or zero count, for example A=10 and
  ''' Z=8 gives -1.
  ''' </summary>
  Private Function zComptarTiquets(xA As String, xZ As String) As Long
    Dim yA As Long = Int(Val(xA))
    Dim yZ As Long = Int(Val(xZ))
    If yA <> 0 And yZ <> 0 Then
      Return yZ - yA + 1
    Else
      Return 0
    End If
  End Function

  ''' <summary>
  ''' Locks or unlocks by walking only the direct children of each tab page, using late binding on
  ''' Object. Controls tagged "RO" are skipped. Text boxes become read-only, while groups, panels,
  ''' check boxes and buttons are disabled, which also disables whatever they contain.
  ''' </summary>
  Private Sub zBloquejarDesbloquejar(ByVal xBloquejar As Object)
    Try
      For Each yTabPage As TabPage In TabControl1.TabPages
        For Each yCtl As Object In yTabPage.Controls
          If yCtl.tag <> "RO" Then
            Select Case LCase(Strings.Left(yCtl.name, 3))
              Case "txt"
                yCtl.ReadOnly = xBloquejar
              Case "grp", "pan", "chk", "btn"
                yCtl.Enabled = Not xBloquejar
            End Select
          End If
        Next
      Next
      ' The lock check box is re-enabled at the end so a locked record can still be unlocked.
      chkIvRBloquejat.Enabled = True
    Catch ex As Exception
      MsgBox(Name & "_zBloquejarDesbloquejar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub zCampsRectificativa()
    ' Upper-cases the type so that a typed "r1" becomes "R1" and shows the rectification panel.
    ' Any type not starting with "R" hides the panel and blanks its controls, which matches what
    ' btnDesar saves for such types.
    txtIvRTipusFactura.Text = UCase(txtIvRTipusFactura.Text)
    If Strings.Left(txtIvRTipusFactura.Text, 1) = "R" Then
      PanelFacturaRectificada.Visible = True
    Else
      PanelFacturaRectificada.Visible = False
      txtIvRRectTipus.Text = "" : txtIvRRectNumSerieFactura.Text = ""
      txtIvRRectDataExpedFactura.Text = ""
      txtIvRRectBaseRectificada.Text = 0 : txtIvRRectQuotaRectificada.Text = 0
      txtIvRRectQuotaRecarRectificada.Text = 0
    End If
  End Sub

End Class
