''' <summary>
''' Edits one fixed-asset depreciation record held in a clsGwAmortCap instance, chosen by mAcId,
''' which the caller sets before the form is shown. Loading waits until the first Activated event.
''' It fills the controls from the record, looks up the account, cost-centre and supplier names, and
''' then locks fields through zBloquejarControls. Edits flow back into the same instance: the lookup
''' helpers write codes onto it at once, and Desar copies every control onto it and persists it.
''' Desar runs from Save-and-close and also when the start date, acquisition value, months or annual
''' percentage lose focus.
''' </summary>
Public Class frmAmortitzacio

    ''' <summary>
    ''' Key of the record to load. It must be assigned before the form first activates, because
    ''' zCarregarAmort reads it only then and again when checking for depreciation lines.
    ''' </summary>
    Public mAcId As Long
    ''' <summary>
    ''' Shared by every handler. The lookup helpers set account and cost-centre codes on it straight
    ''' away, so it holds form edits before Desar copies the rest.
    ''' </summary>
    Private mClsAmortCap As New clsGwAmortCap
    ''' <summary>
    ''' Set True in Load and cleared on the first Activated event, so later re-activations don't
    ''' reload the record and overwrite unsaved edits.
    ''' </summary>
    Private mPrimeraActivacio As Boolean

#Region "Declaració Funcions Formulari"

    ''' <summary>
    ''' Activated fires every time the form regains focus; the flag limits loading to once. Loading
    ''' here rather than in Load means both combos already hold their items when zCarregarAmort
    ''' assigns SelectedIndex, which would throw on an empty list.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mPrimeraActivacio = True Then
            mPrimeraActivacio = False
            zCarregarAmort()
        End If
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the current geometry under the form name, so the next Load restores it.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    End Sub

    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter (character 13) is swallowed and replaced by a Tab keystroke, so Enter moves to the
        ' next control instead of acting on the current one.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

#End Region

    Private Sub frmAmortitzacio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mPrimeraActivacio = True
        Try
            ' Restores the saved geometry under the form name. Width and height also receive the
            ' form's MinimumSize and the main menu form's size.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Me.Width = FormSettingWidth(Me.Name, 800, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
            Me.Height = FormSettingHeight(Me.Name, 400, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)

            Me.Text = Trad(6600.002, "Fitxa d'immobilitzat")
            ' Translates captions of top-level controls whose Tag is not empty, using the tag as
            ' key and the current text as fallback. Only controls whose name starts with grp or
            ' pan (any case) have their children visited, and only one level deep.
            For Each cnt In Me.Controls
                If cnt.tag <> "" Then cnt.text = Trad(cnt.tag, cnt.text)
                If LCase(Strings.Left(cnt.name, 3)) = "grp" Or LCase(Strings.Left(cnt.name, 3)) = "pan" Then
                    For Each cntp In cnt.Controls
                        If cntp.tag <> "" Then cntp.text = Trad(cntp.tag, cntp.text)
                    Next
                End If
            Next

            ' Item order matters: the selected index is stored as ACTipusAmort, and index 1 is the
            ' declining type in zBloquejarControls and comboTipusAmort_LostFocus.
            comboTipusAmort.Items.Clear()
            comboTipusAmort.Items.Add(Trad("Percentatge constant{ES}Porcentaje constante", "Percentatge constant"))
            comboTipusAmort.Items.Add(Trad("Decreixent{ES}Degresiva", "Decreixent"))
            comboTipusAmort.Text = comboTipusAmort.Items.Item(0)

            ' The index is stored as ACTipusDespesa and must line up with the Select Case in
            ' ComboTipusDespesa_SelectedValueChanged; index 0 is the custom entry with no preset.
            ComboTipusDespesa.Items.Clear()
            ComboTipusDespesa.Items.Add(Trad("Personalitzat{ES}Personalizado"))
            ComboTipusDespesa.Items.Add(Trad("Edificis i Contruccions (400 mesos al 3%){ES}Edificios y Contrucciones (400 mesos al 3%)", "Edificis i Contruccions (400 mesos al 3%)"))
            ComboTipusDespesa.Items.Add(Trad("Instal·lacions (120 mesos al 10%){ES}Instalaciones (120 meses al 10%)", "Instal·lacions (120 mesos al 10%)"))
            ComboTipusDespesa.Items.Add(Trad("Mobiliari (120 mesos al 10%){ES}Mobiliario (120 meses al 10%)", "Mobiliari (120 mesos al 10%)"))
            ComboTipusDespesa.Items.Add(Trad("Utillatge (120 mesos al 10%){ES}Utillaje (120 meses al 10%)", "Utillatge (120 mesos al 10%)"))
            ComboTipusDespesa.Items.Add(Trad("Maquinària (100 mesos al 12%){ES}Maquinária (100 meses al 12%)", "Maquinaria (100 mesos al 12%)"))
            ComboTipusDespesa.Items.Add(Trad("Elements de transport (75 mesos al 16%){ES}Elementos de transporte (75 meses al 16%)", "Elements de transport (75 mesos al 16%)"))
            ComboTipusDespesa.Items.Add(Trad("Equips i programes informàtics (48 mesos al 25%){ES}Equipos y programas informàticos (48 meses al 25%)", "Equips i programes informàtics (48 mesos al 25%)"))
            ComboTipusDespesa.Text = ComboTipusDespesa.Items.Item(0)

            ' Cost-centre controls appear only with this option. Loading and save validation test
            ' the same flag before touching the cost centre.
            txtACCentreCost.Visible = LaActual.OpcióCostos
            lblCentreCost.Visible = LaActual.OpcióCostos
            btnTriaCentreCost.Visible = LaActual.OpcióCostos
            lblCentreCost2.Visible = LaActual.OpcióCostos

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaProveidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaProveidor.Click
        Try
            Dim xNif As String
            xNif = TriaDadesFiscals(txtACProveidorNif.Text)
            If xNif <> "" Then
                txtACProveidorNif.Text = xNif
                txtACProveidorNif.Focus()
                SendKeys.Send("{TAB}")
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & "btnTriaProveidor_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zCarregarAmort()
        Try
            ' A fresh instance discards any earlier state before Carregar fills it for mAcId.
            mClsAmortCap = New clsGwAmortCap
            mClsAmortCap.Carregar(LaActual, mAcId, Nothing)
            With mClsAmortCap
                txtAmortCapId.Text = mAcId
                txtACProveidorNif.Text = .ACProveidorNIF
                txtACDescripcioBe.Text = .ACDescripcioBe
                ' Concatenating with an empty string turns a Nothing result into empty text, so an
                ' empty date shows as a blank box.
                txtACData.Text = DataBuidaToNull(.ACData) & ""
                txtACIniciAmortitzacio.Text = DataBuidaToNull(.ACIniciAmortitzacio) & ""
                txtACDocument.Text = .ACDocument
                chkBaixa.Checked = .ACBaixa
                txtACDescripcioBe.Text = .ACDescripcioBe
                txtACValorAdquisicio.Text = Format(.ACValorAdquisicio, "#,0.00")
                ' Assigning SelectedIndex raises the change events. An index past the item list
                ' throws, and the catch reports it, leaving the remaining fields unfilled.
                comboTipusAmort.SelectedIndex = .ACTipusAmort
                ComboTipusDespesa.SelectedIndex = .ACTipusDespesa
                txtACCompteAmortAcum.Text = .ACCompteAmortAcum
                txtACCompteDespesa.Text = .ACCompteDespesa
                txtACCompteImmob.Text = .ACCompteImmob

                lbACTotalAmort.Text = Format(.ACTotalAmortitzat, "#,0.00")
                ' Pending amount is acquisition value minus total amortised, e.g. 10,000.00 −
                ' 2,500.00 shows 7,500.00.
                lbACPendent.Text = Format(.ACValorAdquisicio - .ACTotalAmortitzat, "#,0.00")

                ' These run after ComboTipusDespesa.SelectedIndex is set, because that assignment
                ' fires the preset handler that overwrites months and percent; the stored values
                ' win.
                txtACMesos.Text = .ACMesos
                txtACPercentAnual.Text = .ACPercentAnual
                txtACImportBaixa.Text = .ACImportBaixa
                txtACDataBaixa.Text = DataBuidaToNull(.ACDataBaixa) & ""
                txtACCentreCost.Text = .ACCentreCost
                chkACFinalitzada.Checked = .ACFinalitzada
                Dim xFinalPrevist As Date
                xFinalPrevist = .FinalPrevist
                ' The predicted end date shows blank when it equals the empty-date value
                ' pbDataBuida.
                txtFinalPrevit.Text = IIf(xFinalPrevist = pbDataBuida, "", xFinalPrevist)

            End With
            ' Besides filling the labels, each helper writes the trimmed code back onto
            ' mClsAmortCap.
            zMostrarNomCompteAmortAcum(Trim(txtACCompteAmortAcum.Text))
            zMostrarNomCompteDespesa(Trim(txtACCompteDespesa.Text))
            zMostrarNomCompteImmob(Trim(txtACCompteImmob.Text))
            If LaActual.OpcióCostos Then zMostrarNomCentreCost(Trim(txtACCentreCost.Text))

            ' A stored supplier name takes precedence; only a blank one triggers a lookup by NIF.
            If mClsAmortCap.ACProveidorNom = "" Then
                Dim xDades As New clsGwDadesFiscals
                xDades.Carregar(LaActual, txtACProveidorNif.Text, Nothing)
                lblProveidor.Text = xDades.DadFisNom
            Else
                lblProveidor.Text = mClsAmortCap.ACProveidorNom
            End If
            ' Locking runs last so it sees the loaded write-off flag and any existing depreciation
            ' lines.
            zBloquejarControls()
        Catch ex As Exception
            MsgBox("zCarregarAmort" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Works in two layers. First, every editable field follows chkBaixa: read-only or disabled
    ''' when written off, and GrpBaixa shown only then. Second, for an asset that isn't written off
    ''' but already has a depreciation line (ADId not 0), dates, value and both combos are frozen.
    ''' Because the first layer re-enables everything, a later call after unchecking restores the
    ''' editable state.
    ''' </summary>
    Private Sub zBloquejarControls()
        Try
            txtACData.ReadOnly = chkBaixa.Checked
            btnCalendariACData.Enabled = Not chkBaixa.Checked
            txtACIniciAmortitzacio.ReadOnly = chkBaixa.Checked
            btnCalendariACIniciAmortitzacio.Enabled = Not chkBaixa.Checked
            txtACValorAdquisicio.ReadOnly = chkBaixa.Checked
            ComboTipusDespesa.Enabled = Not chkBaixa.Checked
            comboTipusAmort.Enabled = Not chkBaixa.Checked
            txtACMesos.ReadOnly = chkBaixa.Checked
            txtACPercentAnual.ReadOnly = chkBaixa.Checked
            txtACDocument.ReadOnly = chkBaixa.Checked
            txtACProveidorNif.ReadOnly = chkBaixa.Checked
            btnTriaProveidor.Enabled = Not chkBaixa.Checked
            txtACDescripcioBe.ReadOnly = chkBaixa.Checked
            txtACCompteAmortAcum.ReadOnly = chkBaixa.Checked
            btnTriaCompteAmortAcum.Enabled = Not chkBaixa.Checked
            txtACCompteDespesa.ReadOnly = chkBaixa.Checked
            btnTriaCompteDespesa.Enabled = Not chkBaixa.Checked
            txtACCentreCost.ReadOnly = chkBaixa.Checked
            btnTriaCentreCost.Enabled = Not chkBaixa.Checked
            GrpBaixa.Visible = chkBaixa.Checked
            If chkBaixa.Checked = False Then
                Dim xDet As New clsGWAmortDet
                ' The latest depreciation line for this record; an ADId of 0 means none exists, so
                ' nothing extra is locked.
                xDet = mClsAmortCap.UltimaAmortitzacio(LaActual, mAcId, "ADID")
                If xDet.ADId <> 0 Then
                    txtACData.ReadOnly = True
                    btnCalendariACData.Enabled = False
                    txtACIniciAmortitzacio.ReadOnly = True
                    btnCalendariACIniciAmortitzacio.Enabled = False
                    txtACValorAdquisicio.ReadOnly = True
                    ComboTipusDespesa.Enabled = False
                    comboTipusAmort.Enabled = False
                    ' With the constant-percentage type, months and percent stay editable even
                    ' after lines exist.
                    If mClsAmortCap.ACTipusAmort = 1 Then       'degresiva
                        txtACMesos.ReadOnly = True
                        txtACPercentAnual.ReadOnly = True
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " zBloquejarControls" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order: both dates, the write-off date only when chkBaixa is checked, then the
    ''' three accounts, then the cost centre when enabled. The first failure focuses its field and
    ''' stops. The form closes only if Desar returns True.
    ''' </summary>
    Private Sub btnDesar_i_Sortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesar_i_Sortir.Click
        If Not IsDate(txtACData.Text) Then
            MsgBox(Trad("Data incorrecta{ES}Fecha incorrecta"))
            txtACData.Focus()
            Exit Sub
        End If

        If Not IsDate(txtACIniciAmortitzacio.Text) Then
            MsgBox(Trad("Data incorrecta{ES}Fecha incorrecta"))
            txtACIniciAmortitzacio.Focus()
            Exit Sub
        End If
        If chkBaixa.Checked Then
            If Not IsDate(txtACDataBaixa.Text) Then
                MsgBox(Trad("Data incorrecta{ES}Fecha incorrecta"))
                txtACDataBaixa.Focus()
                Exit Sub
            End If
        End If
        If Not zComprovarCompte(txtACCompteImmob.Text, False, True, "", "", True) Then txtACCompteImmob.Focus() : Exit Sub
        If Not zComprovarCompte(txtACCompteAmortAcum.Text, False, True, "", "", True) Then txtACCompteAmortAcum.Focus() : Exit Sub
        If Not zComprovarCompte(txtACCompteDespesa.Text, False, True, "", "", True) Then txtACCompteDespesa.Focus() : Exit Sub
        If LaActual.OpcióCostos Then
            If Not zComprovarCentre(txtACCentreCost.Text, False, True, "") Then txtACCentreCost.Focus() : Exit Sub
        End If
        If Desar() Then Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the result of the record's own Desar. Any exception is reported and leaves the
    ''' result False, so the form stays open.
    ''' </summary>
    Private Function Desar() As Boolean
        Desar = False
        Try
            With mClsAmortCap
                .ACDocument = txtACDocument.Text
                .ACProveidorNIF = txtACProveidorNif.Text
                .ACDescripcioBe = txtACDescripcioBe.Text
                ' An invalid date becomes pbDataBuida rather than an error, because this also runs
                ' from LostFocus handlers with no prior validation.
                If IsDate(txtACData.Text) Then
                    .ACData = txtACData.Text
                Else
                    .ACData = pbDataBuida
                End If
                If IsDate(txtACIniciAmortitzacio.Text) Then
                    .ACIniciAmortitzacio = txtACIniciAmortitzacio.Text
                Else
                    .ACIniciAmortitzacio = pbDataBuida
                End If
                .ACValorAdquisicio = txtACValorAdquisicio.Text
                .ACTipusAmort = comboTipusAmort.SelectedIndex
                .ACTipusDespesa = ComboTipusDespesa.SelectedIndex
                .ACCompteAmortAcum = txtACCompteAmortAcum.Text
                .ACCompteDespesa = txtACCompteDespesa.Text
                .ACBaixa = chkBaixa.Checked
                .ACFinalitzada = chkACFinalitzada.Checked
                .ACCentreCost = txtACCentreCost.Text
                .ACMesos = txtACMesos.Text
                .ACPercentAnual = txtACPercentAnual.Text
                ' The supplier name comes from the label, so whatever name was last looked up is
                ' what gets stored.
                .ACProveidorNom = lblProveidor.Text

                ' Write-off date and amount are kept only while chkBaixa is checked; otherwise
                ' they are cleared to the empty date and 0 on save.
                If chkBaixa.Checked Then
                    If IsDate(txtACDataBaixa.Text) Then
                        .ACDataBaixa = txtACDataBaixa.Text
                    Else
                        .ACDataBaixa = pbDataBuida
                    End If
                    .ACImportBaixa = txtACImportBaixa.Text
                Else
                    .ACDataBaixa = pbDataBuida
                    .ACImportBaixa = 0
                End If

                Desar = .Desar(LaActual)

                ' After saving, the predicted end date and the pending amount are reread from the
                ' object, so value or months edits show at once.
                Dim xFinalPrevist As Date
                xFinalPrevist = .FinalPrevist
                txtFinalPrevit.Text = IIf(xFinalPrevist = pbDataBuida, "", xFinalPrevist)
                lbACPendent.Text = Format(.ACValorAdquisicio - .ACTotalAmortitzat, "#,0.00")
            End With
        Catch ex As Exception
            MsgBox("frmAmortitzacio.Desar " & fCR(1) & Trad("Error al desar els valors{ES}Error al guardar los valores") & fCR(2) & ex.Message)
        End Try
    End Function

    Private Sub btnTriaCompteImmob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteImmob.Click
        Try
            ' With an empty box the picker starts from prefix "20". A choice is applied only when
            ' it is non-empty and differs from the current code, so cancelling changes nothing.
            Dim xCompte As String = TriaCompte(IIf(txtACCompteImmob.Text = "", "20", txtACCompteImmob.Text))
            If xCompte <> txtACCompteImmob.Text And xCompte <> "" Then
                txtACCompteImmob.Text = xCompte
                zMostrarNomCompteImmob(xCompte)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & "btnTriaCompteImmob_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnTriaCompteAmortAcum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteAmortAcum.Click
        Try
            ' Same pattern as the fixed-asset account, starting from prefix "28" when empty.
            Dim xCompte As String = TriaCompte(IIf(txtACCompteAmortAcum.Text = "", "28", txtACCompteAmortAcum.Text))
            If xCompte <> txtACCompteAmortAcum.Text And xCompte <> "" Then
                txtACCompteAmortAcum.Text = xCompte
                zMostrarNomCompteAmortAcum(xCompte)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & "btnTriaCompteAmortAcum_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtACCompteImmob_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtACCompteImmob.LostFocus
        zMostrarNomCompteImmob(Trim(txtACCompteImmob.Text))
    End Sub

    ''' <summary>
    ''' The code is written onto the record before the lookup, so an unknown code is still kept. The
    ''' account is loaded through the record's ClsComptabilitat. An empty ComCodi afterwards means
    ''' not found, and the label shows question marks.
    ''' </summary>
    Private Sub zMostrarNomCompteImmob(ByVal xCodi As String)
        mClsAmortCap.ACCompteImmob = xCodi
        mClsAmortCap.ClsCompteImmob.Carregar(mClsAmortCap.ClsComptabilitat, xCodi, Nothing)
        If mClsAmortCap.ClsCompteImmob.ComCodi <> "" Then
            lblCompteImmob.Text = mClsAmortCap.ClsCompteImmob.ComDescripció
        Else
            lblCompteImmob.Text = "???????????????????"
        End If
    End Sub

    Private Sub txtACCompteAmortAcum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtACCompteAmortAcum.LostFocus
        zMostrarNomCompteAmortAcum(Trim(txtACCompteAmortAcum.Text))
    End Sub

    ''' <summary>
    ''' Same pattern as zMostrarNomCompteImmob, for the accumulated depreciation account.
    ''' </summary>
    Private Sub zMostrarNomCompteAmortAcum(ByVal xCodi As String)
        mClsAmortCap.ACCompteAmortAcum = xCodi
        mClsAmortCap.ClsCompteAmortAcum.Carregar(mClsAmortCap.ClsComptabilitat, xCodi, Nothing)
        If mClsAmortCap.ClsCompteAmortAcum.ComCodi <> "" Then
            lblCompteAmortAcum.Text = mClsAmortCap.ClsCompteAmortAcum.ComDescripció
        Else
            lblCompteAmortAcum.Text = "???????????????????"
        End If
    End Sub

    ''' <summary>
    ''' Repeats the steps of zMostrarNomCompteDespesa inline, on the untrimmed picker result,
    ''' starting from prefix "68".
    ''' </summary>
    Private Sub btnTriaCompteDespesa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteDespesa.Click
        Try
            Dim xCompte As String = TriaCompte(IIf(txtACCompteDespesa.Text = "", "68", txtACCompteDespesa.Text))
            If xCompte <> txtACCompteDespesa.Text And xCompte <> "" Then
                txtACCompteDespesa.Text = xCompte
                mClsAmortCap.ACCompteDespesa = xCompte
                mClsAmortCap.ClsCompteDespesa.Carregar(mClsAmortCap.ClsComptabilitat, xCompte, Nothing)
                If mClsAmortCap.ClsCompteDespesa.ComCodi <> "" Then
                    lblCompteDespesa.Text = mClsAmortCap.ClsCompteDespesa.ComDescripció
                Else
                    lblCompteDespesa.Text = "???????????????????"
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & "btnTriaComptedespesa_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtACComptedespesa_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtACCompteDespesa.LostFocus
        zMostrarNomCompteDespesa(Trim(txtACCompteDespesa.Text))
    End Sub

    ''' <summary>
    ''' Same pattern as zMostrarNomCompteImmob, for the expense account.
    ''' </summary>
    Private Sub zMostrarNomCompteDespesa(ByVal xCodi As String)
        mClsAmortCap.ACCompteDespesa = xCodi
        mClsAmortCap.ClsCompteDespesa.Carregar(mClsAmortCap.ClsComptabilitat, xCodi, Nothing)
        If mClsAmortCap.ClsCompteDespesa.ComCodi <> "" Then
            lblCompteDespesa.Text = mClsAmortCap.ClsCompteDespesa.ComDescripció
        Else
            lblCompteDespesa.Text = "???????????????????"
        End If
    End Sub

    Private Sub txtACProveidorNif_LostFocus(sender As Object, e As System.EventArgs) Handles txtACProveidorNif.LostFocus
        ' The NIF is uppercased and trimmed before lookup. The resulting name goes to the label,
        ' which Desar later stores as ACProveidorNom.
        txtACProveidorNif.Text = UCase(Trim(txtACProveidorNif.Text))
        Dim xDades As New clsGwDadesFiscals
        xDades.Carregar(LaActual, txtACProveidorNif.Text, Nothing)
        lblProveidor.Text = xDades.DadFisNom
    End Sub

    Private Sub btnCalendariACData_Click(sender As Object, e As System.EventArgs) Handles btnCalendariACData.Click
        ' The calendar opens on the current date, or today if the box is not a date. A result
        ' equal to the default DateTime leaves the text unchanged.
        Dim vData As DateTime = Nothing
        If IsDate(txtACData.Text) Then vData = txtACData.Text Else vData = Today
        vData = Calendari(vData)
        If vData <> Nothing Then
            txtACData.Text = vData
        End If
    End Sub


    Private Sub txtACData_LostFocus(sender As Object, e As System.EventArgs) Handles txtACData.LostFocus
        txtACData.Text = ComprovarDates(txtACData, True)
    End Sub

    Private Sub txtACIniciAmortitzacio_LostFocus(sender As Object, e As System.EventArgs) Handles txtACIniciAmortitzacio.LostFocus
        txtACIniciAmortitzacio.Text = ComprovarDates(txtACIniciAmortitzacio, True)
        ' Unlike the acquisition date, a start-date change is saved as soon as focus leaves.
        Desar()
    End Sub

    Private Sub btnCalendariACIniciAmortitzacio_Click(sender As Object, e As System.EventArgs) Handles btnCalendariACIniciAmortitzacio.Click
        Dim vData As DateTime = Nothing
        If IsDate(txtACIniciAmortitzacio.Text) Then vData = txtACIniciAmortitzacio.Text Else vData = Today
        vData = Calendari(vData)
        If vData <> Nothing Then
            txtACIniciAmortitzacio.Text = vData
            ' Saved only when a date was actually picked.
            Desar()
        End If
    End Sub


    Private Sub btnTriaCentreCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCentreCost.Click
        Try
            ' The picker starts from the current code, with no default prefix.
            Dim xCentre As String = TriaCentre(txtACCentreCost.Text)

            If xCentre <> txtACCentreCost.Text And xCentre <> "" Then
                txtACCentreCost.Text = xCentre
                zMostrarNomCentreCost(txtACCentreCost.Text)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & "btnTriaCentreCost_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtACCentreCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtACCentreCost.LostFocus
        zMostrarNomCentreCost(Trim(txtACCentreCost.Text))
    End Sub

    ''' <summary>
    ''' Same pattern as the account helpers, with not-found detected by an empty CenCodi.
    ''' </summary>
    Private Sub zMostrarNomCentreCost(ByVal xCodi As String)
        mClsAmortCap.ACCentreCost = xCodi
        mClsAmortCap.ClsCentreCost.Carregar(mClsAmortCap.ClsComptabilitat, xCodi, Nothing)

        If mClsAmortCap.ClsCentreCost.CenCodi <> "" Then
            lblCentreCost.Text = mClsAmortCap.ClsCentreCost.CenDescripció
        Else
            lblCentreCost.Text = "???????????????????"
        End If
    End Sub

    ''' <summary>
    ''' Fills months and annual percent from the chosen preset; index 0 resets both to 0. Each pair
    ''' satisfies percent = 1200 / months, e.g. 1200 / 75 = 16. It also fires when zCarregarAmort
    ''' sets the index, which is why stored values are loaded afterwards.
    ''' </summary>
    Private Sub ComboTipusDespesa_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles ComboTipusDespesa.SelectedValueChanged
        Select Case ComboTipusDespesa.SelectedIndex
            Case 0
                txtACMesos.Text = 0
                txtACPercentAnual.Text = 0
            Case 1 'Edificis I Contruccions (mesos 400, % 3)
                txtACMesos.Text = 400
                txtACPercentAnual.Text = 3
            Case 2 'Installacions (mesos 120, % 10)
                txtACMesos.Text = 120
                txtACPercentAnual.Text = 10
            Case 3 'Mobiliari  (mesos 120, % 10)
                txtACMesos.Text = 120
                txtACPercentAnual.Text = 10
            Case 4 'Utillatge (mesos 120, % 10)
                txtACMesos.Text = 120
                txtACPercentAnual.Text = 10
            Case 5 'Maquinária (mesos 100, % 12)
                txtACMesos.Text = 100
                txtACPercentAnual.Text = 12
            Case 6 'Elements de transport (mesos 75, % 16)
                txtACMesos.Text = 75
                txtACPercentAnual.Text = 16
            Case 7 'Equips i programes informàtics(mesos 48, % 25)
                txtACMesos.Text = 48
                txtACPercentAnual.Text = 25
        End Select
    End Sub

    Private Sub txtACPercentAnual_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtACPercentAnual.KeyPress
    End Sub


    Private Sub txtACValorAdquisicio_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtACValorAdquisicio.LostFocus
        ' Normalised through PuntToComa, then formatted with thousands separators and two decimals
        ' (culture separators apply). The record is then saved immediately.
        txtACValorAdquisicio.Text = Format(CDbl(PuntToComa(txtACValorAdquisicio.Text, False)), "#,0.00")
        Desar()
    End Sub

    Private Sub txtACMesos_LostFocus(sender As Object, e As System.EventArgs) Handles txtACMesos.LostFocus
        ' Months become an integer with thousands grouping. The percent is then derived as 1200 /
        ' months, rounded to 2 decimals, so 12 months of that percent make 100% a year: 36 months
        ' gives 33.33, 48 gives 25.
        txtACMesos.Text = Format(CInt(PuntToComa(txtACMesos.Text, False)), "#,0")
        If IsNumeric(txtACMesos.Text) Then txtACPercentAnual.Text = Math.Round(Divideix(1200, txtACMesos.Text), 2)
        Desar()
    End Sub

    Private Sub txtACPercentAnual_LostFocus(sender As Object, e As System.EventArgs) Handles txtACPercentAnual.LostFocus
        ' Only formats and saves; months stay as entered, so they no longer follow 1200 / percent
        ' after a manual percent edit.
        txtACPercentAnual.Text = Format(CDbl(PuntToComa(txtACPercentAnual.Text, False)), "#,0.00")
        Desar()
    End Sub

    ''' <summary>
    ''' Click fires on user interaction, not when zCarregarAmort sets Checked, which is why loading
    ''' calls zBloquejarControls itself.
    ''' </summary>
    Private Sub chkBaixa_Click(sender As Object, e As System.EventArgs) Handles chkBaixa.Click
        zBloquejarControls()
    End Sub

    Private Sub txtACImportBaixa_LostFocus(sender As Object, e As System.EventArgs) Handles txtACImportBaixa.LostFocus
        ' Only formatted here; the amount is stored by the next Desar, and only while chkBaixa is
        ' checked.
        txtACImportBaixa.Text = Format(CDbl(PuntToComa(txtACImportBaixa.Text, False)), "#,0.00")
    End Sub

    Private Sub btnCalendariACDataBaixa_Click(sender As Object, e As System.EventArgs) Handles btnCalendariACDataBaixa.Click
        ' Same calendar pattern as the other dates, with no immediate save.
        Dim vData As DateTime = Nothing
        If IsDate(txtACDataBaixa.Text) Then vData = txtACDataBaixa.Text Else vData = Today
        vData = Calendari(vData)
        If vData <> Nothing Then
            txtACDataBaixa.Text = vData
        End If
    End Sub

    Private Sub comboTipusAmort_LostFocus(sender As Object, e As System.EventArgs) Handles comboTipusAmort.LostFocus
        ' The warning appears every time focus leaves the combo while the declining type (index 1)
        ' is selected.
        If comboTipusAmort.SelectedIndex = 1 Then
            MsgBox(Trad("Avís, no tots els immobilitzats poden ser decreixents, consultar amb el vostre assessor{ES}Aviso, no todos los inmovilizados pueden ser degresivos, consultar con su asesor"))
        End If
    End Sub

End Class
