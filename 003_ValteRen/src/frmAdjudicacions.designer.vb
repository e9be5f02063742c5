Partial Class frmAdjudicacions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdjudicacions))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NetejarCampsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefrescar = New System.Windows.Forms.ToolStripMenuItem()
        Me.BN_DGV = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.txtBuscaNum = New System.Windows.Forms.TextBox()
        Me.txtBuscaData = New System.Windows.Forms.TextBox()
        Me.txtBuscaCompte = New System.Windows.Forms.TextBox()
        Me.lblCompte = New System.Windows.Forms.Label()
        Me.txtBuscaCentre = New System.Windows.Forms.TextBox()
        Me.txtBuscaPartida = New System.Windows.Forms.TextBox()
        Me.txtBuscaPressupost = New System.Windows.Forms.TextBox()
        Me.lblCentre = New System.Windows.Forms.Label()
        Me.lblPressupost = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBuscaData1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1Data = New System.Windows.Forms.GroupBox()
        Me.btnCalendarData1 = New System.Windows.Forms.Button()
        Me.btnCalendarData = New System.Windows.Forms.Button()
        Me.GroupBoxFiltratge = New System.Windows.Forms.GroupBox()
        Me.lblComentari = New System.Windows.Forms.Label()
        Me.txtBuscaComentari = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBuscaControl = New System.Windows.Forms.TextBox()
        Me.txtBuscaDescripcióCompte = New System.Windows.Forms.TextBox()
        Me.lblDescripcióCompte = New System.Windows.Forms.Label()
        Me.lblDesripcióAssent = New System.Windows.Forms.Label()
        Me.txtBuscaDescripcióAssent = New System.Windows.Forms.TextBox()
        Me.grpDiari = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.comboDiaris = New System.Windows.Forms.ComboBox()
        Me.btnFiltratgeMúltiplePressupost = New System.Windows.Forms.Button()
        Me.btnFiltratgeMúltiplePartida = New System.Windows.Forms.Button()
        Me.btnFiltratgeMúltipleCompte = New System.Windows.Forms.Button()
        Me.btnFiltratgeMúltipleCentre = New System.Windows.Forms.Button()
        Me.btnTriaPressupost = New System.Windows.Forms.Button()
        Me.btnTriaPartida = New System.Windows.Forms.Button()
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.btnRefrescar = New System.Windows.Forms.Button()
        Me.btnTriaCentreCost = New System.Windows.Forms.Button()
        Me.btnEsborrarFiltres = New System.Windows.Forms.Button()
        Me.pnlCompte = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptes = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompte = New System.Windows.Forms.Button()
        Me.chkListBoxComptes = New System.Windows.Forms.CheckedListBox()
        Me.GroupBoxAssignacio = New System.Windows.Forms.GroupBox()
        Me.btnEsborrarFiltresAss = New System.Windows.Forms.Button()
        Me.rbImport = New System.Windows.Forms.RadioButton()
        Me.rbPerc = New System.Windows.Forms.RadioButton()
        Me.lblPercOImport = New System.Windows.Forms.Label()
        Me.txtAssignaPercentatgePressupost = New System.Windows.Forms.TextBox()
        Me.btnSeleccionarTots = New System.Windows.Forms.Button()
        Me.btnAssignaValors = New System.Windows.Forms.Button()
        Me.btnEsborraValors = New System.Windows.Forms.Button()
        Me.btnTriaPressupost1 = New System.Windows.Forms.Button()
        Me.btnTriaPartida1 = New System.Windows.Forms.Button()
        Me.txtAssignaCentre = New System.Windows.Forms.TextBox()
        Me.txtAssignaPartida = New System.Windows.Forms.TextBox()
        Me.txtAssignaPressupost = New System.Windows.Forms.TextBox()
        Me.lblAssignaPartida = New System.Windows.Forms.Label()
        Me.lblAssignaPressupost = New System.Windows.Forms.Label()
        Me.btnTriaCentreCost1 = New System.Windows.Forms.Button()
        Me.lblAssignaCentre = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnGenerarExcel = New System.Windows.Forms.ToolStripButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.pnlCentre = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsCentre = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCentre = New System.Windows.Forms.Button()
        Me.chkListBoxCentre = New System.Windows.Forms.CheckedListBox()
        Me.pnlPartidesInvsible = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkListBoxPartidesInvisible = New System.Windows.Forms.CheckedListBox()
        Me.pnlPartides = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsPartides = New System.Windows.Forms.CheckBox()
        Me.chkListBoxPartides = New System.Windows.Forms.CheckedListBox()
        Me.btnGuardarPartides = New System.Windows.Forms.Button()
        Me.pnlPressupostInvisible = New System.Windows.Forms.Panel()
        Me.BtnGuardarPressupostInvisible = New System.Windows.Forms.Button()
        Me.chkListBoxPressupostInvisible = New System.Windows.Forms.CheckedListBox()
        Me.pnlPressupost = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsPressupost = New System.Windows.Forms.CheckBox()
        Me.btnGuardarPressupost = New System.Windows.Forms.Button()
        Me.chkListBoxPressupost = New System.Windows.Forms.CheckedListBox()
        Me.lblTotalImputat = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblImportImputatText = New System.Windows.Forms.Label()
        Me.lblImportText = New System.Windows.Forms.Label()
        Me.lblImportDesquadrat = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.chkCarregarTots = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        Me.GroupBox1Data.SuspendLayout()
        Me.GroupBoxFiltratge.SuspendLayout()
        Me.grpDiari.SuspendLayout()
        Me.pnlCompte.SuspendLayout()
        Me.GroupBoxAssignacio.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlCentre.SuspendLayout()
        Me.pnlPartidesInvsible.SuspendLayout()
        Me.pnlPartides.SuspendLayout()
        Me.pnlPressupostInvisible.SuspendLayout()
        Me.pnlPressupost.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditar, Me.mnuRefrescar})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1274, 24)
        Me.MenuStrip1.TabIndex = 191
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuEditar
        '
        Me.mnuEditar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NetejarCampsToolStripMenuItem, Me.mnuSortir})
        Me.mnuEditar.Name = "mnuEditar"
        Me.mnuEditar.Size = New System.Drawing.Size(49, 20)
        Me.mnuEditar.Text = "Editar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'NetejarCampsToolStripMenuItem
        '
        Me.NetejarCampsToolStripMenuItem.Image = CType(resources.GetObject("NetejarCampsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NetejarCampsToolStripMenuItem.Name = "NetejarCampsToolStripMenuItem"
        Me.NetejarCampsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NetejarCampsToolStripMenuItem.Tag = "Netejar Camps{ES}Limpiar Campos"
        Me.NetejarCampsToolStripMenuItem.Text = "Netejar Camps"
        '
        'mnuSortir
        '
        Me.mnuSortir.Image = CType(resources.GetObject("mnuSortir.Image"), System.Drawing.Image)
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(152, 22)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "&Sortir"
        '
        'mnuRefrescar
        '
        Me.mnuRefrescar.Image = My.Resources.Resources.Refrescar
        Me.mnuRefrescar.Name = "mnuRefrescar"
        Me.mnuRefrescar.Size = New System.Drawing.Size(83, 20)
        Me.mnuRefrescar.Text = "Refrescar"
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Nothing
        Me.BN_DGV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Nothing
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem})
        Me.BN_DGV.Location = New System.Drawing.Point(21, 641)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(205, 25)
        Me.BN_DGV.TabIndex = 193
        Me.BN_DGV.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(37, 22)
        Me.BindingNavigatorCountItem.Text = "de {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Número total de elementos"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Mover primero"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Mover anterior"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Posición"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Posición actual"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Mover siguiente"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Mover último"
        '
        'txtBuscaNum
        '
        Me.txtBuscaNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscaNum.Location = New System.Drawing.Point(9, 109)
        Me.txtBuscaNum.Name = "txtBuscaNum"
        Me.txtBuscaNum.Size = New System.Drawing.Size(46, 20)
        Me.txtBuscaNum.TabIndex = 6
        '
        'txtBuscaData
        '
        Me.txtBuscaData.Location = New System.Drawing.Point(12, 24)
        Me.txtBuscaData.Name = "txtBuscaData"
        Me.txtBuscaData.Size = New System.Drawing.Size(74, 20)
        Me.txtBuscaData.TabIndex = 196
        '
        'txtBuscaCompte
        '
        Me.txtBuscaCompte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscaCompte.Location = New System.Drawing.Point(330, 109)
        Me.txtBuscaCompte.Name = "txtBuscaCompte"
        Me.txtBuscaCompte.Size = New System.Drawing.Size(74, 20)
        Me.txtBuscaCompte.TabIndex = 198
        '
        'lblCompte
        '
        Me.lblCompte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCompte.BackColor = System.Drawing.Color.Transparent
        Me.lblCompte.Location = New System.Drawing.Point(327, 85)
        Me.lblCompte.Name = "lblCompte"
        Me.lblCompte.Size = New System.Drawing.Size(49, 19)
        Me.lblCompte.TabIndex = 199
        Me.lblCompte.Tag = "Compte{ES}Cuenta"
        Me.lblCompte.Text = "Compte"
        Me.lblCompte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBuscaCentre
        '
        Me.txtBuscaCentre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscaCentre.Location = New System.Drawing.Point(448, 109)
        Me.txtBuscaCentre.Name = "txtBuscaCentre"
        Me.txtBuscaCentre.Size = New System.Drawing.Size(74, 20)
        Me.txtBuscaCentre.TabIndex = 200
        '
        'txtBuscaPartida
        '
        Me.txtBuscaPartida.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscaPartida.Location = New System.Drawing.Point(568, 109)
        Me.txtBuscaPartida.Name = "txtBuscaPartida"
        Me.txtBuscaPartida.Size = New System.Drawing.Size(74, 20)
        Me.txtBuscaPartida.TabIndex = 202
        '
        'txtBuscaPressupost
        '
        Me.txtBuscaPressupost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscaPressupost.Location = New System.Drawing.Point(687, 109)
        Me.txtBuscaPressupost.Name = "txtBuscaPressupost"
        Me.txtBuscaPressupost.Size = New System.Drawing.Size(74, 20)
        Me.txtBuscaPressupost.TabIndex = 204
        '
        'lblCentre
        '
        Me.lblCentre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCentre.BackColor = System.Drawing.Color.Transparent
        Me.lblCentre.Location = New System.Drawing.Point(445, 85)
        Me.lblCentre.Name = "lblCentre"
        Me.lblCentre.Size = New System.Drawing.Size(49, 19)
        Me.lblCentre.TabIndex = 210
        Me.lblCentre.Tag = "Centre{ES}Centro"
        Me.lblCentre.Text = "Centre"
        Me.lblCentre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPressupost
        '
        Me.lblPressupost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPressupost.BackColor = System.Drawing.Color.Transparent
        Me.lblPressupost.Location = New System.Drawing.Point(684, 85)
        Me.lblPressupost.Name = "lblPressupost"
        Me.lblPressupost.Size = New System.Drawing.Size(67, 19)
        Me.lblPressupost.TabIndex = 211
        Me.lblPressupost.Tag = "Pressupost{ES}Presupuesto"
        Me.lblPressupost.Text = "Pressupost"
        Me.lblPressupost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(565, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 19)
        Me.Label7.TabIndex = 212
        Me.Label7.Tag = ""
        Me.Label7.Text = "Partida"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(6, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 19)
        Me.Label9.TabIndex = 214
        Me.Label9.Tag = "1330.08"
        Me.Label9.Text = "Número"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBuscaData1
        '
        Me.txtBuscaData1.Location = New System.Drawing.Point(122, 24)
        Me.txtBuscaData1.Name = "txtBuscaData1"
        Me.txtBuscaData1.Size = New System.Drawing.Size(74, 20)
        Me.txtBuscaData1.TabIndex = 218
        '
        'GroupBox1Data
        '
        Me.GroupBox1Data.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1Data.Controls.Add(Me.btnCalendarData1)
        Me.GroupBox1Data.Controls.Add(Me.txtBuscaData)
        Me.GroupBox1Data.Controls.Add(Me.txtBuscaData1)
        Me.GroupBox1Data.Controls.Add(Me.btnCalendarData)
        Me.GroupBox1Data.Location = New System.Drawing.Point(74, 85)
        Me.GroupBox1Data.Name = "GroupBox1Data"
        Me.GroupBox1Data.Size = New System.Drawing.Size(234, 53)
        Me.GroupBox1Data.TabIndex = 7
        Me.GroupBox1Data.TabStop = False
        Me.GroupBox1Data.Tag = "Data Inicial/Final{ES}Fecha Inicial/Final"
        Me.GroupBox1Data.Text = "Data Inicial/Final"
        '
        'btnCalendarData1
        '
        Me.btnCalendarData1.Image = CType(resources.GetObject("btnCalendarData1.Image"), System.Drawing.Image)
        Me.btnCalendarData1.Location = New System.Drawing.Point(202, 22)
        Me.btnCalendarData1.Name = "btnCalendarData1"
        Me.btnCalendarData1.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarData1.TabIndex = 218
        Me.btnCalendarData1.TabStop = False
        Me.btnCalendarData1.UseVisualStyleBackColor = True
        '
        'btnCalendarData
        '
        Me.btnCalendarData.Image = CType(resources.GetObject("btnCalendarData.Image"), System.Drawing.Image)
        Me.btnCalendarData.Location = New System.Drawing.Point(92, 22)
        Me.btnCalendarData.Name = "btnCalendarData"
        Me.btnCalendarData.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarData.TabIndex = 196
        Me.btnCalendarData.TabStop = False
        Me.btnCalendarData.UseVisualStyleBackColor = True
        '
        'GroupBoxFiltratge
        '
        Me.GroupBoxFiltratge.Controls.Add(Me.lblComentari)
        Me.GroupBoxFiltratge.Controls.Add(Me.txtBuscaComentari)
        Me.GroupBoxFiltratge.Controls.Add(Me.Label2)
        Me.GroupBoxFiltratge.Controls.Add(Me.txtBuscaControl)
        Me.GroupBoxFiltratge.Controls.Add(Me.txtBuscaDescripcióCompte)
        Me.GroupBoxFiltratge.Controls.Add(Me.lblDescripcióCompte)
        Me.GroupBoxFiltratge.Controls.Add(Me.lblDesripcióAssent)
        Me.GroupBoxFiltratge.Controls.Add(Me.txtBuscaDescripcióAssent)
        Me.GroupBoxFiltratge.Controls.Add(Me.grpDiari)
        Me.GroupBoxFiltratge.Controls.Add(Me.btnFiltratgeMúltiplePressupost)
        Me.GroupBoxFiltratge.Controls.Add(Me.btnFiltratgeMúltiplePartida)
        Me.GroupBoxFiltratge.Controls.Add(Me.btnFiltratgeMúltipleCompte)
        Me.GroupBoxFiltratge.Controls.Add(Me.btnFiltratgeMúltipleCentre)
        Me.GroupBoxFiltratge.Controls.Add(Me.txtBuscaCompte)
        Me.GroupBoxFiltratge.Controls.Add(Me.Label9)
        Me.GroupBoxFiltratge.Controls.Add(Me.btnTriaPressupost)
        Me.GroupBoxFiltratge.Controls.Add(Me.lblCompte)
        Me.GroupBoxFiltratge.Controls.Add(Me.txtBuscaNum)
        Me.GroupBoxFiltratge.Controls.Add(Me.btnTriaPartida)
        Me.GroupBoxFiltratge.Controls.Add(Me.GroupBox1Data)
        Me.GroupBoxFiltratge.Controls.Add(Me.txtBuscaCentre)
        Me.GroupBoxFiltratge.Controls.Add(Me.btnTriaCompte)
        Me.GroupBoxFiltratge.Controls.Add(Me.txtBuscaPartida)
        Me.GroupBoxFiltratge.Controls.Add(Me.txtBuscaPressupost)
        Me.GroupBoxFiltratge.Controls.Add(Me.Label7)
        Me.GroupBoxFiltratge.Controls.Add(Me.btnRefrescar)
        Me.GroupBoxFiltratge.Controls.Add(Me.lblPressupost)
        Me.GroupBoxFiltratge.Controls.Add(Me.btnTriaCentreCost)
        Me.GroupBoxFiltratge.Controls.Add(Me.lblCentre)
        Me.GroupBoxFiltratge.Controls.Add(Me.btnEsborrarFiltres)
        Me.GroupBoxFiltratge.Location = New System.Drawing.Point(21, 27)
        Me.GroupBoxFiltratge.Name = "GroupBoxFiltratge"
        Me.GroupBoxFiltratge.Size = New System.Drawing.Size(878, 150)
        Me.GroupBoxFiltratge.TabIndex = 221
        Me.GroupBoxFiltratge.TabStop = False
        Me.GroupBoxFiltratge.Tag = "Filtratge{ES}Filtrage"
        Me.GroupBoxFiltratge.Text = "+"
        '
        'lblComentari
        '
        Me.lblComentari.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblComentari.AutoSize = True
        Me.lblComentari.BackColor = System.Drawing.Color.Transparent
        Me.lblComentari.Location = New System.Drawing.Point(407, 25)
        Me.lblComentari.Name = "lblComentari"
        Me.lblComentari.Size = New System.Drawing.Size(54, 13)
        Me.lblComentari.TabIndex = 243
        Me.lblComentari.Tag = "Comentari{ES}Comentario"
        Me.lblComentari.Text = "Comentari"
        Me.lblComentari.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBuscaComentari
        '
        Me.txtBuscaComentari.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscaComentari.Location = New System.Drawing.Point(410, 45)
        Me.txtBuscaComentari.Name = "txtBuscaComentari"
        Me.txtBuscaComentari.Size = New System.Drawing.Size(120, 20)
        Me.txtBuscaComentari.TabIndex = 244
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(274, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 239
        Me.Label2.Tag = ""
        Me.Label2.Text = "Control"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBuscaControl
        '
        Me.txtBuscaControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscaControl.Location = New System.Drawing.Point(277, 45)
        Me.txtBuscaControl.Name = "txtBuscaControl"
        Me.txtBuscaControl.Size = New System.Drawing.Size(120, 20)
        Me.txtBuscaControl.TabIndex = 240
        '
        'txtBuscaDescripcióCompte
        '
        Me.txtBuscaDescripcióCompte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscaDescripcióCompte.Location = New System.Drawing.Point(143, 45)
        Me.txtBuscaDescripcióCompte.Name = "txtBuscaDescripcióCompte"
        Me.txtBuscaDescripcióCompte.Size = New System.Drawing.Size(120, 20)
        Me.txtBuscaDescripcióCompte.TabIndex = 238
        '
        'lblDescripcióCompte
        '
        Me.lblDescripcióCompte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescripcióCompte.AutoSize = True
        Me.lblDescripcióCompte.BackColor = System.Drawing.Color.Transparent
        Me.lblDescripcióCompte.Location = New System.Drawing.Point(139, 25)
        Me.lblDescripcióCompte.Name = "lblDescripcióCompte"
        Me.lblDescripcióCompte.Size = New System.Drawing.Size(126, 13)
        Me.lblDescripcióCompte.TabIndex = 237
        Me.lblDescripcióCompte.Tag = "Descripció Compte/Prov.{ES}Descripción Cuenta/Prov."
        Me.lblDescripcióCompte.Text = "Descripció Compte/Prov."
        Me.lblDescripcióCompte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDesripcióAssent
        '
        Me.lblDesripcióAssent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDesripcióAssent.AutoSize = True
        Me.lblDesripcióAssent.BackColor = System.Drawing.Color.Transparent
        Me.lblDesripcióAssent.Location = New System.Drawing.Point(6, 25)
        Me.lblDesripcióAssent.Name = "lblDesripcióAssent"
        Me.lblDesripcióAssent.Size = New System.Drawing.Size(121, 13)
        Me.lblDesripcióAssent.TabIndex = 236
        Me.lblDesripcióAssent.Tag = "1330.08"
        Me.lblDesripcióAssent.Text = "Descripció Assentament"
        Me.lblDesripcióAssent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBuscaDescripcióAssent
        '
        Me.txtBuscaDescripcióAssent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscaDescripcióAssent.Location = New System.Drawing.Point(9, 45)
        Me.txtBuscaDescripcióAssent.Name = "txtBuscaDescripcióAssent"
        Me.txtBuscaDescripcióAssent.Size = New System.Drawing.Size(120, 20)
        Me.txtBuscaDescripcióAssent.TabIndex = 236
        '
        'grpDiari
        '
        Me.grpDiari.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDiari.Controls.Add(Me.Label3)
        Me.grpDiari.Controls.Add(Me.comboDiaris)
        Me.grpDiari.Location = New System.Drawing.Point(608, 19)
        Me.grpDiari.Name = "grpDiari"
        Me.grpDiari.Size = New System.Drawing.Size(260, 47)
        Me.grpDiari.TabIndex = 242
        Me.grpDiari.TabStop = False
        Me.grpDiari.Tag = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 15)
        Me.Label3.TabIndex = 142
        Me.Label3.Tag = "51"
        Me.Label3.Text = "Diari :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboDiaris
        '
        Me.comboDiaris.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(59, 15)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(176, 22)
        Me.comboDiaris.TabIndex = 137
        '
        'btnFiltratgeMúltiplePressupost
        '
        Me.btnFiltratgeMúltiplePressupost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFiltratgeMúltiplePressupost.AutoSize = True
        Me.btnFiltratgeMúltiplePressupost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMúltiplePressupost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMúltiplePressupost.Image = CType(resources.GetObject("btnFiltratgeMúltiplePressupost.Image"), System.Drawing.Image)
        Me.btnFiltratgeMúltiplePressupost.Location = New System.Drawing.Point(746, 80)
        Me.btnFiltratgeMúltiplePressupost.Name = "btnFiltratgeMúltiplePressupost"
        Me.btnFiltratgeMúltiplePressupost.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMúltiplePressupost.TabIndex = 230
        Me.btnFiltratgeMúltiplePressupost.TabStop = False
        Me.btnFiltratgeMúltiplePressupost.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMúltiplePartida
        '
        Me.btnFiltratgeMúltiplePartida.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFiltratgeMúltiplePartida.AutoSize = True
        Me.btnFiltratgeMúltiplePartida.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMúltiplePartida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMúltiplePartida.Image = CType(resources.GetObject("btnFiltratgeMúltiplePartida.Image"), System.Drawing.Image)
        Me.btnFiltratgeMúltiplePartida.Location = New System.Drawing.Point(618, 80)
        Me.btnFiltratgeMúltiplePartida.Name = "btnFiltratgeMúltiplePartida"
        Me.btnFiltratgeMúltiplePartida.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMúltiplePartida.TabIndex = 229
        Me.btnFiltratgeMúltiplePartida.TabStop = False
        Me.btnFiltratgeMúltiplePartida.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMúltipleCompte
        '
        Me.btnFiltratgeMúltipleCompte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFiltratgeMúltipleCompte.AutoSize = True
        Me.btnFiltratgeMúltipleCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMúltipleCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMúltipleCompte.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMúltipleCompte.Location = New System.Drawing.Point(382, 80)
        Me.btnFiltratgeMúltipleCompte.Name = "btnFiltratgeMúltipleCompte"
        Me.btnFiltratgeMúltipleCompte.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMúltipleCompte.TabIndex = 224
        Me.btnFiltratgeMúltipleCompte.TabStop = False
        Me.btnFiltratgeMúltipleCompte.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMúltipleCentre
        '
        Me.btnFiltratgeMúltipleCentre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFiltratgeMúltipleCentre.AutoSize = True
        Me.btnFiltratgeMúltipleCentre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMúltipleCentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMúltipleCentre.Image = CType(resources.GetObject("btnFiltratgeMúltipleCentre.Image"), System.Drawing.Image)
        Me.btnFiltratgeMúltipleCentre.Location = New System.Drawing.Point(498, 80)
        Me.btnFiltratgeMúltipleCentre.Name = "btnFiltratgeMúltipleCentre"
        Me.btnFiltratgeMúltipleCentre.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMúltipleCentre.TabIndex = 225
        Me.btnFiltratgeMúltipleCentre.TabStop = False
        Me.btnFiltratgeMúltipleCentre.UseVisualStyleBackColor = True
        '
        'btnTriaPressupost
        '
        Me.btnTriaPressupost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTriaPressupost.AutoSize = True
        Me.btnTriaPressupost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPressupost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPressupost.Image = CType(resources.GetObject("btnTriaPressupost.Image"), System.Drawing.Image)
        Me.btnTriaPressupost.Location = New System.Drawing.Point(767, 107)
        Me.btnTriaPressupost.Name = "btnTriaPressupost"
        Me.btnTriaPressupost.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPressupost.TabIndex = 217
        Me.btnTriaPressupost.TabStop = False
        Me.btnTriaPressupost.UseVisualStyleBackColor = True
        '
        'btnTriaPartida
        '
        Me.btnTriaPartida.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTriaPartida.AutoSize = True
        Me.btnTriaPartida.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPartida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPartida.Image = CType(resources.GetObject("btnTriaPartida.Image"), System.Drawing.Image)
        Me.btnTriaPartida.Location = New System.Drawing.Point(648, 107)
        Me.btnTriaPartida.Name = "btnTriaPartida"
        Me.btnTriaPartida.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPartida.TabIndex = 216
        Me.btnTriaPartida.TabStop = False
        Me.btnTriaPartida.UseVisualStyleBackColor = True
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(410, 107)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 215
        Me.btnTriaCompte.TabStop = False
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'btnRefrescar
        '
        Me.btnRefrescar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefrescar.BackColor = System.Drawing.SystemColors.Control
        Me.btnRefrescar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRefrescar.Image = CType(resources.GetObject("btnRefrescar.Image"), System.Drawing.Image)
        Me.btnRefrescar.Location = New System.Drawing.Point(803, 98)
        Me.btnRefrescar.Name = "btnRefrescar"
        Me.btnRefrescar.Size = New System.Drawing.Size(32, 31)
        Me.btnRefrescar.TabIndex = 207
        Me.btnRefrescar.UseVisualStyleBackColor = False
        '
        'btnTriaCentreCost
        '
        Me.btnTriaCentreCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTriaCentreCost.AutoSize = True
        Me.btnTriaCentreCost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreCost.Image = CType(resources.GetObject("btnTriaCentreCost.Image"), System.Drawing.Image)
        Me.btnTriaCentreCost.Location = New System.Drawing.Point(528, 107)
        Me.btnTriaCentreCost.Name = "btnTriaCentreCost"
        Me.btnTriaCentreCost.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreCost.TabIndex = 208
        Me.btnTriaCentreCost.TabStop = False
        Me.btnTriaCentreCost.UseVisualStyleBackColor = True
        '
        'btnEsborrarFiltres
        '
        Me.btnEsborrarFiltres.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsborrarFiltres.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEsborrarFiltres.Image = CType(resources.GetObject("btnEsborrarFiltres.Image"), System.Drawing.Image)
        Me.btnEsborrarFiltres.Location = New System.Drawing.Point(841, 98)
        Me.btnEsborrarFiltres.Name = "btnEsborrarFiltres"
        Me.btnEsborrarFiltres.Size = New System.Drawing.Size(31, 31)
        Me.btnEsborrarFiltres.TabIndex = 209
        Me.btnEsborrarFiltres.UseVisualStyleBackColor = True
        '
        'pnlCompte
        '
        Me.pnlCompte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompte.Controls.Add(Me.chkSeleccionaTotsComptes)
        Me.pnlCompte.Controls.Add(Me.btnGuardarCompte)
        Me.pnlCompte.Controls.Add(Me.chkListBoxComptes)
        Me.pnlCompte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompte.Location = New System.Drawing.Point(388, 12)
        Me.pnlCompte.Name = "pnlCompte"
        Me.pnlCompte.Size = New System.Drawing.Size(125, 201)
        Me.pnlCompte.TabIndex = 225
        '
        'chkSeleccionaTotsComptes
        '
        Me.chkSeleccionaTotsComptes.AutoSize = True
        Me.chkSeleccionaTotsComptes.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptes.Location = New System.Drawing.Point(25, 148)
        Me.chkSeleccionaTotsComptes.Name = "chkSeleccionaTotsComptes"
        Me.chkSeleccionaTotsComptes.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptes.TabIndex = 227
        Me.chkSeleccionaTotsComptes.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptes.UseVisualStyleBackColor = True
        '
        'btnGuardarCompte
        '
        Me.btnGuardarCompte.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompte.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompte.Location = New System.Drawing.Point(3, 167)
        Me.btnGuardarCompte.Name = "btnGuardarCompte"
        Me.btnGuardarCompte.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompte.TabIndex = 226
        Me.btnGuardarCompte.Tag = "Guardar"
        Me.btnGuardarCompte.Text = "Guardar"
        Me.btnGuardarCompte.UseVisualStyleBackColor = False
        '
        'chkListBoxComptes
        '
        Me.chkListBoxComptes.FormattingEnabled = True
        Me.chkListBoxComptes.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptes.Name = "chkListBoxComptes"
        Me.chkListBoxComptes.Size = New System.Drawing.Size(122, 139)
        Me.chkListBoxComptes.TabIndex = 225
        '
        'GroupBoxAssignacio
        '
        Me.GroupBoxAssignacio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAssignacio.Controls.Add(Me.btnEsborrarFiltresAss)
        Me.GroupBoxAssignacio.Controls.Add(Me.rbImport)
        Me.GroupBoxAssignacio.Controls.Add(Me.rbPerc)
        Me.GroupBoxAssignacio.Controls.Add(Me.lblPercOImport)
        Me.GroupBoxAssignacio.Controls.Add(Me.txtAssignaPercentatgePressupost)
        Me.GroupBoxAssignacio.Controls.Add(Me.btnSeleccionarTots)
        Me.GroupBoxAssignacio.Controls.Add(Me.btnAssignaValors)
        Me.GroupBoxAssignacio.Controls.Add(Me.btnEsborraValors)
        Me.GroupBoxAssignacio.Controls.Add(Me.btnTriaPressupost1)
        Me.GroupBoxAssignacio.Controls.Add(Me.btnTriaPartida1)
        Me.GroupBoxAssignacio.Controls.Add(Me.txtAssignaCentre)
        Me.GroupBoxAssignacio.Controls.Add(Me.txtAssignaPartida)
        Me.GroupBoxAssignacio.Controls.Add(Me.txtAssignaPressupost)
        Me.GroupBoxAssignacio.Controls.Add(Me.lblAssignaPartida)
        Me.GroupBoxAssignacio.Controls.Add(Me.lblAssignaPressupost)
        Me.GroupBoxAssignacio.Controls.Add(Me.btnTriaCentreCost1)
        Me.GroupBoxAssignacio.Controls.Add(Me.lblAssignaCentre)
        Me.GroupBoxAssignacio.Location = New System.Drawing.Point(905, 27)
        Me.GroupBoxAssignacio.Name = "GroupBoxAssignacio"
        Me.GroupBoxAssignacio.Size = New System.Drawing.Size(340, 150)
        Me.GroupBoxAssignacio.TabIndex = 222
        Me.GroupBoxAssignacio.TabStop = False
        Me.GroupBoxAssignacio.Tag = "Assignació{ES}Asignación"
        Me.GroupBoxAssignacio.Text = "Assignació"
        '
        'btnEsborrarFiltresAss
        '
        Me.btnEsborrarFiltresAss.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsborrarFiltresAss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEsborrarFiltresAss.Image = CType(resources.GetObject("btnEsborrarFiltresAss.Image"), System.Drawing.Image)
        Me.btnEsborrarFiltresAss.Location = New System.Drawing.Point(301, 36)
        Me.btnEsborrarFiltresAss.Name = "btnEsborrarFiltresAss"
        Me.btnEsborrarFiltresAss.Size = New System.Drawing.Size(31, 31)
        Me.btnEsborrarFiltresAss.TabIndex = 243
        Me.btnEsborrarFiltresAss.UseVisualStyleBackColor = True
        '
        'rbImport
        '
        Me.rbImport.AutoSize = True
        Me.rbImport.Location = New System.Drawing.Point(248, 66)
        Me.rbImport.Name = "rbImport"
        Me.rbImport.Size = New System.Drawing.Size(31, 17)
        Me.rbImport.TabIndex = 242
        Me.rbImport.TabStop = True
        Me.rbImport.Text = "€"
        Me.rbImport.UseVisualStyleBackColor = True
        '
        'rbPerc
        '
        Me.rbPerc.AutoSize = True
        Me.rbPerc.Location = New System.Drawing.Point(248, 43)
        Me.rbPerc.Name = "rbPerc"
        Me.rbPerc.Size = New System.Drawing.Size(33, 17)
        Me.rbPerc.TabIndex = 242
        Me.rbPerc.TabStop = True
        Me.rbPerc.Text = "%"
        Me.rbPerc.UseVisualStyleBackColor = True
        '
        'lblPercOImport
        '
        Me.lblPercOImport.AutoSize = True
        Me.lblPercOImport.Location = New System.Drawing.Point(207, 70)
        Me.lblPercOImport.Name = "lblPercOImport"
        Me.lblPercOImport.Size = New System.Drawing.Size(15, 13)
        Me.lblPercOImport.TabIndex = 241
        Me.lblPercOImport.Text = "%"
        '
        'txtAssignaPercentatgePressupost
        '
        Me.txtAssignaPercentatgePressupost.Location = New System.Drawing.Point(130, 67)
        Me.txtAssignaPercentatgePressupost.Name = "txtAssignaPercentatgePressupost"
        Me.txtAssignaPercentatgePressupost.Size = New System.Drawing.Size(74, 20)
        Me.txtAssignaPercentatgePressupost.TabIndex = 222
        '
        'btnSeleccionarTots
        '
        Me.btnSeleccionarTots.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSeleccionarTots.Location = New System.Drawing.Point(257, 11)
        Me.btnSeleccionarTots.Name = "btnSeleccionarTots"
        Me.btnSeleccionarTots.Size = New System.Drawing.Size(75, 23)
        Me.btnSeleccionarTots.TabIndex = 237
        Me.btnSeleccionarTots.Tag = "Sel. tots{ES}Sel. todos"
        Me.btnSeleccionarTots.Text = "Sel. tots"
        Me.btnSeleccionarTots.UseVisualStyleBackColor = False
        '
        'btnAssignaValors
        '
        Me.btnAssignaValors.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssignaValors.BackColor = System.Drawing.Color.YellowGreen
        Me.btnAssignaValors.Location = New System.Drawing.Point(130, 93)
        Me.btnAssignaValors.Name = "btnAssignaValors"
        Me.btnAssignaValors.Size = New System.Drawing.Size(98, 40)
        Me.btnAssignaValors.TabIndex = 227
        Me.btnAssignaValors.Tag = "Assignar Valors{ES}Asignar Valores"
        Me.btnAssignaValors.Text = "Assignar Valors"
        Me.btnAssignaValors.UseVisualStyleBackColor = False
        '
        'btnEsborraValors
        '
        Me.btnEsborraValors.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsborraValors.BackColor = System.Drawing.Color.Crimson
        Me.btnEsborraValors.Location = New System.Drawing.Point(234, 92)
        Me.btnEsborraValors.Name = "btnEsborraValors"
        Me.btnEsborraValors.Size = New System.Drawing.Size(98, 40)
        Me.btnEsborraValors.TabIndex = 228
        Me.btnEsborraValors.Tag = "EliminarValors{ES}Eliminar Valores"
        Me.btnEsborraValors.Text = "Eliminar Valors"
        Me.btnEsborraValors.UseVisualStyleBackColor = False
        '
        'btnTriaPressupost1
        '
        Me.btnTriaPressupost1.AutoSize = True
        Me.btnTriaPressupost1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPressupost1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPressupost1.Image = CType(resources.GetObject("btnTriaPressupost1.Image"), System.Drawing.Image)
        Me.btnTriaPressupost1.Location = New System.Drawing.Point(210, 43)
        Me.btnTriaPressupost1.Name = "btnTriaPressupost1"
        Me.btnTriaPressupost1.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPressupost1.TabIndex = 226
        Me.btnTriaPressupost1.TabStop = False
        Me.btnTriaPressupost1.UseVisualStyleBackColor = True
        '
        'btnTriaPartida1
        '
        Me.btnTriaPartida1.AutoSize = True
        Me.btnTriaPartida1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPartida1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPartida1.Image = CType(resources.GetObject("btnTriaPartida1.Image"), System.Drawing.Image)
        Me.btnTriaPartida1.Location = New System.Drawing.Point(89, 101)
        Me.btnTriaPartida1.Name = "btnTriaPartida1"
        Me.btnTriaPartida1.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPartida1.TabIndex = 225
        Me.btnTriaPartida1.TabStop = False
        Me.btnTriaPartida1.UseVisualStyleBackColor = True
        '
        'txtAssignaCentre
        '
        Me.txtAssignaCentre.Location = New System.Drawing.Point(9, 45)
        Me.txtAssignaCentre.Name = "txtAssignaCentre"
        Me.txtAssignaCentre.Size = New System.Drawing.Size(74, 20)
        Me.txtAssignaCentre.TabIndex = 218
        '
        'txtAssignaPartida
        '
        Me.txtAssignaPartida.Location = New System.Drawing.Point(9, 103)
        Me.txtAssignaPartida.Name = "txtAssignaPartida"
        Me.txtAssignaPartida.Size = New System.Drawing.Size(74, 20)
        Me.txtAssignaPartida.TabIndex = 219
        '
        'txtAssignaPressupost
        '
        Me.txtAssignaPressupost.Location = New System.Drawing.Point(130, 45)
        Me.txtAssignaPressupost.Name = "txtAssignaPressupost"
        Me.txtAssignaPressupost.Size = New System.Drawing.Size(74, 20)
        Me.txtAssignaPressupost.TabIndex = 220
        '
        'lblAssignaPartida
        '
        Me.lblAssignaPartida.BackColor = System.Drawing.Color.Transparent
        Me.lblAssignaPartida.Location = New System.Drawing.Point(6, 79)
        Me.lblAssignaPartida.Name = "lblAssignaPartida"
        Me.lblAssignaPartida.Size = New System.Drawing.Size(49, 19)
        Me.lblAssignaPartida.TabIndex = 224
        Me.lblAssignaPartida.Tag = ""
        Me.lblAssignaPartida.Text = "Partida"
        Me.lblAssignaPartida.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAssignaPressupost
        '
        Me.lblAssignaPressupost.BackColor = System.Drawing.Color.Transparent
        Me.lblAssignaPressupost.Location = New System.Drawing.Point(127, 21)
        Me.lblAssignaPressupost.Name = "lblAssignaPressupost"
        Me.lblAssignaPressupost.Size = New System.Drawing.Size(67, 19)
        Me.lblAssignaPressupost.TabIndex = 223
        Me.lblAssignaPressupost.Tag = "Pressupost{ES}Presupuesto"
        Me.lblAssignaPressupost.Text = "Pressupost"
        Me.lblAssignaPressupost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTriaCentreCost1
        '
        Me.btnTriaCentreCost1.AutoSize = True
        Me.btnTriaCentreCost1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreCost1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreCost1.Image = CType(resources.GetObject("btnTriaCentreCost1.Image"), System.Drawing.Image)
        Me.btnTriaCentreCost1.Location = New System.Drawing.Point(89, 43)
        Me.btnTriaCentreCost1.Name = "btnTriaCentreCost1"
        Me.btnTriaCentreCost1.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreCost1.TabIndex = 221
        Me.btnTriaCentreCost1.TabStop = False
        Me.btnTriaCentreCost1.UseVisualStyleBackColor = True
        '
        'lblAssignaCentre
        '
        Me.lblAssignaCentre.BackColor = System.Drawing.Color.Transparent
        Me.lblAssignaCentre.Location = New System.Drawing.Point(6, 21)
        Me.lblAssignaCentre.Name = "lblAssignaCentre"
        Me.lblAssignaCentre.Size = New System.Drawing.Size(49, 19)
        Me.lblAssignaCentre.TabIndex = 222
        Me.lblAssignaCentre.Tag = "Centre{ES}Centro"
        Me.lblAssignaCentre.Text = "Centre"
        Me.lblAssignaCentre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGenerarExcel})
        Me.ToolStrip1.Location = New System.Drawing.Point(1250, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(24, 656)
        Me.ToolStrip1.TabIndex = 223
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnGenerarExcel
        '
        Me.btnGenerarExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGenerarExcel.Image = CType(resources.GetObject("btnGenerarExcel.Image"), System.Drawing.Image)
        Me.btnGenerarExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGenerarExcel.Name = "btnGenerarExcel"
        Me.btnGenerarExcel.Size = New System.Drawing.Size(21, 20)
        Me.btnGenerarExcel.Text = "Exportar a Excel"
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.BackColor = System.Drawing.SystemColors.Control
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(443, 318)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(10, 13)
        Me.lblProcésEnCurs.TabIndex = 224
        Me.lblProcésEnCurs.Text = "-"
        '
        'pnlCentre
        '
        Me.pnlCentre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCentre.Controls.Add(Me.chkSeleccionaTotsCentre)
        Me.pnlCentre.Controls.Add(Me.btnGuardarCentre)
        Me.pnlCentre.Controls.Add(Me.chkListBoxCentre)
        Me.pnlCentre.Location = New System.Drawing.Point(506, 12)
        Me.pnlCentre.Name = "pnlCentre"
        Me.pnlCentre.Size = New System.Drawing.Size(125, 201)
        Me.pnlCentre.TabIndex = 227
        '
        'chkSeleccionaTotsCentre
        '
        Me.chkSeleccionaTotsCentre.AutoSize = True
        Me.chkSeleccionaTotsCentre.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsCentre.Location = New System.Drawing.Point(24, 148)
        Me.chkSeleccionaTotsCentre.Name = "chkSeleccionaTotsCentre"
        Me.chkSeleccionaTotsCentre.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsCentre.TabIndex = 228
        Me.chkSeleccionaTotsCentre.Text = "Sel. Tots"
        Me.chkSeleccionaTotsCentre.UseVisualStyleBackColor = True
        '
        'btnGuardarCentre
        '
        Me.btnGuardarCentre.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCentre.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCentre.Location = New System.Drawing.Point(3, 167)
        Me.btnGuardarCentre.Name = "btnGuardarCentre"
        Me.btnGuardarCentre.Size = New System.Drawing.Size(119, 29)
        Me.btnGuardarCentre.TabIndex = 226
        Me.btnGuardarCentre.Tag = "Guardar"
        Me.btnGuardarCentre.Text = "Guardar"
        Me.btnGuardarCentre.UseVisualStyleBackColor = False
        '
        'chkListBoxCentre
        '
        Me.chkListBoxCentre.FormattingEnabled = True
        Me.chkListBoxCentre.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxCentre.Name = "chkListBoxCentre"
        Me.chkListBoxCentre.Size = New System.Drawing.Size(122, 139)
        Me.chkListBoxCentre.TabIndex = 225
        '
        'pnlPartidesInvsible
        '
        Me.pnlPartidesInvsible.Controls.Add(Me.Button1)
        Me.pnlPartidesInvsible.Controls.Add(Me.chkListBoxPartidesInvisible)
        Me.pnlPartidesInvsible.Location = New System.Drawing.Point(123, 189)
        Me.pnlPartidesInvsible.Name = "pnlPartidesInvsible"
        Me.pnlPartidesInvsible.Size = New System.Drawing.Size(125, 177)
        Me.pnlPartidesInvsible.TabIndex = 229
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.MenuText
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button1.Location = New System.Drawing.Point(3, 145)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 29)
        Me.Button1.TabIndex = 226
        Me.Button1.Tag = "Guardar"
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'chkListBoxPartidesInvisible
        '
        Me.chkListBoxPartidesInvisible.FormattingEnabled = True
        Me.chkListBoxPartidesInvisible.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxPartidesInvisible.Name = "chkListBoxPartidesInvisible"
        Me.chkListBoxPartidesInvisible.Size = New System.Drawing.Size(122, 139)
        Me.chkListBoxPartidesInvisible.TabIndex = 225
        '
        'pnlPartides
        '
        Me.pnlPartides.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPartides.Controls.Add(Me.chkSeleccionaTotsPartides)
        Me.pnlPartides.Controls.Add(Me.chkListBoxPartides)
        Me.pnlPartides.Controls.Add(Me.btnGuardarPartides)
        Me.pnlPartides.Location = New System.Drawing.Point(631, 12)
        Me.pnlPartides.Name = "pnlPartides"
        Me.pnlPartides.Size = New System.Drawing.Size(125, 201)
        Me.pnlPartides.TabIndex = 228
        '
        'chkSeleccionaTotsPartides
        '
        Me.chkSeleccionaTotsPartides.AutoSize = True
        Me.chkSeleccionaTotsPartides.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsPartides.Location = New System.Drawing.Point(21, 148)
        Me.chkSeleccionaTotsPartides.Name = "chkSeleccionaTotsPartides"
        Me.chkSeleccionaTotsPartides.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsPartides.TabIndex = 228
        Me.chkSeleccionaTotsPartides.Text = "Sel. Tots"
        Me.chkSeleccionaTotsPartides.UseVisualStyleBackColor = True
        '
        'chkListBoxPartides
        '
        Me.chkListBoxPartides.FormattingEnabled = True
        Me.chkListBoxPartides.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxPartides.Name = "chkListBoxPartides"
        Me.chkListBoxPartides.Size = New System.Drawing.Size(122, 139)
        Me.chkListBoxPartides.TabIndex = 225
        '
        'btnGuardarPartides
        '
        Me.btnGuardarPartides.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarPartides.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarPartides.Location = New System.Drawing.Point(3, 167)
        Me.btnGuardarPartides.Name = "btnGuardarPartides"
        Me.btnGuardarPartides.Size = New System.Drawing.Size(119, 29)
        Me.btnGuardarPartides.TabIndex = 226
        Me.btnGuardarPartides.Tag = "Guardar"
        Me.btnGuardarPartides.Text = "Guardar"
        Me.btnGuardarPartides.UseVisualStyleBackColor = False
        '
        'pnlPressupostInvisible
        '
        Me.pnlPressupostInvisible.Controls.Add(Me.BtnGuardarPressupostInvisible)
        Me.pnlPressupostInvisible.Controls.Add(Me.chkListBoxPressupostInvisible)
        Me.pnlPressupostInvisible.Location = New System.Drawing.Point(175, 189)
        Me.pnlPressupostInvisible.Name = "pnlPressupostInvisible"
        Me.pnlPressupostInvisible.Size = New System.Drawing.Size(125, 177)
        Me.pnlPressupostInvisible.TabIndex = 230
        '
        'BtnGuardarPressupostInvisible
        '
        Me.BtnGuardarPressupostInvisible.BackColor = System.Drawing.SystemColors.MenuText
        Me.BtnGuardarPressupostInvisible.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.BtnGuardarPressupostInvisible.Location = New System.Drawing.Point(3, 145)
        Me.BtnGuardarPressupostInvisible.Name = "BtnGuardarPressupostInvisible"
        Me.BtnGuardarPressupostInvisible.Size = New System.Drawing.Size(119, 29)
        Me.BtnGuardarPressupostInvisible.TabIndex = 226
        Me.BtnGuardarPressupostInvisible.Tag = "Guardar"
        Me.BtnGuardarPressupostInvisible.Text = "Guardar"
        Me.BtnGuardarPressupostInvisible.UseVisualStyleBackColor = False
        '
        'chkListBoxPressupostInvisible
        '
        Me.chkListBoxPressupostInvisible.FormattingEnabled = True
        Me.chkListBoxPressupostInvisible.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxPressupostInvisible.Name = "chkListBoxPressupostInvisible"
        Me.chkListBoxPressupostInvisible.Size = New System.Drawing.Size(122, 139)
        Me.chkListBoxPressupostInvisible.TabIndex = 225
        '
        'pnlPressupost
        '
        Me.pnlPressupost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPressupost.Controls.Add(Me.chkSeleccionaTotsPressupost)
        Me.pnlPressupost.Controls.Add(Me.btnGuardarPressupost)
        Me.pnlPressupost.Controls.Add(Me.chkListBoxPressupost)
        Me.pnlPressupost.Location = New System.Drawing.Point(744, 12)
        Me.pnlPressupost.Name = "pnlPressupost"
        Me.pnlPressupost.Size = New System.Drawing.Size(125, 201)
        Me.pnlPressupost.TabIndex = 229
        '
        'chkSeleccionaTotsPressupost
        '
        Me.chkSeleccionaTotsPressupost.AutoSize = True
        Me.chkSeleccionaTotsPressupost.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsPressupost.Location = New System.Drawing.Point(26, 150)
        Me.chkSeleccionaTotsPressupost.Name = "chkSeleccionaTotsPressupost"
        Me.chkSeleccionaTotsPressupost.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsPressupost.TabIndex = 228
        Me.chkSeleccionaTotsPressupost.Text = "Sel. Tots"
        Me.chkSeleccionaTotsPressupost.UseVisualStyleBackColor = True
        '
        'btnGuardarPressupost
        '
        Me.btnGuardarPressupost.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarPressupost.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarPressupost.Location = New System.Drawing.Point(3, 167)
        Me.btnGuardarPressupost.Name = "btnGuardarPressupost"
        Me.btnGuardarPressupost.Size = New System.Drawing.Size(119, 29)
        Me.btnGuardarPressupost.TabIndex = 226
        Me.btnGuardarPressupost.Tag = "Guardar"
        Me.btnGuardarPressupost.Text = "Guardar"
        Me.btnGuardarPressupost.UseVisualStyleBackColor = False
        '
        'chkListBoxPressupost
        '
        Me.chkListBoxPressupost.FormattingEnabled = True
        Me.chkListBoxPressupost.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxPressupost.Name = "chkListBoxPressupost"
        Me.chkListBoxPressupost.Size = New System.Drawing.Size(122, 139)
        Me.chkListBoxPressupost.TabIndex = 225
        '
        'lblTotalImputat
        '
        Me.lblTotalImputat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalImputat.Location = New System.Drawing.Point(919, 652)
        Me.lblTotalImputat.Name = "lblTotalImputat"
        Me.lblTotalImputat.Size = New System.Drawing.Size(106, 14)
        Me.lblTotalImputat.TabIndex = 234
        Me.lblTotalImputat.Text = "0"
        Me.lblTotalImputat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.Location = New System.Drawing.Point(916, 635)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(109, 14)
        Me.lblTotal.TabIndex = 233
        Me.lblTotal.Text = "0"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblImportImputatText
        '
        Me.lblImportImputatText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblImportImputatText.Location = New System.Drawing.Point(804, 652)
        Me.lblImportImputatText.Name = "lblImportImputatText"
        Me.lblImportImputatText.Size = New System.Drawing.Size(109, 13)
        Me.lblImportImputatText.TabIndex = 232
        Me.lblImportImputatText.Tag = "Import Imputat{ES}Importe Imputado"
        Me.lblImportImputatText.Text = "Import Imputat"
        Me.lblImportImputatText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblImportText
        '
        Me.lblImportText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblImportText.Location = New System.Drawing.Point(741, 639)
        Me.lblImportText.Name = "lblImportText"
        Me.lblImportText.Size = New System.Drawing.Size(125, 12)
        Me.lblImportText.TabIndex = 231
        Me.lblImportText.Tag = "Total General:  Import{ES}Total General: Importe"
        Me.lblImportText.Text = "Total General:  Import"
        Me.lblImportText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblImportDesquadrat
        '
        Me.lblImportDesquadrat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblImportDesquadrat.BackColor = System.Drawing.Color.Red
        Me.lblImportDesquadrat.Location = New System.Drawing.Point(1032, 636)
        Me.lblImportDesquadrat.Name = "lblImportDesquadrat"
        Me.lblImportDesquadrat.Size = New System.Drawing.Size(190, 19)
        Me.lblImportDesquadrat.TabIndex = 235
        Me.lblImportDesquadrat.Tag = "1330.08"
        Me.lblImportDesquadrat.Text = "import desquadrat"
        Me.lblImportDesquadrat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'dgv1
        '
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(21, 178)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.Size = New System.Drawing.Size(1226, 445)
        Me.dgv1.TabIndex = 237
        Me.dgv1.Tag = "Comentari{ES}Comentario"
        '
        'chkCarregarTots
        '
        Me.chkCarregarTots.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCarregarTots.AutoSize = True
        Me.chkCarregarTots.ForeColor = System.Drawing.Color.Teal
        Me.chkCarregarTots.Location = New System.Drawing.Point(239, 648)
        Me.chkCarregarTots.Name = "chkCarregarTots"
        Me.chkCarregarTots.Size = New System.Drawing.Size(90, 17)
        Me.chkCarregarTots.TabIndex = 238
        Me.chkCarregarTots.Tag = "Carregar Tots{ES}Cargar Todos"
        Me.chkCarregarTots.Text = "Carregar Tots"
        Me.chkCarregarTots.UseVisualStyleBackColor = True
        '
        'frmAdjudicacions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1274, 680)
        Me.Controls.Add(Me.chkCarregarTots)
        Me.Controls.Add(Me.pnlPartides)
        Me.Controls.Add(Me.lblImportDesquadrat)
        Me.Controls.Add(Me.lblTotalImputat)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.pnlPressupost)
        Me.Controls.Add(Me.lblImportImputatText)
        Me.Controls.Add(Me.lblImportText)
        Me.Controls.Add(Me.pnlPartidesInvsible)
        Me.Controls.Add(Me.pnlPressupostInvisible)
        Me.Controls.Add(Me.pnlCentre)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.pnlCompte)
        Me.Controls.Add(Me.GroupBoxAssignacio)
        Me.Controls.Add(Me.BN_DGV)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBoxFiltratge)
        Me.Controls.Add(Me.dgv1)
        Me.MaximumSize = New System.Drawing.Size(1540, 900)
        Me.MinimumSize = New System.Drawing.Size(1280, 395)
        Me.Name = "frmAdjudicacions"
        Me.Text = "frmAdjudicacions"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        Me.GroupBox1Data.ResumeLayout(False)
        Me.GroupBox1Data.PerformLayout()
        Me.GroupBoxFiltratge.ResumeLayout(False)
        Me.GroupBoxFiltratge.PerformLayout()
        Me.grpDiari.ResumeLayout(False)
        Me.pnlCompte.ResumeLayout(False)
        Me.pnlCompte.PerformLayout()
        Me.GroupBoxAssignacio.ResumeLayout(False)
        Me.GroupBoxAssignacio.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlCentre.ResumeLayout(False)
        Me.pnlCentre.PerformLayout()
        Me.pnlPartidesInvsible.ResumeLayout(False)
        Me.pnlPartides.ResumeLayout(False)
        Me.pnlPartides.PerformLayout()
        Me.pnlPressupostInvisible.ResumeLayout(False)
        Me.pnlPressupost.ResumeLayout(False)
        Me.pnlPressupost.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
