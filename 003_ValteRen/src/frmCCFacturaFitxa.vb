' Shows one invoice, identified by mFacId, with its effects (numbered instalments with due date,
' amount, payment form, situation and bank data) and lets the user edit and save them. Load
' configures the grid and the currency controls, then calls zCarregarFactura, which builds a fresh
' clsGwCCFactura and refills every control and grid row from it. Adding, editing and deleting
' effects each change the data first and then reload through zCarregarFactura. The lookup handlers
' write codes into mClsFactura at once, while saving copies every text box into it, calls Desar
' and closes. Closing compares the typed total with the effects' sum, and entering a grid cell
' lists the collections and remittances of that effect.
Imports System.Data.OleDb

Public Class frmCCFacturaFitxa

  ''' <summary>
  ''' Read by zCarregarFactura during Load, so it must be set before the form is shown.
  ''' </summary>
  Public mFacId As Long
  ''' <summary>
  ''' Replaced by a new instance on every zCarregarFactura call, so codes written into it by the
  ''' lookup handlers are lost on a reload unless they were saved first.
  ''' </summary>
  Public mClsFactura As New clsGwCCFactura
  ''' <summary>
  ''' Set True in Load and cleared on the first Activated event.
  ''' </summary>
  Public mPrimeraActivació As Boolean
  ''' <summary>
  ''' Once True, zCarregarFactura keeps the editing controls enabled even when the invoice already
  ''' has an accounting entry (FacAsdIdDet non-zero).
  ''' </summary>
  Public mModificar As Boolean

  Private Sub frmCCFacturaFitxa_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
    If mPrimeraActivació Then
      mPrimeraActivació = False
    End If
  End Sub
  ''' <summary>
  ''' Window geometry is stored before the total check, so it is saved even when the close is then
  ''' cancelled.
  ''' </summary>
  Private Sub frmCCFacturaFitxa_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    'Forms
    FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

    ' lblTotal holds the effects' sum as of the last reload. With a total of 1.000,00 and effects
    ' adding up to 999,99 the user is asked, and answering No cancels the close. This also runs
    ' after btnDesar_i_Sortir has already called Desar, so cancelling keeps the form open but does
    ' not undo the save.
    If CDbl(PuntToComa(txtFacImportTotal.Text, False)) <> CDbl(PuntToComa(lblTotal.Text, False)) Then
      Dim xMessage As String
      xMessage = "El total de la factura no coincideix amb la suma de seus efectes." & fCR(1) & "Segur que voleu donar per vàlida la factura ?"
      xMessage &= "{ES}El total de la factura no coincide con la suma de sus efectos." & fCR(1) & "Seguro que desea dar por válida la factura ?"
      xMessage = Trad(xMessage, "", False)
      e.Cancel = (MsgBox(xMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.No)
    End If

  End Sub
  Private Sub frmCCFacturaFitxa_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
    ' Enter (character code 13) is swallowed and turned into a Tab, so Enter moves to the next
    ' control instead of triggering a default button.
    If Asc(e.KeyChar) = Keys.Enter Then
      e.Handled = True
      SendKeys.Send("{TAB}")
    End If
  End Sub
  ''' <summary>
  ''' Order matters: the grid columns are created and named before zCarregarFactura runs, because
  ''' the loader and the other handlers look columns up by name.
  ''' </summary>
  Private Sub frmCCFacturaFitxa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    Try

      mPrimeraActivació = True
      mModificar = False

      'Moneda
      lblImpDivisa.Visible = LaActual.OpcióDivisa
      txtFacDivisa.Visible = LaActual.OpcióDivisa
      txtFacImportTotalDivisa.Visible = LaActual.OpcióDivisa
      btnTriaDivisa.Visible = LaActual.OpcióDivisa
      lblTotalDivisa.Visible = LaActual.OpcióDivisa
      lblDivisa.Visible = LaActual.OpcióDivisa
      lblMonedaActual.Text = "€"

      'pOSICIÓ I DIMENSIONS DEL FORMULARI
      Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
      Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
      Width = FormSettingWidth(Name, 1000, 800, pbXmax)
      Height = FormSettingHeight(Name, 600, 400, pbYmax)

      Text = Trad(Tag, "", True)
      ' Each control with a non-empty Tag gets its text from Trad. Only one nested level is
      ' visited, and only for containers whose name starts with "grp" in any case.
      For Each Controll As Object In Controls
        If Controll.tag <> "" Then Controll.text = Trad(Controll.tag, Controll.text, False)
        If LCase(Strings.Left(Controll.name, 3)) = "grp" Then
          For Each Controll2 As Object In Controll.Controls
            If Controll2.tag <> "" Then Controll2.text = Trad(Controll2.tag, Controll2.text, False)
          Next Controll2
        End If
      Next Controll

      ToolTip1.SetToolTip(btnRefresh, Trad("Actualitzar{ES}Actualizar", "", False))

      ' The grid is unbound. Its 12 columns are set up by index below, in exactly the order
      ' zCarregarFactura passes values to Rows.Add, so the two must be changed together.
      dgv1.Rows.Clear()
      With dgv1
        .ColumnCount = 12
        .EnableHeadersVisualStyles = False
        .RowTemplate.Height = 18
        .RowHeadersWidth = 22
      End With

      'CONFIGURACIÓ DEL DATAGRID
      Dim c As Byte = 0

      'c=0
      With dgv1.Columns(c)
        .Name = "CarFacturaEfecte"
        .HeaderText = "Núm."
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .DefaultCellStyle.Format = "0"
        .Width = 40
      End With
      c += 1

      With dgv1.Columns(c)
        .Name = "CarVenciment"
        .HeaderText = Trad(80, "Venciment", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Format = "dd/MM/yyyy"
        .Width = 70
      End With
      c += 1

      With dgv1.Columns(c)
        .Name = "CarImport"
        .HeaderText = Trad(11, "Import", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .DefaultCellStyle.Format = "#,0.00"
        .Width = 80
      End With
      c += 1

      With dgv1.Columns(c)
        .Name = "CarImportDivisa"
        .HeaderText = Trad(11, "Import", False) & " divisa"
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .DefaultCellStyle.Format = "#,0.00"
        .Width = 80
        ' The header of this column is later rewritten with the currency code by the loader and by
        ' txtFacDivisa_LostFocus.
        .Visible = LaActual.OpcióDivisa
      End With
      c += 1

      With dgv1.Columns(c)
        .Name = "CarFormaPaga"
        .HeaderText = "FP"
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .Width = 23
      End With
      c += 1

      With dgv1.Columns(c)
        .Name = "CarSituació"
        .HeaderText = "Sit"
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .Width = 23
      End With
      c += 1

      With dgv1.Columns(c)
        .Name = "CarDataSituació"
        .HeaderText = Trad("Data situació{ES}Fecha situación", "", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Format = "dd/MM/yyyy"
        .Width = 70
      End With
      c += 1

      With dgv1.Columns(c)
        .Name = "CarObservacions"
        .HeaderText = Trad(82, "Observacions", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 200
      End With
      c += 1

      With dgv1.Columns(c)
        .Name = "CarIbanPrefix"
        .HeaderText = "IBAN"
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .Width = 40
      End With
      c += 1

      With dgv1.Columns(c)
        .Name = "CarCCBanc"
        .HeaderText = "C.C. " & Trad(81, "Banc", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .Width = 135
      End With
      c += 1

      With dgv1.Columns(c)
        .Name = "CarBic"
        .HeaderText = "BIC"
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .Width = 92
      End With
      c += 1

      ' The last column, index 11, is hidden and carries the effect id. The edit, delete and
      ' cell-enter handlers read it to know which effect the row is.
      dgv1.Columns(c).Name = "CarId"
      dgv1.Columns(c).Visible = False

      'CAPÇALERA ---------------------------------------------
      For Each Columna As DataGridViewColumn In dgv1.Columns
        'cabecera
        Columna.HeaderCell.Style.ForeColor = Color.Navy
      Next Columna

      zCarregarFactura()

    Catch ex As Exception

      ' Any failure in the setup above skips the rest, including loading the invoice, and only
      ' shows the message.
      MsgBox("frmCCFacturaFitxa_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

    End Try

  End Sub


  ''' <summary>
  ''' An empty result from TriaAgent is ignored. Otherwise the agent is reloaded with the invoice's
  ''' accounting context, and the box shows FacAgent as it stands after loading.
  ''' </summary>
  Private Sub btnTriaAgent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaAgent.Click

    Dim xAgent As String
    xAgent = TriaAgent(txtFacAgent.Text)
    If xAgent <> "" Then
      With mClsFactura
        .FacAgent = xAgent
        .ClsAgent.Carregar(.ClsComptabilitat, xAgent)
        txtFacAgent.Text = .FacAgent
        lblAgentNom.Text = .ClsAgent.AgNom
      End With
    End If

  End Sub
  Private Sub txtFacAgent_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFacAgent.KeyDown
    If e.KeyCode = Keys.F1 Then Call btnTriaAgent_Click(sender, e)
  End Sub
  ''' <summary>
  ''' The agent is reloaded only when the trimmed text differs from the model. A blank box is
  ''' accepted and loaded as an empty code.
  ''' </summary>
  Private Sub txtFacAgent_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacAgent.LostFocus
    txtFacAgent.Text = Trim(txtFacAgent.Text)
    If txtFacAgent.Text <> mClsFactura.FacAgent Then
      With mClsFactura
        .FacAgent = txtFacAgent.Text
        .ClsAgent.Carregar(.ClsComptabilitat, .FacAgent)
        txtFacAgent.Text = .FacAgent
        lblAgentNom.Text = .ClsAgent.AgNom
      End With
    End If
  End Sub

  Private Sub btnTriaClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaClient.Click

    Dim xClient As String
    xClient = TriaCompte(txtFacClient.Text)
    ' Both conditions are needed: an unchanged code skips the reload, and an empty return keeps
    ' the current client.
    If xClient <> txtFacClient.Text And xClient <> "" Then
      txtFacClient.Text = xClient
      mClsFactura.FacClient = xClient
      mClsFactura.ClsClient.Carregar(mClsFactura.ClsComptabilitat, xClient, Nothing)
      lblClientNom.Text = mClsFactura.ClsClient.ComDescripció
    End If

  End Sub
  Private Sub txtFacClient_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFacClient.KeyDown
    If e.KeyCode = Keys.F1 Then Call btnTriaClient_Click(sender, e)
  End Sub
  Private Sub txtFacClient_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacClient.LostFocus
    txtFacClient.Text = Trim(txtFacClient.Text)
    If txtFacClient.Text <> mClsFactura.FacClient Then
      mClsFactura.FacClient = txtFacClient.Text
      mClsFactura.ClsClient.Carregar(mClsFactura.ClsComptabilitat, txtFacClient.Text, Nothing)
      lblClientNom.Text = mClsFactura.ClsClient.ComDescripció
    End If
  End Sub

  Private Sub btnTriaDescompte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaDescompte.Click

    Dim xCta As String
    xCta = TriaCompte(txtFacDescompte.Text)
    ' Only a differing result is checked here, so unlike the client lookup an empty return
    ' replaces a non-empty code.
    If xCta <> txtFacDescompte.Text Then
      txtFacDescompte.Text = xCta
      mClsFactura.FacDescompte = xCta
      mClsFactura.ClsDescompte.Carregar(mClsFactura.ClsComptabilitat, xCta, Nothing)
      lblDescompteNom.Text = mClsFactura.ClsDescompte.ComDescripció
    End If

  End Sub
  Private Sub txtFacDescompte_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFacDescompte.KeyDown
    If e.KeyCode = Keys.F1 Then Call btnTriaDescompte_Click(sender, e)
  End Sub
  Private Sub txtFacDescompte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacDescompte.LostFocus
    txtFacDescompte.Text = Trim(txtFacDescompte.Text)
    If txtFacDescompte.Text <> mClsFactura.FacDescompte Then
      mClsFactura.FacDescompte = txtFacDescompte.Text
      mClsFactura.ClsDescompte.Carregar(mClsFactura.ClsComptabilitat, txtFacDescompte.Text, Nothing)
      lblDescompteNom.Text = mClsFactura.ClsDescompte.ComDescripció
    End If
  End Sub

  Private Sub btnTriaDivisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaDivisa.Click
    Dim xDivisa As String
    xDivisa = TriaDivisa(txtFacDivisa.Text)
    If xDivisa <> txtFacDivisa.Text Then
      txtFacDivisa.Text = xDivisa
      mClsFactura.FacDivisa = xDivisa
      ' Focusing the box means its LostFocus later upper-cases the code and renames the currency
      ' column.
      txtFacDivisa.Focus()
    End If
  End Sub
  Private Sub txtFacDivisa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFacDivisa.KeyDown
    If e.KeyCode = Keys.F1 Then Call btnTriaDivisa_Click(sender, e)
  End Sub
  Private Sub txtFacDivisa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacDivisa.LostFocus
    ' Input like " usd " becomes "USD" and the column header becomes the "Import" text followed by
    ' "USD", or by "divisa" when the box is blank. The model gets this value only when saving.
    txtFacDivisa.Text = UCase(Trim(txtFacDivisa.Text))
    dgv1.Columns("CarImportDivisa").HeaderText = Trad(11, "Import", False) & " " & IIf(txtFacDivisa.Text = "", "divisa", txtFacDivisa.Text)
  End Sub

  Private Sub btnModificarFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarFactura.Click

    Dim xNomOpció As String
    ' Both "CA" and "AN" get the Catalan text, and any other language gets the Spanish one.
    If pbIdiomaActual = "CA" Or pbIdiomaActual = "AN" Then
      xNomOpció = "Atenció!! La modificació d'aquests efectes " & fCR(1) & _
                  "no quedarà reflectida en cap assentament comptable!" & fCR(1) & _
                  "Penseu a fer doncs les correccions oportunes a la comptabilitat." & fCR(2) & _
                  "Voleu modificar les dades de la factura ?"
    Else
      xNomOpció = "Atención!! La modificación de estos efectos " & fCR(1) & _
                  "no quedará reflejada en ningún asiento contable!" & fCR(1) & _
                  "Piense pués en realizar las correcciones oportunas en la contabilidad." & fCR(2) & _
                  "Desea modificar los datos de la factura ?"
    End If
    ' DefaultButton2 makes No the default answer. On Yes, mModificar keeps these controls enabled
    ' across later reloads, although the loader itself only switches date, total and client.
    If MsgBox(xNomOpció, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
      mModificar = True
      dtpFacData.Enabled = True
      txtFacImportTotal.Enabled = True
      txtFacImportTotalDivisa.Enabled = True
      txtFacDivisa.Enabled = True
      btnTriaDivisa.Enabled = True
      txtFacClient.Enabled = True
      btnTriaClient.Enabled = True
      btnEliminarFactura.Visible = True
      btnModificarFactura.Visible = False
      btnEliminarEfecte.Visible = True
      btnModificarEfecte.Visible = True
      btnNouEfecte.Visible = True
    End If

  End Sub

  Private Sub txtFacImportTotal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacImportTotal.GotFocus
    With txtFacImportTotal
      ' Selecting everything lets a typed value replace the old amount.
      .SelectAll()
    End With
  End Sub
  Private Sub txtFacImportTotal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacImportTotal.LostFocus
    With txtFacImportTotal
      ' Re-formats as "0.00" without thousands separators, while the loader shows "#,0.00".
      ' PuntToComa handles the decimal separator typed by the user.
      .Text = Format(CDbl(PuntToComa(.Text, True)), "0.00")
    End With
  End Sub
  Private Sub txtFacImportTotalDivisa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacImportTotalDivisa.GotFocus
    With txtFacImportTotalDivisa
      .SelectAll()
    End With
  End Sub
  Private Sub txtFacImportTotalDivisa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacImportTotalDivisa.LostFocus
    With txtFacImportTotalDivisa
      .Text = Format(CDbl(PuntToComa(.Text, True)), "0.00")
    End With
  End Sub

  ''' <summary>
  ''' Rebuilds the whole screen from the database. It is the single refresh path used after load,
  ''' refresh and every effect change, so header edits not yet saved are overwritten.
  ''' </summary>
  Private Sub zCarregarFactura()

    Try

      dgv1.Rows.Clear()

      mClsFactura = New clsGwCCFactura
      mClsFactura.Carregar(LaActual, mFacId)

      With mClsFactura
        lblFacId.Text = mFacId
        txtFacSerie.Text = .FacSerie
        txtFacNúmero.Text = .FacNúmero
        dtpFacData.Value = .FacData
        txtFacImportTotal.Text = Format(.FacImportTotal, "#,0.00")
        ' "#,#.##" turns an amount of 0 into an empty string, which is why saving maps a blank box
        ' back to 0.
        txtFacImportTotalDivisa.Text = Format(.FacImportTotalDivisa, "#,#.##")
        txtFacDivisa.Text = .FacDivisa
        dgv1.Columns("CarImportDivisa").HeaderText = Trad(11, "Import", False) & " " & IIf(txtFacDivisa.Text = "", "divisa", txtFacDivisa.Text)
        ' These labels show sums computed by the invoice class; lblTotal is the value the close
        ' check compares with the typed total.
        lblTotal.Text = Format(.xEfectesSuma, "#,0.00")
        lblPendent.Text = Format(.xEfectesSumaPendents, "#,0.00")
        lblTotalDivisa.Text = Format(.xEfectesSumaDivisa, "#,0.00")
        lblDivisa.Text = txtFacDivisa.Text
        txtFacClient.Text = .FacClient
        lblClientNom.Text = .ClsClient.ComDescripció
        lblSaldoClient.Text = Format(.ClsClient.ComSaldoFinal, "#,0.00")
        txtFacDescompte.Text = .FacDescompte
        txtFacGrup.Text = .FacGrup
        txtFacAgent.Text = .FacAgent
        lblAgentNom.Text = .ClsAgent.AgNom
        txtFacGerent.Text = .FacGerent
        txtFacObservacions.Text = .FacObservacions

        ' Editable when the invoice has no accounting entry or the user confirmed modification.
        ' For example, FacAsdIdDet = 57 with mModificar False disables date, total and client,
        ' hides the effect buttons and shows only Modificar and Consultar assentament.
        Dim xEnabled As Boolean = (.FacAsdIdDet = 0) Or mModificar

        dtpFacData.Enabled = xEnabled
        txtFacImportTotal.Enabled = xEnabled
        txtFacClient.Enabled = xEnabled
        btnTriaClient.Enabled = xEnabled

        btnComptabilitzarFactura.Visible = xEnabled
        btnConsultarAssentament.Visible = (.FacAsdIdDet > 0)
        btnEliminarFactura.Visible = xEnabled
        btnModificarFactura.Visible = Not xEnabled
        btnEliminarEfecte.Visible = xEnabled
        btnModificarEfecte.Visible = xEnabled
        btnNouEfecte.Visible = xEnabled

      End With

      ' The effects collection has to be loaded explicitly before ColEfectes is read. The Rows.Add
      ' arguments follow the column indexes set up in Load, ending with the hidden CarId.
      mClsFactura.CarregarEfectesColecció()
      For Each xEfecte As clsGwCCEfecte In mClsFactura.ColEfectes
        With xEfecte
          dgv1.Rows.Add(.CarFacturaEfecte, .CarVenciment, .CarImport, .CarImportDivisa, .CarFormaPaga, .CarSituació, .CarDataSituació, .CarObservacions, .CarIbanPrefix, .CarCCBanc, .CarBic, .CarId)
        End With
      Next xEfecte

    Catch ex As Exception

      ' A failure part-way leaves the grid and controls partly filled.
      MsgBox("zCarregarFactura" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

    End Try

  End Sub

  Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
    zCarregarFactura()
  End Sub

  Private Sub btnModificarEfecte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarEfecte.Click
    ' Shared with btnNouEfecte_Click, which calls zModificarEfecte after selecting the new row.
    zModificarEfecte()
  End Sub
  ''' <summary>
  ''' Edits the current row's effect in a modal dialog, then reloads the whole invoice whether or
  ''' not the dialog saved anything, so sums and rows stay in step.
  ''' </summary>
  Private Sub zModificarEfecte()

    Try

      If Not IsNothing(dgv1.CurrentRow) Then
        Dim xFrm As New frmCCEfecte
        With xFrm
          .mCarId = CLng(dgv1.CurrentRow.Cells("CarId").Value)
          .mClsComptabilitat = LaActual
          .ShowDialog()
        End With
        zCarregarFactura()
      End If

    Catch ex As Exception

      MsgBox("frmCCFacturaFitxa.zModificarEfecte" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

    End Try

  End Sub

  Private Sub btnEliminarEfecte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarEfecte.Click

    Try

      ' No confirmation is asked here; the selected effect is deleted through a new clsGwCCEfecte
      ' that carries only its id, and the invoice is reloaded.
      If Not IsNothing(dgv1.CurrentRow) Then
        Dim xEfecte As New clsGwCCEfecte
        With xEfecte
          .CarId = dgv1.CurrentRow.Cells("CarId").Value
          .Eliminar(LaActual, True, True)
        End With
        zCarregarFactura()
      End If

    Catch ex As Exception

      MsgBox("btnEliminarEfecte_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

    End Try

  End Sub

  Private Sub btnNouEfecte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNouEfecte.Click

    Dim xEfecte As New clsGwCCEfecte

    Try

      ' The new effect number is the highest number in the grid plus one. Rows numbered 1, 2 and 4
      ' give 5, and an empty grid gives 1.
      Dim xNou As Integer = 0
      For Each dgvr As DataGridViewRow In dgv1.Rows
        If dgvr.Cells("CarFacturaEfecte").Value > xNou Then xNou = dgvr.Cells("CarFacturaEfecte").Value
      Next dgvr

      'CREAR EFECTE NOU
      With xEfecte
        .Buidar()
        xNou += 1
        .ClsFactura = mClsFactura
        .CarDataSituació = Today
        .CarFactura = mClsFactura.FacId
        .CarFacturaEfecte = xNou
        .CarVenciment = Today
        ' The effect is created before the reload so that it appears in the grid and can be found
        ' below by its number.
        .CrearNouEfecte()
        zCarregarFactura()

        'POSAR A EDICIÓ EL NOU EFECTE
        For Each Fila As DataGridViewRow In dgv1.Rows
          ' The new row is selected by number and opened for editing. If no row carries that
          ' number after the reload, no editor opens.
          If Fila.Cells("CarFacturaEfecte").Value = xNou Then
            dgv1.CurrentCell = dgv1(dgv1.Columns("CarFacturaEfecte").Index, Fila.Index)
            zModificarEfecte()
            Exit For
          End If
        Next Fila
      End With

    Catch ex As Exception

      MsgBox("btnNouEfecte_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

    End Try

  End Sub

  Private Sub btnDesar_i_Sortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesar_i_Sortir.Click

    Try

      ' Every editable field is copied from the controls into the model, including codes already
      ' set by the lookup handlers, so the text boxes are the final source.
      With mClsFactura
        .FacSerie = txtFacSerie.Text
        .FacNúmero = txtFacNúmero.Text
        .FacData = dtpFacData.Value
        .FacClient = txtFacClient.Text
        .FacDescompte = txtFacDescompte.Text
        .FacGrup = txtFacGrup.Text
        .FacImportTotal = txtFacImportTotal.Text
        .FacAgent = txtFacAgent.Text
        .FacObservacions = txtFacObservacions.Text
        .FacDivisa = txtFacDivisa.Text
        ' A blank currency amount, which is how the loader shows 0, is saved as 0.
        If Trim(txtFacImportTotalDivisa.Text) = "" Then
          .FacImportTotalDivisa = 0
        Else
          .FacImportTotalDivisa = txtFacImportTotalDivisa.Text
        End If
        .FacGerent = txtFacGerent.Text
        .Desar(LaActual)
        ' Close runs FormClosing, which may still ask about a total mismatch; the invoice is
        ' already saved at that point.
        Close()
      End With

    Catch ex As Exception

      MsgBox("frmCCFacturaFitxa.btnSortir_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

    End Try

  End Sub

  Private Sub btnEliminarFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarFactura.Click

    Dim xMessage As String
    xMessage = Trad("Voleu esborrar aquesta Factura i tots els seus venciments ?{ES}Desea borrar esta Factura y todos sus vencimientos ?", "", False)
    If MsgBox(xMessage, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
      ' The form closes only when Eliminar reports success; otherwise it stays open on the same
      ' invoice.
      If mClsFactura.Eliminar(LaActual, False) Then Call Close()
    End If

  End Sub

  Private Sub btnComptabilitzarFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComptabilitzarFactura.Click
    Dim xMessage As String
    xMessage = Trad("Aquesta funció encara no està operativa{ES}Esta función todavia no está operativa", "", False)
    MsgBox(xMessage, MsgBoxStyle.Exclamation)
  End Sub

  Private Sub btnConsultarAssentament_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultarAssentament.Click

    ' Without an accounting entry (id below 1) there is nothing to show.
    If mClsFactura.FacAsdIdDet < 1 Then Exit Sub

    Dim xFrm As New frmAssentamentFitxa
    With xFrm
      .mAsdIdDet = mClsFactura.FacAsdIdDet
      .mAscIdCap = 0
      ' The entry is opened read-only by its detail id, with the header id left at 0.
      .mModeConsulta = True
      .mClsComptabilitat = LaActual
      .ShowDialog()
    End With

  End Sub

  ''' <summary>
  ''' Runs on every cell entry, including moves within the same row, and re-queries the payment
  ''' history of the current effect into listCobraments through a read-only connection.
  ''' </summary>
  Private Sub dgv1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellEnter

    Try

      If Not IsNothing(dgv1.CurrentRow) Then

        Dim xCarId As Long = dgv1.CurrentRow.Cells("CarId").Value
        Dim xDataColumns(0) As DataColumn
        Dim xCta As String = Trad("Cte{ES}Cta", "", False) & ":"

        Dim xConnexió As New OleDbConnection(LaActual.CadenaConnexióReadOnly)
        xConnexió.Open()

        listCobraments.Items.Clear()
        Dim xSQL As String
        Dim xDff As OleDbDataAdapter
        Dim xdt As DataTable

        ' The LEFT JOIN keeps collections that have no cheque; for those rows the cheque columns
        ' are null.
        xSQL = "SELECT ccCobrDet.*, ccCobrCap.*, ccXecs.* FROM (ccCobrCap INNER JOIN ccCobrDet ON ccCobrCap.CobrCapId = ccCobrDet.CobrDetCobrament) LEFT JOIN ccXecs ON ccCobrCap.CobrCapXec = ccXecs.XecId "
        xSQL &= "Where CobrDetEfecte = " & xCarId & " Order by CobrCapData"

        xDff = New OleDbDataAdapter(xSQL, xConnexió)
        xdt = New DataTable
        xDff.Fill(xdt)

        Dim xValor As String
        For Each xFila As DataRow In xdt.Rows
          xValor = Trad("Cobrament:{ES}Cobro:", "", False) & Format(xFila("CobrCapId"), "#,##0")
          ' Type "X" lines show cheque number, amount (null read as 0), situation and cash
          ' account, and any other type is shown as cash or transfer with its cash account.
          Select Case xFila("CobrCapTip")
            Case "X"
              xValor += ("    " & Trad("Xec:{ES}Cheque:", "", False) & Format(xFila("CobrCapXec"), "#,##0") & "    " & Format(NullToZero(xFila("XecImport")), "#,0.00 €") & "    " & xFila("XecSituació") & xCta & xFila("XecCaixa"))
            Case Else
              xValor += "    " & Trad("Efectiu/Transferència:{ES}Efectivo/Transferencia:", "", False) & "    " & xCta & xFila("CobrCapCaixa")
          End Select
          listCobraments.Items.Add(xValor)
        Next xFila

        ' After the collections, remittances of the same effect are appended, with the bank name
        ' taken through a LEFT JOIN on the bank code.
        xSQL = "SELECT ccRemDet.*, ccRemCap.*, ccBancs.* FROM (ccRemCap INNER JOIN ccRemDet ON ccRemCap.RemCapId = ccRemDet.RemDetRemesa) LEFT JOIN ccBancs ON ccRemCap.RemCapBanc = ccBancs.BanCodi "
        xSQL &= "Where RemDetEfecte = " & xCarId & " Order by RemCapData"

        xDff = New OleDbDataAdapter(xSQL, xConnexió)
        xdt = New DataTable
        xDff.Fill(xdt)

        For Each xFila As DataRow In xdt.Rows
          xValor = "Remesa a la Vista:" & Format(xFila("RemCapId"), "#,##0") & "    " & xFila("BanNom") & "    " & xCta & xFila("RemCapCaixa")
          listCobraments.Items.Add(xValor)
        Next xFila

        xDff.Dispose()
        xdt.Dispose()
        xConnexió.Close()
        xConnexió.Dispose()

      End If

    Catch ex As Exception

      MsgBox(Me.Name & " DGV1_CellEnter" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

    End Try
  End Sub
  Private Sub dgv1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
  End Sub

End Class
