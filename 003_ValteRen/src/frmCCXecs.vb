''' <summary>
''' Shows every cheque record from ccXecs, with its client's account description, in a read-only
''' grid; the user can filter the list by client and situation, edit, create, delete or print the
''' records, or pick some in selection mode. zCarregaDGV rebuilds the grid from the database on
''' load, on first activation and after each edit, creation or deletion, and can reselect a given
''' id. zFiltrar then narrows the in-memory binding source from txtClient and comboSituació.
''' mModeTria must be set before the form is shown. On first activation it decides which buttons
''' appear, and in that mode a double-click writes the selected ids into pbTriats and closes the
''' form instead of opening the editor.
''' </summary>
Public Class frmCCXecs
	Public mModeTria As Boolean = False
	Public mXecId As Long = 0
	''' <summary>
	''' Makes the Activated handler run its setup once; Load sets it back to True.
	''' </summary>
	Private mPrimeraActivació As Boolean = True
	Private Sub Me_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
		' Activated fires every time the form regains focus, so this flag keeps the buttons and
		' the grid from being reset on each return.
		If mPrimeraActivació Then
			btnAcceptar.Visible = mModeTria
			btnCancelar.Visible = mModeTria
			btnSortir.Visible = Not mModeTria
			zCarregaDGV()
			mPrimeraActivació = False
		End If
	End Sub

	Private Sub frmXecs_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Try
			' Stores position and size under the form name so that Load can restore them next
			' time.
			FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
		Catch ex As Exception
			MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub

	Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
		Dim xControl As Object
		mPrimeraActivació = True
		Try
			Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
			Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
			Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
			Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

			Me.Text = Trad(Me.Tag, Me.Text, False)
			' Only controls with a non-empty Tag are translated, keyed by that tag; controls
			' without a tag keep their designer text.
			For Each xControl In Me.Controls
				If xControl.tag <> "" Then xControl.text = Trad(xControl.tag, xControl.text, False)
			Next
			' The combo is filled before the grid so that Items(0), which zFiltrar compares
			' against, already exists.
			zOmplirComboSituacions()
			zCarregaDGV()
		Catch ex As Exception
			MsgBox(Me.Name & "_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub


	Private Sub btnTriaClient_Click(sender As Object, e As EventArgs) Handles btnTriaClient.Click
		Dim xComCodi As String

		' Opens the account chooser from the typed code, or from "430" when the box is empty. The
		' box changes only if the returned code differs.
		xComCodi = TriaCompte(IIf(txtClient.Text = "", "430", txtClient.Text))
		If xComCodi <> txtClient.Text Then
			txtClient.Text = xComCodi
			txtClient.Focus()
			' Tabbing away fires txtClient_LostFocus, which expands the code, shows the name and
			' reapplies the filter.
			SendKeys.Send("{TAB}")
		End If
	End Sub

	''' <summary>
	''' xId is the record to make current after the reload; when it is not found, the selection is
	''' left as it is.
	''' </summary>
	Private Sub zCarregaDGV(Optional xId As Long = 0)
		Dim xCnn As OleDb.OleDbConnection = Nothing
		Dim xDad As OleDb.OleDbDataAdapter
		Dim xTda As New DataTable
		Dim xSQL As String = ""
		Dim xColumnIndex As Integer = 0

		Try
			xCnn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
			xCnn.Open()
			' The left join keeps cheques whose client has no matching account; their description
			' comes back empty.
			xSQL = "SELECT ccXecs.*, Comptes.ComDescripció From ccXecs Left Join Comptes on ccXecs.XecClient = Comptes.ComCodi Order by XecId"
			xDad = New OleDb.OleDbDataAdapter(xSQL, xCnn)
			xDad.Fill(xTda)

			' Sorting the default view by XecId, newest first, also sets the key that
			' DefaultView.Find searches below. For ids 1 to 5 the view order is 5,4,3,2,1, so
			' Find(3) returns 2.
			xTda.DefaultView.Sort = "XecId DESC"
			BS_DGV.DataSource = xTda
			' Clearing the filter keeps view indexes equal to grid row indexes, which the
			' selection below needs; it also drops any client or situation filter until zFiltrar
			' runs again.
			BS_DGV.Filter = ""
			xCnn.Close()
			xCnn.Dispose()

			'Bindingsource  
			With BN_DGV
				' Adding and deleting go through btnNou and btnEliminar, so the navigator's own
				' buttons are hidden.
				.DeleteItem.Visible = False
				.AddNewItem.Visible = False
				.BindingSource = BS_DGV
			End With

			'DGV 
			With dgv1
				.ReadOnly = True
				.DataSource = BS_DGV
				.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
			End With

			'DGV Columns 
			With dgv1.Columns("XecId")
				.Width = 50
				.HeaderText = "Id"
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With

			With dgv1.Columns("XecBanc")
				.Width = 90
				.HeaderText = Trad(81, "Banc", True)
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With

			With dgv1.Columns("XecNúmero")
				.Width = 70
				.HeaderText = "Número"
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With

			With dgv1.Columns("XecDataValor")
				.Width = 70
				.HeaderText = Trad("Data valor{ES}Fecha valor", "", False)
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With

			With dgv1.Columns("XecClient")
				.Width = 70
				.HeaderText = Trad(42, "Client", True)
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With

			With dgv1.Columns("ComDescripció")
				.Width = 180
				.HeaderText = ""
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With

			With dgv1.Columns("XecImport")
				.Width = 70
				.HeaderText = Trad(11, "Import", True)
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
				' Adds thousands grouping and two decimals, so 1234.5 shows as 1,234.50, using the
				' current culture's separators.
				.DefaultCellStyle.Format = "#,0.00"
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With

			With dgv1.Columns("XecDataSituació")
				.Width = 70
				.HeaderText = Trad("Data situació{ES}Fecha situación", "", False)
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With

			With dgv1.Columns("XecSituació")
				.Width = 20
				.HeaderText = "Sit"
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With

			With dgv1.Columns("XecCaixa")
				.Width = 70
				.HeaderText = Trad("Compte caixa{ES}Cuenta caja", "", False)
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With

			With dgv1.Columns("XecObservacions")
				.Width = 180
				.HeaderText = Trad(82, "Observacions", False)
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
				.DisplayIndex = xColumnIndex : xColumnIndex += 1
			End With


			If xTda.Rows.Count > 0 Then
				Dim xRowIndex As Integer
				' Find returns -1 when the id is missing, and the current cell is then left
				' unchanged.
				xRowIndex = xTda.DefaultView.Find(xId)
				If xRowIndex >= 0 Then
					dgv1.CurrentCell = dgv1(0, Math.Max(0, xRowIndex))
				End If
			End If


		Catch ex As Exception
			' Only the error path needs this, because the normal path already disposed the
			' connection after filling.
			If xCnn IsNot Nothing Then xCnn.Dispose()
			MsgBox(Me.Name & "_zCarregaDGV" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub

	Private Sub txtClient_KeyDown(sender As Object, e As KeyEventArgs) Handles txtClient.KeyDown
		If e.KeyCode = Keys.Enter Then
			SendKeys.Send("{TAB}")
		End If
	End Sub
	Private Sub txtClient_LostFocus(sender As Object, e As EventArgs) Handles txtClient.LostFocus
		' When the expanded code is empty, no client condition applies and the label shows the
		' all-clients text.
		txtClient.Text = LaActual.ExpandirCodiCompte(Trim(txtClient.Text))
		If txtClient.Text = "" Then
			lblClientNom.Text = Trad("Tots{ES}Todos", "", False)
		Else
			Dim oCli As New clsGwCompte
			oCli.Carregar(LaActual, txtClient.Text, Nothing)
			lblClientNom.Text = oCli.ComDescripció
		End If
		zFiltrar()
	End Sub

	''' <summary>
	''' Builds the BindingSource filter from the client box and the situation combo. Item 0 of the
	''' combo is the all-situations entry and adds no condition. Quotes are doubled, so client
	''' 43000001 with situation C gives XecClient = '43000001' And XecSituació = 'C', and O'Neil
	''' becomes 'O''Neil'.
	''' </summary>
	Private Sub zFiltrar()
		Try

			If txtClient.Text <> "" Then
				If comboSituació.Text <> comboSituació.Items(0) Then
					BS_DGV.Filter = "XecClient = '" & Replace(txtClient.Text, "'", "''") & "' And XecSituació = '" & Replace(comboSituació.Text, "'", "''") & "'"
				Else
					BS_DGV.Filter = "XecClient = '" & Replace(txtClient.Text, "'", "''") & "'"
				End If
			Else
				If comboSituació.Text <> comboSituació.Items(0) Then
					BS_DGV.Filter = "XecSituació = '" & Replace(comboSituació.Text, "'", "''") & "'"
				Else
					BS_DGV.Filter = ""
				End If
			End If
		Catch ex As Exception
			MsgBox(Me.Name & "_zFiltrar" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub

	''' <summary>
	''' The all-situations entry always comes first, followed by the situations from
	''' LaActual.XecsSituacions. When that returns Nothing, only the first entry remains, and it is
	''' selected.
	''' </summary>
	Private Sub zOmplirComboSituacions(ByVal Optional xText As String = "")
		Dim i As Integer
		Dim xSits As String()

		Try
			xSits = LaActual.XecsSituacions()
			With comboSituació
				.Items.Clear()
				.Items.Add("*-" & Trad(113.001, "Totes", False))
				If xSits IsNot Nothing Then
					For i = 0 To xSits.Count - 1
						.Items.Add(xSits(i))
					Next
				End If
				.Text = .Items(0)
			End With
		Catch ex As Exception
			MsgBox(Me.Name & ".zOmplirComboSituacions" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
		End Try

	End Sub

	''' <summary>
	''' Click, lost focus and selection change all reapply the filter, so a typed situation also
	''' takes effect once focus leaves.
	''' </summary>
	Private Sub comboSituació_Click(sender As Object, e As EventArgs) Handles comboSituació.Click
		zFiltrar()
	End Sub

	Private Sub comboSituació_KeyDown(sender As Object, e As KeyEventArgs) Handles comboSituació.KeyDown
		If e.KeyCode = Keys.Enter Then
			SendKeys.Send("{TAB}")
		End If
	End Sub
	Private Sub comboSituació_LostFocus(sender As Object, e As EventArgs) Handles comboSituació.LostFocus
		zFiltrar()
	End Sub
	Private Sub comboSituació_SelectedValueChanged(sender As Object, e As EventArgs) Handles comboSituació.SelectedValueChanged
		zFiltrar()
	End Sub

	''' <summary>
	''' Loads ccXecs.rpt from the application folder and points each report table at the current
	''' database path and password. The combo text, language and name are passed as parameters; when
	''' all situations is chosen the parameter gets the combo's first entry.
	''' </summary>
	Private Sub btnLlistats_Click(sender As Object, e As EventArgs) Handles btnLlistats.Click
		Dim tb As Object
		Dim ncTables As CrystalDecisions.CrystalReports.Engine.Tables

		Dim frm As New frmCrViewer
		Dim tbs As New CrystalDecisions.Shared.TableLogOnInfos
		Dim tb1 As New CrystalDecisions.Shared.TableLogOnInfo
		Dim ci As New CrystalDecisions.Shared.ConnectionInfo

		Me.Cursor = Cursors.WaitCursor
		Try
			With ci
				.DatabaseName = LaActual.Camí
				.Password = LaActual.PasswordMDB
			End With

			frm.mCryRpt.Load(Application.StartupPath & "\ccXecs.rpt")
			ncTables = frm.mCryRpt.Database.Tables
			For Each tb In ncTables
				tb1 = tb.LogOnInfo
				tb1.ConnectionInfo = ci
				tb.ApplyLogOnInfo(tb1)
			Next

			PasParamCR(frm.mCryRpt, "pSituació", comboSituació.Text)
			PasParamCR(frm.mCryRpt, "pIdioma", LaActual.Idioma)
			PasParamCR(frm.mCryRpt, "pNomEmpresa", LaActual.Nom)

			With frm.CrystalReportViewer1
				.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
				.ReportSource = frm.mCryRpt
				.Refresh()
			End With

			With frm
				.Text = .Text & ":  " & Me.Text
			End With
			frm.Show()
			Me.Cursor = Cursors.Default
		Catch ex As Exception
			Me.Cursor = Cursors.Default
			MsgBox(ex.Message)
		End Try
	End Sub
	Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
		xEditar()
	End Sub
	Private Sub dgv1_DoubleClick(sender As Object, e As EventArgs) Handles dgv1.DoubleClick
		If mModeTria Then
			xAcceptar()
		Else
			xEditar()
		End If
	End Sub
	''' <summary>
	''' Opens the editor modally for the current row's id, then reloads the grid and reselects that
	''' id so the changes show. Nothing happens when there is no current row.
	''' </summary>
	Private Sub xEditar()
		Dim xId As Long
		Dim f As frmCCXec

		If IsNothing(dgv1.CurrentRow) Then Exit Sub
		xId = dgv1.CurrentRow.Cells.Item("XecId").Value
		f = New frmCCXec
		With f
			.mXecId = xId
			.ShowDialog()
			.Dispose()
		End With
		zCarregaDGV(xId)
		f = Nothing
	End Sub
	''' <summary>
	''' SelectedRows only holds rows selected as a whole through the row header, which is why the
	''' message asks for that. pbTriats is cleared and refilled with the chosen ids before the form
	''' closes, so the caller reads the result there.
	''' </summary>
	Private Sub xAcceptar()
		Dim xRows As System.Windows.Forms.DataGridViewSelectedRowCollection
		Dim xRow As DataGridViewRow

		If dgv1.SelectedRows.Count > 0 Then
			pbTriats.Clear()
			xRows = dgv1.SelectedRows()
			For Each xRow In xRows
				pbTriats.Add(xRow.Cells.Item("XecId").Value)
			Next xRow
			Me.Close()
		Else
			Dim xMsg As String = "Seleccioneu els xecs prement el requadre a l'esquerra de cada línia.{ES}Seleccione los cheques pulsando el recuadro a la izquierda de cada linea."
			MsgBox(Trad(xMsg, "", False), MsgBoxStyle.OkOnly)
		End If

	End Sub

	''-------------------------------------------------------------------------------------------------
	'' CRUD
	''-------------------------------------------------------------------------------------------------
	Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
		Dim oRec As clsGwCCXec
		Dim xNúmVinculat As Long

		Try
			If Not IsNothing(dgv1.CurrentRow) Then
				oRec = New clsGwCCXec
				oRec.Carregar(LaActual, dgv1.CurrentRow.Cells.Item("XecId").Value)
				' An id of 0 after loading means no record was found, so nothing is deleted.
				If oRec.XecId = 0 Then Exit Sub
				xNúmVinculat = oRec.CercarUltimCobrament(LaActual)
				' A linked collection only triggers a warning; the deletion can still go ahead.
				' The confirmation below defaults to No.
				If xNúmVinculat <> 0 Then
					MsgBox(Trad("Atenció, aquest xec està vinculat al cobrament núm. {ES}Atención, este cheque está vinculado al cobro núm. ", "", False) & xNúmVinculat)
				End If
				If MsgBox(Trad("Voleu eliminar el xec ?{ES}Desea eliminar el cheque ?", "", False), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
					If oRec.Eliminar(LaActual) Then
						zCarregaDGV()
					End If
				End If
			End If
		Catch ex As Exception
			Me.Cursor = Cursors.Default
			MsgBox(Me.Name & " btnEliminar" & fCR(2) & ex.Message, MsgBoxStyle.OkOnly)
		End Try
	End Sub

	''' <summary>
	''' Creates a record, sets its value and situation dates to today and saves it. If creation
	''' returns 0 or the save fails, nothing else happens.
	''' </summary>
	Private Sub btnNou_Click(sender As Object, e As EventArgs) Handles btnNou.Click
		Dim oRec As New clsGwCCXec
		Dim xId As Long

		With oRec
			xId = .CrearNouRegistre(LaActual)
			If xId <> 0 Then
				.XecDataValor = Today.Date
				.XecDataSituació = Today.Date
				.XecId = xId
				If .Desar(LaActual) Then
					' The reload makes the new id the current row, which xEditar then opens.
					zCarregaDGV(xId)
					xEditar()
				End If
			End If
		End With
	End Sub


	Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
		Me.Close()
	End Sub
	Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
		xAcceptar()
	End Sub
	Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
		Me.Close()
	End Sub
End Class
