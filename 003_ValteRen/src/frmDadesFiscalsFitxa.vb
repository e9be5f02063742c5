''' <summary>
''' Edits one fiscal-identity record, keyed by the identifier the caller puts in mDadFisNif before
''' showing the form. It covers address, bank and contact data, and the SII defaults of the IvR
''' group (looked up in the L2_EMI tables) and the IvS group (L2_RECI). Load translates the
''' captions, fills the province and key combos from shared GwMissatges tables, has mClsDadesFiscals
''' load the record, copies its properties into the controls and lists the accounts with the same
''' identifier. While editing, F1 keys, picker buttons and LostFocus handlers upper-case the codes
''' and refresh their description labels. Only btnSortir copies the controls back into
''' mClsDadesFiscals and saves them, and mCarregat stays False during Load so combo events raised
''' while filling the form do not overwrite text fields.
''' </summary>
Public Class frmDadesFiscalsFitxa

    ''' <summary>
    ''' Identifier to load. The caller sets it before showing the form, and Load passes it to
    ''' mClsDadesFiscals.Carregar. What gets saved, and what zLlegirComptes queries, is the text of
    ''' txtDadFisNif, not this field.
    ''' </summary>
    Public mDadFisNif As String             'Guarda el Nif a identificar
    ''' <summary>
    ''' False until the end of Load. The combo SelectedValueChanged handlers test it, so binding the
    ''' combos and the first zVerificar calls do not write into the postal code or key boxes. If
    ''' Load throws, it stays False and those handlers do nothing.
    ''' </summary>
    Private mCarregat As Boolean

    ''' <summary>
    ''' Carries the record for the whole life of the form: Load reads its properties after Carregar,
    ''' and btnSortir overwrites all of them before Desar.
    ''' </summary>
    Private mClsDadesFiscals As New clsGwDadesFiscals
    Private mClsPaís As New clsPaís
    ''' <summary>
    ''' Used only for description lookups. Each call passes a table code ("L4", "L6", "L9",
    ''' "L2_EMI", "L2_RECI", "L3.1", "L3.2", "TIP_OPE") and the typed value, and the result goes to
    ''' the matching label.
    ''' </summary>
    Private mClsSiiTaulesDet As New clsGwSiiTaulesDet       'Classe interna de GwSiiTaulesDet
    Private mAuxAdapt As OleDb.OleDbDataAdapter
    Private mAuxTable As DataTable
    Private mAuxCommandBuilder As System.Data.OleDb.OleDbCommandBuilder

    Private Sub frmDadesFiscalsFitxa_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores position and size under the form's name, the same key the FormSetting
            ' functions read in Load. No record data is written here, so closing the window
            ' without btnSortir discards the edits.
            Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    '
    Private Sub frmDadesFiscalsFitxa_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter becomes a Tab, so Enter walks the fields in tab order, and marking it handled
        ' keeps the Enter from reaching the focused control. A form-level KeyPress only sees keys
        ' typed in child controls when the form's KeyPreview is on.
        If e.KeyChar = Chr(13) Then 'CR pasa al Tab nostre (en lloc del nextcontrol del VB)
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmDadesFiscalsFitxa_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Cleared first so that events raised while the controls are filled below are ignored
            ' by the combo handlers.
            mCarregat = False
            Dim mTextControls As String

            'Estableix la mida del formulari -----------------------------------------------------------
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)    'modfuncions
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)   'Modfuncions
            Me.Text = Trad(Me.Tag, "", True)
            ' Form-level captions: each control with a Tag gets its text from Trad, with the
            ' designer text as the second argument. Only containers whose name starts with "grp"
            ' are searched one level deeper, and the controls on the tab pages are handled by the
            ' next loop.
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                '
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                    For Each subctl In ctl.Controls
                        If subctl.tag <> "" Then subctl.text = Trad(subctl.tag, subctl.text, False)
                    Next
                End If
            Next

            'Tabs i components dintre, inclós títol (segons Tag)
            For Each tabPag As TabPage In TabControl1.TabPages
                ' Tab pages are translated from their own Tag, then their controls down to three
                ' levels: the page itself, containers named "grp" or "pan", and containers of the
                ' same kind inside those.
                tabPag.Text = Trad(tabPag.Tag, tabPag.Text, False)
                For Each ctl In tabPag.Controls
                    If ctl.tag <> "" Then
                        mTextControls = ctl.tag
                        ' A Tag starting with "{SII}" (in any case) marks a control that is hidden
                        ' when LaActual.OpcióSII is off. The marker is removed before the rest
                        ' goes to Trad, so "{SII}Key" is translated as "Key".
                        If UCase(Microsoft.VisualBasic.Left(mTextControls, 5)) = "{SII}" Then
                            mTextControls = Replace(mTextControls, "{SII}", "")
                            If Not LaActual.OpcióSII Then ctl.visible = False
                        End If
                        ctl.text = Trad(mTextControls, ctl.text, False)
                    End If
                    ' This test sits outside the Tag check, so an untagged group on a page still
                    ' gets its children translated.
                    If Microsoft.VisualBasic.LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Or LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "pan" Then
                        '== Dins els grups, mirar text de cada un
                        For Each subctl In ctl.Controls
                            If subctl.tag <> "" Then
                                mTextControls = subctl.tag
                                If UCase(Microsoft.VisualBasic.Left(mTextControls, 5)) = "{SII}" Then
                                    mTextControls = Replace(mTextControls, "{SII}", "")
                                    If Not LaActual.OpcióSII Then subctl.visible = False
                                End If
                                subctl.text = Trad(mTextControls, subctl.text, False)
                                '
                                If Microsoft.VisualBasic.LCase(Microsoft.VisualBasic.Left(subctl.name, 3)) = "grp" Or LCase(Microsoft.VisualBasic.Left(subctl.name, 3)) = "pan" Then
                                    '== Dins els grups, mirar text de cada un
                                    For Each innerctl In subctl.controls
                                        ' Grandchildren are reached only when their grp or pan
                                        ' container has a non-empty Tag, because this level is
                                        ' nested inside the container's Tag test, unlike the level
                                        ' above.
                                        If innerctl.tag <> "" Then
                                            mTextControls = innerctl.tag
                                            If UCase(Microsoft.VisualBasic.Left(mTextControls, 5)) = "{SII}" Then
                                                mTextControls = Replace(mTextControls, "{SII}", "")
                                                If Not LaActual.OpcióSII Then innerctl.visible = False
                                            End If
                                            innerctl.text = Trad(mTextControls, innerctl.text, False)
                                        End If
                                    Next
                                End If

                            End If
                        Next
                    End If
                Next
            Next

            '==========================[ Crea llista de Provícies ]=================================
            If Me.comboProvíncies.Items.Count = 0 Then
                ' The province and key tables are shared on GwMissatges and read only while they
                ' are empty, so later openings of the form reuse them. The Items.Count test skips
                ' rebinding when the combo already holds items.
                If GwMissatges.TaulaProvíncies.Rows.Count = 0 Then GwMissatges.LlegirProvíncies()   'Càrrega taula de provincies si cal
                ' Binding the DataSource can raise SelectedValueChanged, but mCarregat is still
                ' False here, so the handler leaves txtDadFisCodiPostal alone.
                Me.comboProvíncies.DataSource = GwMissatges.TaulaProvíncies
                ' ProvCodi is compared elsewhere with the first two characters of the postal code,
                ' so only a two-character code like "08" can ever match.
                Me.comboProvíncies.ValueMember = "ProvCodi"
                Me.comboProvíncies.DisplayMember = "ProvNom"
            End If
            '============================[ Crea llista de Claves de retenció ]======================
            If Me.comboClaves.Items.Count = 0 Then
                If GwMissatges.TaulaClavesReten.Rows.Count = 0 Then GwMissatges.LlegirClavesReten()   'Càrrega taula de claves de retenció si cal
                Me.comboClaves.DataSource = GwMissatges.TaulaClavesReten
                Me.comboClaves.ValueMember = "ClaveCodi"
                Me.comboClaves.DisplayMember = "ClaveNom"
            End If

            '===========================================================================================
            'Carrega dades de taula i mostra-ho a pantella
            mClsDadesFiscals.Carregar(LaActual, Me.mDadFisNif, Nothing)

            With mClsDadesFiscals
                Me.txtDadFisNif.Text = .DadFisNif
                Me.txtDadFisTipusId.Text = .DadFisTipusId
                ' Each code label is filled from mClsSiiTaulesDet using that code's table, here
                ' "L4". The same lookup runs again when the field loses focus.
                Me.lblTipusIdentificador.Text = mClsSiiTaulesDet.xDescripció("L4", Me.txtDadFisTipusId.Text, "")     'Descripció del id fiscal
                Me.txtDadFisNom.Text = .DadFisNom

                Me.txtDadFisCarrer.Text = .DadFisCarrer
                Me.txtDadFisPoblació.Text = .DadFisPoblació
                Me.txtDadFisCodiPostal.Text = .DadFisCodiPostal
                Me.txtDadFisPaís.Text = .DadFisPaís
                ' These two calls come after the address fields because zVerificarProvíncia reads
                ' both the country and the postal code boxes.
                zVerificarPaís()                'mostra la descripció del país
                zVerificarProvíncia()               'verifica/habilita el combo de provincies de España
                ' The key text is set before zVerificarClave selects the matching combo row.
                ' mCarregat is still False, so the combo's change handler does not copy the value
                ' back.
                Me.txtDadFisClave.Text = .DadFisClave
                zVerificarClave()
                Me.txtDadFisObservacions.Text = .DadFisObservacions
                Me.txtAuxBic.Text = .DAN_bic
                Me.txtAuxContacte.Text = .DAN_contact
                Me.txtAuxEmail.Text = .DAN_email
                Me.txtAuxIban.Text = .DAN_iban
                ' The IBAN box turns red when IbanBo rejects the stored value; otherwise it takes
                ' the telephone box's background. The same rule runs again on LostFocus, so the
                ' colour returns to normal once the value passes.
                Me.txtAuxIban.BackColor = IIf(IbanBo(.DAN_iban, True), Me.txtAuxTelef.BackColor, Color.Red)    'Colorejem si l'Iban és incorrecte
                Me.txtAuxTelef.Text = .DAN_telef
                '
                Me.txtIvRArrSit.Text = .DAN_IvRArrSit
                Me.lblArrendamentSituació.Text = mClsSiiTaulesDet.xDescripció("L6", Me.txtIvRArrSit.Text, "")     'Descripció
                Me.txtIvRArrRefCad.Text = .DAN_IvRArrRefCad
                'optNoExemptaTipus=tipus S1 / S2
                Me.txtIvRNoExemptaTipus.Text = .DAN_IvRNoExemptaTipus
                ' The flags are tested in priority order: NoSubjecta wins over Exempta, and the
                ' stored S1/S2 type is used only when neither is set. The exemption cause box is
                ' filled from the record only for an exempt record.
                If .DAN_IvRNoSubjecta Then
                    Me.optNoSubjecta.Checked = True
                Else
                    If .DAN_IvRExempta Then
                        Me.optExempta.Checked = True
                        Me.txtIvRCausaExempció.Text = .DAN_IvRCausaExempció
                        Me.lblCausaExempció.Text = mClsSiiTaulesDet.xDescripció("L9", Me.txtIvRCausaExempció.Text, "") 'Descripció de la causa d'exempció
                    Else
                        ' For example, "S1" checks optNoExempta, "S2" checks
                        ' optNoExemptaInvSubjPassiu, and any other value, empty included, leaves
                        ' both unchecked.
                        Me.optNoExempta.Checked = .DAN_IvRNoExemptaTipus & "" = "S1"
                        Me.optNoExemptaInvSubjPassiu.Checked = .DAN_IvRNoExemptaTipus & "" = "S2"
                    End If
                End If
                Me.txtIvRTipusFactura.Text = .DAN_IvRTipusFactura
                Me.lblTipusFactura_IvR.Text = mClsSiiTaulesDet.xDescripció("L2_EMI", Me.txtIvRTipusFactura.Text, "") 'Descripció del tipus de factura
                Me.txtIvRClauRègimEspecial.Text = .DAN_IvRClauRègimEspecial
                Me.lblClauRègimEspecial_IvR.Text = mClsSiiTaulesDet.xDescripció("L3.1", Me.txtIvRClauRègimEspecial.Text, "") 'Descripció de la clau de règim
                '
                Me.txtIvRTipusOperació.Text = .DAN_IvRTipusOperació
                Me.txtIvRDescripcióOperació.Text = .DAN_IvRDescripcióOperació
                Me.chkIvRFacturaEmesaPerTercers.Checked = .DAN_IvRFacturaEmesaPerTercers
                Me.chkIvRFactDispAdic3a6aGas.Checked = .DAN_IvRFactDispAdic3a6aGas
                Me.chkIvRFactSenseIdDestinArt6_1_d.Checked = .DAN_IvRFactSenseIdDestinArt6_1_d
                Me.chkIvRFactSimplArt7_2i7_3.Checked = .DAN_IvRFactSimplArt7_2i7_3
                '
                Me.chkIvSInversióSubjectePassiu.Checked = .DAN_IvSInversióSubjectePassiu
                Me.chkIvSFactSimplArt7_2i7_3.Checked = .DAN_IvSFactSimplArt7_2i7_3
                Me.txtIvSTipusFactura.Text = .DAN_IvSTipusFactura
                Me.txtIvSDescripcióOperació.Text = .DAN_IvSDescripcióOperació
                Me.lblTipusFactura_IvS.Text = mClsSiiTaulesDet.xDescripció("L2_RECI", Me.txtIvSTipusFactura.Text, "") 'Descripció del tipus
                Me.txtIvSClauRègimEspecial.Text = .DAN_IvSClauRègimEspecial
                Me.lblClauRègimEspecial_IvS.Text = mClsSiiTaulesDet.xDescripció("L3.2", Me.txtIvSClauRègimEspecial.Text, "") 'Descripció de la clau de règim
            End With

            'Mostra la llista de comptes associats a l'identificador fiscal
            zLlegirComptes()
            'Procés finalitzat ------------
            mCarregat = True

        Catch ex As Exception
            ' An error stops the rest of the loading and leaves mCarregat False, but the form
            ' still opens with whatever was filled before it.
            MsgBox(Me.Name & " _Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaArrendamentSituació_Click(sender As Object, e As EventArgs) Handles btnTriaArrendamentSituació.Click
        ' Unlike the other pickers, the returned code is assigned even when it is empty.
        ' zVerificarArrendamentSituació then refreshes the label from
        ' GwMissatges.TaulaArrendSituacions rather than from mClsSiiTaulesDet.
        Me.txtIvRArrSit.Text = TriaArrendamentSituació(Me.txtIvRArrSit.Text)
        zVerificarArrendamentSituació()
    End Sub

    Private Sub btnTriaCausaExempció_Click(sender As Object, e As EventArgs) Handles btnTriaCausaExempció.Click
        ' An empty return keeps the code and label as they were. On a pick, the label takes
        ' pbTriatDescripció, read straight after the call, instead of doing a second table lookup.
        Dim xRetorn As String = TriaClauSiiTaula("L9", Me.txtIvRCausaExempció.Text)
        If Len(xRetorn) > 0 Then
            Me.txtIvRCausaExempció.Text = Trim(xRetorn)
            Me.lblCausaExempció.Text = pbTriatDescripció
        End If
    End Sub

    Private Sub btnTriaReferènciaCadastral_Click(sender As Object, e As EventArgs) Handles btnTriaReferènciaCadastral.Click
        ' Only a non-empty result replaces the cadastral reference, so an empty result keeps the
        ' typed value.
        Dim xRetorn As String = ValteRen.TriaIvaRepRefCad(Me.txtIvRArrRefCad.Text)
        If xRetorn <> "" Then Me.txtIvRArrRefCad.Text = xRetorn
    End Sub

    Private Sub btnTriaRègimEspecial_IvR_Click(sender As Object, e As EventArgs) Handles btnTriaRègimEspecial_IvR.Click
        ' Uses table "L3.1". F1 in the text box calls this handler directly with Nothing
        ' arguments, which the handler never reads.
        Dim xRetorn As String = TriaClauSiiTaula("L3.1", Me.txtIvRClauRègimEspecial.Text)
        If Len(xRetorn) > 0 Then
            Me.txtIvRClauRègimEspecial.Text = Trim(xRetorn)
            Me.lblClauRègimEspecial_IvR.Text = pbTriatDescripció
        End If
    End Sub

    Private Sub btnTriaRègimEspecial_IvS_Click(sender As Object, e As EventArgs) Handles btnTriaRègimEspecial_IvS.Click
        ' "L3.2" serves the IvS regime key, as "L3.1" serves the IvR one. The picker and the
        ' LostFocus handler of each box use the same table.
        Dim xRetorn As String = TriaClauSiiTaula("L3.2", Me.txtIvSClauRègimEspecial.Text)
        If Len(xRetorn) > 0 Then
            Me.txtIvSClauRègimEspecial.Text = Trim(xRetorn)
            Me.lblClauRègimEspecial_IvS.Text = pbTriatDescripció
        End If
    End Sub

    Private Sub btnTriaTipusFactura_IvR_Click(sender As Object, e As EventArgs) Handles btnTriaTipusFactura_IvR.Click
        ' "L2_EMI" belongs to the IvR invoice type and "L2_RECI" to the IvS one. The picker and
        ' LostFocus use the same code for each box, so the label comes from the same table either
        ' way.
        Dim xRetorn As String = TriaClauSiiTaula("L2_EMI", Me.txtIvRTipusFactura.Text)
        If Len(xRetorn) > 0 Then
            Me.txtIvRTipusFactura.Text = Trim(xRetorn)
            Me.lblTipusFactura_IvR.Text = pbTriatDescripció
        End If
    End Sub

    Private Sub btnTriaTipusFactura_IvS_Click(sender As Object, e As EventArgs) Handles btnTriaTipusFactura_IvS.Click
        Dim xRetorn As String = TriaClauSiiTaula("L2_RECI", Me.txtIvSTipusFactura.Text)
        If Len(xRetorn) > 0 Then
            Me.txtIvSTipusFactura.Text = Trim(xRetorn)
            Me.lblTipusFactura_IvS.Text = pbTriatDescripció
        End If
    End Sub

    Private Sub btnTriaTipusIdentificador_Click(sender As Object, e As EventArgs) Handles btnTriaTipusIdentificador.Click
        Dim mResposta As String = ""
        mResposta = TriaClauSiiTaula("L4", Me.txtDadFisTipusId.Text)
        ' An empty return means nothing was picked, so the type and its label stay as they were.
        If Len(mResposta) > 0 Then
            Me.txtDadFisTipusId.Text = Trim(mResposta)
            Me.lblTipusIdentificador.Text = pbTriatDescripció
        End If
    End Sub

    Private Sub btnTriaTipusOperació_Click(sender As Object, e As EventArgs) Handles btnTriaTipusOperació.Click
        ' "TIP_OPE" feeds lblTipusOperació, which Load does not fill. It is set only by this
        ' picker or when the box loses focus.
        Dim xRetorn As String = TriaClauSiiTaula("TIP_OPE", Me.txtIvRTipusOperació.Text)
        If Len(xRetorn) > 0 Then
            Me.txtIvRTipusOperació.Text = Trim(xRetorn)
            Me.lblTipusOperació.Text = pbTriatDescripció
        End If
    End Sub

    Private Sub txtIvRArrSit_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRArrSit.KeyDown
        ' Key code 46 is Delete; it empties the whole situation code in one stroke.
        If e.KeyValue = 46 Then   'DELETE
            Me.txtIvRArrSit.Text = ""
        End If
    End Sub

    Private Sub txtIvRCausaExempció_LostFocus(sender As Object, e As EventArgs) Handles txtIvRCausaExempció.LostFocus
        ' The code is upper-cased before the lookup so that a code typed in lower case still finds
        ' its description.
        Me.txtIvRCausaExempció.Text = UCase(Me.txtIvRCausaExempció.Text)
        Me.lblCausaExempció.Text = mClsSiiTaulesDet.xDescripció("L9", Me.txtIvRCausaExempció.Text, "")
    End Sub

    Private Sub txtIvRClauRègimEspecial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRClauRègimEspecial.KeyDown
        ' Key 112 is F1. It opens the same picker as the button by calling the Click handler
        ' directly.
        If e.KeyValue = 112 Then 'TECLA F1 --> ajuda per triar
            Call btnTriaRègimEspecial_IvR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvRClauRègimEspecial_LostFocus(sender As Object, e As EventArgs) Handles txtIvRClauRègimEspecial.LostFocus
        Me.txtIvRClauRègimEspecial.Text = UCase(Me.txtIvRClauRègimEspecial.Text)
        Me.lblClauRègimEspecial_IvR.Text = mClsSiiTaulesDet.xDescripció("L3.1", Me.txtIvRClauRègimEspecial.Text, "")
    End Sub

    Private Sub txtIvRNoExemptaTipus_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRNoExemptaTipus.KeyDown
        ' The text is cleared last because unchecking an option raises its CheckedChanged handler,
        ' which would write "S1" or "S2" back into this box.
        If e.KeyValue = 46 Then ' Delete
            Me.optNoExempta.Checked = False
            Me.optNoExemptaInvSubjPassiu.Checked = False
            Me.txtIvRNoExemptaTipus.Text = ""
        End If
    End Sub

    Private Sub txtIvRTipusFactura_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRTipusFactura.KeyDown
        If e.KeyValue = 112 Then 'TECLA F1 --> ajuda per triar
            Call btnTriaTipusFactura_IvR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvRTipusFactura_LostFocus(sender As Object, e As EventArgs) Handles txtIvRTipusFactura.LostFocus
        Me.txtIvRTipusFactura.Text = UCase(Me.txtIvRTipusFactura.Text)
        Me.lblTipusFactura_IvR.Text = mClsSiiTaulesDet.xDescripció("L2_EMI", Me.txtIvRTipusFactura.Text, "")
    End Sub

    Private Sub txtIvRTipusOperació_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvRTipusOperació.KeyDown
        If e.KeyValue = 112 Then 'TECLA F1 --> ajuda per triar
            Call btnTriaTipusOperació_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvRTipusOperació_LostFocus(sender As Object, e As EventArgs) Handles txtIvRTipusOperació.LostFocus
        Me.txtIvRTipusOperació.Text = UCase(Me.txtIvRTipusOperació.Text)
        Me.lblTipusOperació.Text = mClsSiiTaulesDet.xDescripció("TIP_OPE", Me.txtIvRTipusOperació.Text, "")
    End Sub

    Private Sub txtIvSClauRègimEspecial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvSClauRègimEspecial.KeyDown
        If e.KeyValue = 112 Then 'TECLA F1 --> ajuda per triar
            Call btnTriaRègimEspecial_IvS_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvSClauRègimEspecial_LostFocus(sender As Object, e As EventArgs) Handles txtIvSClauRègimEspecial.LostFocus
        Me.txtIvSClauRègimEspecial.Text = UCase(Me.txtIvSClauRègimEspecial.Text)
        Me.lblClauRègimEspecial_IvS.Text = mClsSiiTaulesDet.xDescripció("L3.2", Me.txtIvSClauRègimEspecial.Text, "")
    End Sub

    Private Sub txtIvSTipusFactura_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIvSTipusFactura.KeyDown
        If e.KeyValue = 112 Then 'TECLA F1 --> ajuda per triar
            Call btnTriaTipusFactura_IvS_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtIvSTipusFactura_LostFocus(sender As Object, e As EventArgs) Handles txtIvSTipusFactura.LostFocus
        Me.txtIvSTipusFactura.Text = UCase(Me.txtIvSTipusFactura.Text)
        Me.lblTipusFactura_IvS.Text = mClsSiiTaulesDet.xDescripció("L2_RECI", Me.txtIvSTipusFactura.Text, "")
    End Sub

    Private Sub comboProvíncies_SelectedValueChanged(sender As Object, e As EventArgs) Handles comboProvíncies.SelectedValueChanged
        ' Once loaded, choosing a province writes its code into the postal code only when the
        ' first two characters differ. For example, postal code "08001" with province "17" becomes
        ' "17", while "17001" with "17" is left alone.
        If mCarregat Then If Microsoft.VisualBasic.Left(Me.txtDadFisCodiPostal.Text, 2) <> Me.comboProvíncies.SelectedValue Then Me.txtDadFisCodiPostal.Text = Me.comboProvíncies.SelectedValue      'Assigna nomès si cal (evita error de camps "en canvi")
    End Sub

    Private Sub comboClaves_SelectedValueChanged(sender As Object, e As EventArgs) Handles comboClaves.SelectedValueChanged
        ' Once loaded, any change of the key combo copies its value into txtDadFisClave, including
        ' a change that zVerificarClave makes from the text box.
        If mCarregat Then Me.txtDadFisClave.Text = Me.comboClaves.SelectedValue      'Assigna nomès si cal (evita error de camps "en canvi")
    End Sub

    Private Sub txtDadFisClave_LostFocus(sender As Object, e As EventArgs) Handles txtDadFisClave.LostFocus
        Me.txtDadFisClave.Text = UCase(Me.txtDadFisClave.Text)
        ' The combo is re-selected only when the typed key differs from the combo's value, which
        ' avoids a needless SelectedValueChanged round trip.
        If Me.txtDadFisClave.Text <> Me.comboClaves.SelectedValue Then zVerificarClave()         'Notifica només si és necessari
    End Sub

    Private Sub txtDadFisCodiPostal_LostFocus(sender As Object, e As EventArgs) Handles txtDadFisCodiPostal.LostFocus
        ' The province is re-synchronised only for country "ES", and only when the postal-code
        ' prefix disagrees with the selected province.
        If Me.txtDadFisPaís.Text = "ES" And Microsoft.VisualBasic.Left(Me.txtDadFisCodiPostal.Text, 2) <> Me.comboProvíncies.SelectedValue Then zVerificarProvíncia()   'Fixa provincia en canviar CP, només si és Espanya
    End Sub

    Private Sub zLlegirComptes()
        ' A blank identifier clears the grid and skips the database. Otherwise the accounts with
        ' that identifier are read into a new DataTable.
        If Trim(Me.txtDadFisNif.Text) = "" Then
            Me.dgvComptes.DataSource = Nothing
            Exit Sub
        End If
        '== Carrega les dades a la taula temporal
        Using Conn As New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexió)
        Conn.Open()
        '== Instruccio SQL per generar la primera taula
        Dim SQLSt As String = "SELECT ComCodi, ComDescripció" &
                              " FROM Comptes" &
                              " Where ComNif = ?" &
                              " Order by ComCodi"
        Dim mAdaptador As New System.Data.OleDb.OleDbDataAdapter(SQLSt, Conn)
        ' OleDb parameters are positional, so this value binds to the single ? in the query and
        ' the name "@ComNif" is only a label.
        mAdaptador.SelectCommand.Parameters.AddWithValue("@ComNif", Me.txtDadFisNif.Text)
        Dim mContenidor As New System.Data.DataTable
        mAdaptador.Fill(mContenidor)
        Me.dgvComptes.DataSource = mContenidor

        ' Headers are hidden and both columns are sized to their content. The names "ComCodi" and
        ' "ComDescripció" must match the SELECT list for these lookups to find the columns.
        Me.dgvComptes.ColumnHeadersVisible = False
        With Me.dgvComptes.Columns("ComCodi")
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
        With Me.dgvComptes.Columns("ComDescripció")
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
        End Using

    End Sub

    Private Sub btnTriaPaís_Click(sender As Object, e As EventArgs) Handles btnTriaPaís.Click
        Call zTriaPaís()
    End Sub

    Private Sub txtDadFisPaís_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDadFisPaís.KeyDown
        ' F1 in the country box opens the same picker as btnTriaPaís.
        If e.KeyValue = 112 Then Call zTriaPaís()
    End Sub

    Private Sub zTriaPaís()
        ' A non-empty pick replaces the country and refreshes its name label. The province combo
        ' is not re-evaluated here, only in Load or when the postal code loses focus.
        Dim xSel As String = ValteRen.TriaPaís(Me.txtDadFisPaís.Text)
        If xSel <> "" Then
            Me.txtDadFisPaís.Text = xSel
            zVerificarPaís()
        End If
    End Sub

    Private Sub txtDadFisPaís_LostFocus(sender As Object, e As EventArgs) Handles txtDadFisPaís.LostFocus
        ' The country code is trimmed and upper-cased, so "es " becomes "ES", the exact form that
        ' zVerificarProvíncia and txtDadFisCodiPostal_LostFocus compare against.
        Me.txtDadFisPaís.Text = UCase(Trim(Me.txtDadFisPaís.Text))
        zVerificarPaís()
    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Try
            Dim mComprovarIban As String

            'Verifica dades -----------------------------------------------------------
            Me.txtAuxIban.Text = Trim(Me.txtAuxIban.Text)
            If Me.txtAuxIban.Text <> "" Then
                ' The check digits are recomputed from the country (first two characters) and the
                ' account part (from the fifth character on), and the result must equal the first
                ' four characters. For "ES91...", dcIBAN("ES", rest) has to return "ES91". On a
                ' mismatch the user is asked to confirm, and any answer other than Yes leaves the
                ' form open without saving.
                mComprovarIban = dcIBAN(Microsoft.VisualBasic.Left(Me.txtAuxIban.Text, 2), Mid(Me.txtAuxIban.Text, 5))
                If mComprovarIban <> Microsoft.VisualBasic.Left(Me.txtAuxIban.Text, 4) Then
                    If MsgBox(Trad("El codi bancari no sembla correcte,{ES}El código bancario no parece correcto,", "", True) & fCR(1) &
                              Trad("Segur que voler sortir i desar el registre ?{ES}Seguro que desea salir y guardar el registro ?", "", True),
                              MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
                End If
            End If

            'Carrega a classe i desa  -----------------------------------------------------------
            With mClsDadesFiscals
                ' Every control is copied back, mostly trimmed; the observations, the telephone
                ' and the two operation descriptions are kept as typed. The S1/S2 type and the
                ' exemption cause are saved whichever option is checked.
                .DadFisNif = Trim(Me.txtDadFisNif.Text)
                .DadFisTipusId = Trim(Me.txtDadFisTipusId.Text)
                .DadFisNom = Trim(Me.txtDadFisNom.Text)
                .DadFisCarrer = Trim(Me.txtDadFisCarrer.Text)
                .DadFisPoblació = Trim(Me.txtDadFisPoblació.Text)
                .DadFisCodiPostal = Trim(Me.txtDadFisCodiPostal.Text)
                .DadFisPaís = Trim(Me.txtDadFisPaís.Text)
                .DadFisClave = Trim(Me.txtDadFisClave.Text)
                .DadFisObservacions = Me.txtDadFisObservacions.Text
                .DAN_bic = Trim(Me.txtAuxBic.Text)
                .DAN_contact = Trim(Me.txtAuxContacte.Text)
                .DAN_email = Trim(Me.txtAuxEmail.Text)
                .DAN_iban = Trim(Me.txtAuxIban.Text)
                .DAN_telef = Me.txtAuxTelef.Text
                '
                .DAN_IvRArrSit = Trim(Me.txtIvRArrSit.Text)
                .DAN_IvRArrRefCad = Trim(Me.txtIvRArrRefCad.Text)
                ' The options are stored as separate flags. Load rebuilds the selection from them
                ' in the order NoSubjecta, Exempta, then the S1/S2 type.
                .DAN_IvRNoSubjecta = Me.optNoSubjecta.Checked
                .DAN_IvRExempta = Me.optExempta.Checked
                .DAN_IvRCausaExempció = Trim(Me.txtIvRCausaExempció.Text)
                .DAN_IvRNoExemptaTipus = Trim(Me.txtIvRNoExemptaTipus.Text)
                .DAN_IvRTipusFactura = Trim(Me.txtIvRTipusFactura.Text)
                .DAN_IvRClauRègimEspecial = Trim(Me.txtIvRClauRègimEspecial.Text)
                .DAN_IvRTipusOperació = Trim(Me.txtIvRTipusOperació.Text)
                .DAN_IvRDescripcióOperació = Me.txtIvRDescripcióOperació.Text
                .DAN_IvRFacturaEmesaPerTercers = Me.chkIvRFacturaEmesaPerTercers.Checked
                .DAN_IvRFactDispAdic3a6aGas = Me.chkIvRFactDispAdic3a6aGas.Checked
                .DAN_IvRFactSenseIdDestinArt6_1_d = Me.chkIvRFactSenseIdDestinArt6_1_d.Checked
                .DAN_IvRFactSimplArt7_2i7_3 = Me.chkIvRFactSimplArt7_2i7_3.Checked
                '
                .DAN_IvSInversióSubjectePassiu = Me.chkIvSInversióSubjectePassiu.Checked
                .DAN_IvSTipusFactura = Trim(Me.txtIvSTipusFactura.Text)
                .DAN_IvSDescripcióOperació = Me.txtIvSDescripcióOperació.Text
                .DAN_IvSClauRègimEspecial = Trim(Me.txtIvSClauRègimEspecial.Text)
                .DAN_IvSFactSimplArt7_2i7_3 = Me.chkIvSFactSimplArt7_2i7_3.Checked
                ' Saves through LaActual. The form closes only if Desar and all the copies above
                ' finish without an exception; otherwise the message is shown and the edits stay
                ' on screen.
                .Desar(LaActual, Nothing)
            End With

            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " _Sortir" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtAuxIban_LostFocus(sender As Object, e As EventArgs) Handles txtAuxIban.LostFocus
        ' Spaces and hyphens are stripped and letters upper-cased before IbanBo colours the box.
        ' For example, "es91 2100-0418" becomes "ES9121000418".
        Me.txtAuxIban.Text = UCase(Replace(Me.txtAuxIban.Text, " ", ""))     'Elimina espais
        Me.txtAuxIban.Text = Replace(Me.txtAuxIban.Text, "-", "")            'Elimina guions
        Me.txtAuxIban.BackColor = IIf(IbanBo(Me.txtAuxIban.Text, True), Me.txtAuxTelef.BackColor, Color.Red)    'Colorejem si l'Iban és incorrecte
    End Sub

    Private Sub txtAuxBic_LostFocus(sender As Object, e As EventArgs) Handles txtAuxBic.LostFocus
        ' The BIC gets the same clean-up as the IBAN, but no validation and no colour.
        Me.txtAuxBic.Text = UCase(Replace(Me.txtAuxBic.Text, " ", ""))     'Elimina espais
        Me.txtAuxBic.Text = Replace(Me.txtAuxBic.Text, "-", "")            'Elimina guions
    End Sub

    Private Sub txtDadFisTipusId_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDadFisTipusId.KeyDown
        If e.KeyValue = 112 Then 'TECLA F1 --> ajuda per triar
            Call btnTriaTipusIdentificador_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtDadFisTipusId_LostFocus(sender As Object, e As EventArgs) Handles txtDadFisTipusId.LostFocus
        ' Trimmed and upper-cased before the "L4" lookup, which is the same form btnSortir saves.
        Me.txtDadFisTipusId.Text = UCase(Trim(Me.txtDadFisTipusId.Text))
        Me.lblTipusIdentificador.Text = mClsSiiTaulesDet.xDescripció("L4", Me.txtDadFisTipusId.Text, "")
    End Sub

    ''' <summary>
    ''' These four handlers are wired to CheckedChanged, so each runs when its option is checked and
    ''' also when it is unchecked, including when Load sets Checked. The last one to run decides
    ''' whether the exemption-cause controls are visible and what the S1/S2 box holds.
    ''' </summary>
    Private Sub optNoExempta_Click(sender As Object, e As EventArgs) Handles optNoExempta.CheckedChanged
        'Deshabilita txtCausaExempció
        Me.txtIvRCausaExempció.Visible = False : Me.btnTriaCausaExempció.Visible = False : Me.lblCausaExempció.Visible = False
        ' Writes the type value that Load maps back to this option.
        Me.txtIvRNoExemptaTipus.Text = "S1"
    End Sub

    Private Sub optNoExemptaInvSubjPassiu_Click(sender As Object, e As EventArgs) Handles optNoExemptaInvSubjPassiu.CheckedChanged
        'Deshabilita txtCausaExempció
        Me.txtIvRCausaExempció.Visible = False : Me.btnTriaCausaExempció.Visible = False : Me.lblCausaExempció.Visible = False
        Me.txtIvRNoExemptaTipus.Text = "S2"
    End Sub

    Private Sub optExempta_Click(sender As Object, e As EventArgs) Handles optExempta.CheckedChanged
        'Activa txtCausaExempció
        Me.txtIvRCausaExempció.Visible = True : Me.btnTriaCausaExempció.Visible = True : Me.lblCausaExempció.Visible = True
        ' Only this option shows the cause box, its picker and its label; it also empties the
        ' S1/S2 type.
        Me.txtIvRNoExemptaTipus.Text = ""
    End Sub

    Private Sub optNoSubjecta_Click(sender As Object, e As EventArgs) Handles optNoSubjecta.CheckedChanged
        'Deshabilita txtCausaExempció
        Me.txtIvRCausaExempció.Visible = False : Me.btnTriaCausaExempció.Visible = False : Me.lblCausaExempció.Visible = False
        Me.txtIvRNoExemptaTipus.Text = ""
    End Sub

    Private Sub zVerificarClave()
        ' Selects the key combo row whose ClaveCodi equals the text. Once loaded, the resulting
        ' SelectedValueChanged copies the combo value back into txtDadFisClave.
        Me.comboClaves.SelectedValue = Me.txtDadFisClave.Text
    End Sub

    Private Sub zVerificarProvíncia()
        ' For Spain, the province follows the first two characters of the postal code, so "08001"
        ' selects "08". The combo is enabled only when the postal code is empty or exactly two
        ' characters long, so a full code fixes the province. For other countries the selection is
        ' cleared and the combo disabled.
        If Me.txtDadFisPaís.Text = "ES" Then
            Me.comboProvíncies.SelectedValue = Microsoft.VisualBasic.Left(Me.txtDadFisCodiPostal.Text, 2)   'Fixa el lookup amb les 2 primeres del CP
            Me.comboProvíncies.Enabled = (Len(Me.txtDadFisCodiPostal.Text) = 2) Or (Me.txtDadFisCodiPostal.Text = "")   'Activa/deshabilita el combo segons si hi ha un camp núm. disponible
        Else
            Me.comboProvíncies.SelectedValue = ""
            Me.comboProvíncies.Enabled = False
        End If
    End Sub

    Private Sub zVerificarPaís()
        With mClsPaís
            .Carregar(Me.txtDadFisPaís.Text)
            ' The Catalan name is shown when pbIdiomaActual is "CA" or "AN", and the Spanish one
            ' otherwise. IIf reads both properties in either case.
            Me.lblPaísNom.Text = IIf(pbIdiomaActual = "CA" Or pbIdiomaActual = "AN", .PaiNomCA, .PaiNomES)
        End With
    End Sub

    Private Sub zVerificarArrendamentSituació()
        ' Rows.Find searches on the table's primary key, so TaulaArrendSituacions needs one or
        ' Find throws.
        Dim mDataRow As DataRow = GwMissatges.TaulaArrendSituacions.Rows.Find(Me.txtIvRArrSit.Text)
        If IsNothing(mDataRow) Then
            ' An unknown non-empty code shows "??????" in red, while an empty code just blanks the
            ' label.
            If Trim(Me.txtIvRArrSit.Text) = "" Then
                Me.lblArrendamentSituació.Text = ""
            Else
                Me.lblArrendamentSituació.Text = "??????"
                Me.lblArrendamentSituació.ForeColor = Color.Red
            End If
        Else
            ' Mid from position 3 drops the first two characters of ArrendSitNom, so "1-Name"
            ' shows "Name". The colour is set back to dim grey, replacing the red of an earlier
            ' unknown code.
            Me.lblArrendamentSituació.Text = Mid(mDataRow("ArrendSitNom"), 3)
            Me.lblArrendamentSituació.ForeColor = Color.DimGray
        End If
    End Sub


End Class
