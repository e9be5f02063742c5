' Lets the user pick one or more unpaid receivable entries of a single client and hands their ids
' back through the shared list pbTriats. The caller sets mFacClient before showing the form. Load
' restores the saved position and size, fills the payment-form filter and translates captions. The
' first Activated event shows the client's account description and fills the grid through
' zCarregarDGV. Accept writes the CarId of each selected row into pbTriats; Cancel leaves pbTriats
' empty, so after the form closes an empty list means nothing was chosen.
Imports System.Data.OleDb
Public Class frmCCTriaEfecteACobrar
	''' <summary>
	''' Client code whose entries are listed; it must be set before the first activation, because
	''' that is when the grid is loaded. If it is Nothing, the query is sent an empty string
	''' instead.
	''' </summary>
	Public mFacClient As String
	''' <summary>
	''' True until the first Activated event has run, so the account lookup and the grid fill happen
	''' once and not on every refocus.
	''' </summary>
	Dim mPrimeraActivació As Boolean

	Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		If mPrimeraActivació = True Then
			mPrimeraActivació = False
			Dim mGwCompte As New clsGwCompte
			' Loads the client's account so its description can be shown next to the code.
			mGwCompte.Carregar(LaActual, mFacClient, Nothing)
			lblFacClient.Text = mFacClient
			lblComDescripció.Text = mGwCompte.ComDescripció
			' Carrega les dades a la graella.
			zCarregarDGV()
		End If
	End Sub

	Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Stores the window geometry under the form name; Load reads it back on the next opening.
		FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
	End Sub

	Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		mPrimeraActivació = True

		' Each FormSetting call returns the saved value or the given default, with the two further
		' arguments bounding it; the position is kept within half the main menu form.
		Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
		Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
		Me.Width = FormSettingWidth(Me.Name, 800, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
		Me.Height = FormSettingHeight(Me.Name, 400, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)

		comboForPag.Items.Clear()
		' Item 0 is the "all" entry; zCarregarDGV compares the combo text with it to decide
		' whether to filter by payment form.
		comboForPag.Items.Add(Trad("Totes{ES}Todas", "Totes", False))

		Dim arrFormPag As String() = LaActual.ccEfectesForPags()
		If arrFormPag IsNot Nothing Then
			For Each strFormPag As String In arrFormPag
				comboForPag.Items.Add(strFormPag)
			Next
		End If
		comboForPag.Text = comboForPag.Items(0)

		' Fer que al final de l'Activate() es faci column.Width = ample columna.
		mPrimeraActivació = True

		' Titol del formulari.
		Me.Text = Trad(Me.Tag, Me.Text, False)

		' Per les activites, l'idioma(camp text) per defecte és el castellà. S'ha de posar el del camp tag.
		' Me.Controls no retorna els controls dels containers, per això es recorren manualment.
		For Each ctl As Object In Me.Controls
			' Translates any control that has a Tag. Only one level of children is visited, and
			' only under controls whose names begin with "grp" or "pan".
			If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
			If LCase(Strings.Left(ctl.name, 3)) = "grp" Or LCase(Strings.Left(ctl.name, 3)) = "pan" Then
				For Each ctlGrp As Object In ctl.Controls
					If ctlGrp.tag <> "" Then ctlGrp.text = Trad(ctlGrp.tag, ctlGrp.text, False)
				Next
			End If
		Next

	End Sub

	Private Sub zCarregarDGV()
		Dim strSql, strWhere As String
		Dim oConn As OleDbConnection = Nothing

		Try
			Dim dc(0) As DataColumn
			Dim strFormaPaga As String = Nothing

			' The LEFT JOIN to ccCobrDet plus this Is Null test keeps only entries that no
			' collection detail refers to yet.
			strWhere = "ccCobrDet.CobrDetEfecte Is Null And "
			' Appending '' turns a Null situation into an empty string, so "pending" matches both
			' Null and blank situations.
			If optPendents.Checked Then strWhere &= "ccCartera.CarSituació & '' = ''"
			If optGestióCobrament.Checked Then strWhere &= "ccCartera.CarSituació & '' = 'G'"
			If optAmbdós.Checked Then strWhere &= "(ccCartera.CarSituació & '' = 'G' Or ccCartera.CarSituació & '' = '')"
			If comboForPag.Text <> comboForPag.Items(0) Then
				strWhere &= " And (ccCartera.CarFormaPaga)&'' = ?"
				' The code is the first two characters of the combo item, trimmed; an item "R -
				' Receipt" gives "R".
				strFormaPaga = Trim(Strings.Left(comboForPag.Text, 2))
			End If

			strWhere &= " And FacClient = ?"
			oConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
			oConn.Open()

			' INNER JOIN, LEFT JOIN o RIGHT JOIN, mira's sense d'arriba a baix:
			strSql = "SELECT ccCartera.*, ccFactures.* FROM (ccFactures LEFT JOIN ccCartera ON ccFactures.FacId = ccCartera.CarFactura) LEFT JOIN ccCobrDet ON ccCartera.CarId = ccCobrDet.CobrDetEfecte "
			strSql &= " Where " & strWhere & " Order by CarVenciment"
			Dim sdaCartera As New OleDbDataAdapter(strSql, oConn)
			' OleDb parameters are matched by position to the "?" marks, not by name, so the
			' payment form must be added before the client, as in the WHERE text.
			If strFormaPaga IsNot Nothing Then sdaCartera.SelectCommand.Parameters.AddWithValue("@FormaPaga", strFormaPaga)
			sdaCartera.SelectCommand.Parameters.AddWithValue("@FacClient", If(mFacClient, ""))
			Dim mTaula As New DataTable
			sdaCartera.Fill(mTaula)
			' The SQL already orders by due date; this keeps the view in the same order.
			mTaula.DefaultView.Sort = "CarVenciment"

			BS_DGV.DataSource = mTaula
			BS_DGV.Filter = ""

			With BN_DGV
				' The navigator is for moving through rows only; adding and deleting are hidden.
				.DeleteItem.Visible = False
				.AddNewItem.Visible = False
				.BindingSource = BS_DGV
			End With

			' The grid is read-only, so choosing entries is done only by selecting rows.
			dgv1.ReadOnly = True
			dgv1.DataSource = BS_DGV
			dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

			Dim iOrdreColumna As Integer = 0

			' Each configured column gets the next DisplayIndex from iOrdreColumna, starting at 0,
			' which sets the visible left-to-right order.
			With dgv1.Columns("FacSerie")
				.DisplayIndex = iOrdreColumna : .HeaderText = "Serie"
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
				.Width = 45
			End With
			iOrdreColumna += 1

			With dgv1.Columns("FacNúmero")
				.DisplayIndex = iOrdreColumna : .HeaderText = "Factura Nº"
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "0"
				.Width = 70
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarFacturaEfecte")
				.DisplayIndex = iOrdreColumna : .HeaderText = "lin."
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "0"
				.Width = 40
			End With
			iOrdreColumna += 1

			With dgv1.Columns("FacData")
				.DisplayIndex = iOrdreColumna : .HeaderText = Trad(8, "Data", False)
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .DefaultCellStyle.Format = "dd/MM/yyyy"
				.Width = 70
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarVenciment")
				.DisplayIndex = iOrdreColumna : .HeaderText = Trad(80, "Venciment", False)
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .DefaultCellStyle.Format = "dd/MM/yyyy"
				.Width = 70
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarImport")
				.DisplayIndex = iOrdreColumna : .HeaderText = Trad(11, "Import", False)
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "#,0.00"
				.Width = 80
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarImportDivisa")
				.DisplayIndex = iOrdreColumna : .HeaderText = Trad(11, "Import", False) & " divisa"
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "#,0.00"
				.Width = 80
				' The foreign-currency amount is shown only when the currency option is on.
				.Visible = LaActual.OpcióDivisa
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarFormaPaga")
				.DisplayIndex = iOrdreColumna : .HeaderText = "FP"
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
				.Width = 23
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarSituació")
				.DisplayIndex = iOrdreColumna : .HeaderText = "Sit"
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
				.Width = 23
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarDataSituació")
				.DisplayIndex = iOrdreColumna : .HeaderText = Trad("Data situació{ES}Fecha situación", "", False)
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .DefaultCellStyle.Format = "dd/MM/yyyy"
				.Width = 70
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarObservacions")
				.DisplayIndex = iOrdreColumna : .HeaderText = Trad(82, "Observacions", False)
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
				.Width = 200
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarIbanPrefix")
				.DisplayIndex = iOrdreColumna : .HeaderText = "IBAN"
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
				.Width = 40
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarCCBanc")
				.DisplayIndex = iOrdreColumna : .HeaderText = "C.C. " & Trad(81, "Banc", False)
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
				.Width = 135
			End With
			iOrdreColumna += 1

			With dgv1.Columns("CarBic")
				.DisplayIndex = iOrdreColumna : .HeaderText = "BIC"
				.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
				.Width = 92
			End With
			iOrdreColumna += 1

			' CarId is hidden but kept in the grid because btnAcceptar_Click reads it from the
			' selected rows.
			With dgv1.Columns("CarId")
				.DisplayIndex = iOrdreColumna
				.Visible = False
			End With

			' En blanc i no visibles les altres columnes
			For Each col As DataGridViewColumn In dgv1.Columns
				' When this loop runs, iOrdreColumna is 13: the 13 configured columns hold indexes
				' 0 to 12 and CarId holds 13. Those columns get navy headers, and every other
				' column from ccCartera.* and ccFactures.* is hidden. CarId stays hidden because
				' this branch changes only the header colour.
				If col.DisplayIndex <= iOrdreColumna Then
					col.HeaderCell.Style.ForeColor = Color.Navy
				Else
					col.Visible = False
				End If
			Next

			oConn.Close() : oConn.Dispose()
		Catch ex As Exception
			' On failure the connection is disposed here because the Close/Dispose at the end of
			' the Try is skipped; the grid keeps whatever it showed before.
			If oConn IsNot Nothing Then oConn.Dispose()
			MsgBox(Me.Name & ".zCarregarDGV" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub

	Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
		Dim rowDGV As DataGridViewRow

		If dgv1.SelectedRows.Count > 0 Then
			' The list is cleared first so it holds exactly the rows selected now, one CarId per
			' selected row, in SelectedRows order.
			pbTriats.Clear()
			For Each rowDGV In dgv1.SelectedRows
				pbTriats.Add(rowDGV.Cells("CarId").Value)
			Next
			Me.Close()
		Else
			Dim strMissatge As String = "Seleccioneu els efectes prement el requadre a l'esquerra de cada línia.{ES}Seleccione los efectos pulsando el recuadro a la izquierda de cada linea."
			' With nothing selected the form stays open and explains how to select rows.
			MsgBox(Trad(strMissatge, "", False), MsgBoxStyle.OkOnly)
		End If
	End Sub

	Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
		' Clearing before closing means the caller finds no entries chosen.
		pbTriats.Clear()
		Me.Close()
	End Sub
End Class
