<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssentaments
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssentaments))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuEditar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditarNou = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditarModificar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditarEliminarGrup = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLlistats = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLlistatDiari = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilitats = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCanviNumero = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilitatsOrdenarCronologic = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCercarAssentaments = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRefrescar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbtnNou = New System.Windows.Forms.ToolStripButton
        Me.tsbtnEditar = New System.Windows.Forms.ToolStripButton
        Me.tsbtnEliminar = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCercar = New System.Windows.Forms.ToolStripButton
        Me.dgvAssentaments = New System.Windows.Forms.DataGridView
        Me.lblProcésEnCurs = New System.Windows.Forms.Label
        Me.lblImportDesquadrat = New System.Windows.Forms.Label
        Me.lblTotalH = New System.Windows.Forms.Label
        Me.lblTotalD = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtAssentament = New System.Windows.Forms.TextBox
        Me.lblAssentament = New System.Windows.Forms.Label
        Me.btnExtracte = New System.Windows.Forms.Button
        Me.BN_DGV = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.comboDiaris = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTotalDiariD = New System.Windows.Forms.Label
        Me.lblTotalDiariH = New System.Windows.Forms.Label
        Me.lblImportDesquadratDiari = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnDiaris = New System.Windows.Forms.Button
        Me.btnMoure = New System.Windows.Forms.Button
        Me.grpDiari = New System.Windows.Forms.GroupBox
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvAssentaments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDiari.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditar, Me.mnuLlistats, Me.mnuUtilitats, Me.mnuRefrescar})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1221, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuEditar
        '
        Me.mnuEditar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditarNou, Me.mnuEditarModificar, Me.mnuEditarEliminarGrup, Me.ToolStripSeparator2, Me.mnuSortir})
        Me.mnuEditar.Name = "mnuEditar"
        Me.mnuEditar.Size = New System.Drawing.Size(49, 20)
        Me.mnuEditar.Text = "Editar"
        '
        'mnuEditarNou
        '
        Me.mnuEditarNou.Image = CType(resources.GetObject("mnuEditarNou.Image"), System.Drawing.Image)
        Me.mnuEditarNou.Name = "mnuEditarNou"
        Me.mnuEditarNou.Size = New System.Drawing.Size(208, 22)
        Me.mnuEditarNou.Tag = "Nou{ES}Nuevo"
        Me.mnuEditarNou.Text = "Nou"
        '
        'mnuEditarModificar
        '
        Me.mnuEditarModificar.Image = CType(resources.GetObject("mnuEditarModificar.Image"), System.Drawing.Image)
        Me.mnuEditarModificar.Name = "mnuEditarModificar"
        Me.mnuEditarModificar.Size = New System.Drawing.Size(208, 22)
        Me.mnuEditarModificar.Text = "Modificar"
        '
        'mnuEditarEliminarGrup
        '
        Me.mnuEditarEliminarGrup.Image = CType(resources.GetObject("mnuEditarEliminarGrup.Image"), System.Drawing.Image)
        Me.mnuEditarEliminarGrup.Name = "mnuEditarEliminarGrup"
        Me.mnuEditarEliminarGrup.Size = New System.Drawing.Size(208, 22)
        Me.mnuEditarEliminarGrup.Tag = "Eliminar un grup de línies{ES}Eliminar un grupo de lineas"
        Me.mnuEditarEliminarGrup.Text = "Eliminar un grup de línies"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(205, 6)
        '
        'mnuSortir
        '
        Me.mnuSortir.Image = CType(resources.GetObject("mnuSortir.Image"), System.Drawing.Image)
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(208, 22)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "&Sortir"
        '
        'mnuLlistats
        '
        Me.mnuLlistats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatDiari})
        Me.mnuLlistats.Name = "mnuLlistats"
        Me.mnuLlistats.Size = New System.Drawing.Size(55, 20)
        Me.mnuLlistats.Tag = "Llistats{ES}Listados"
        Me.mnuLlistats.Text = "Llistats"
        '
        'mnuLlistatDiari
        '
        Me.mnuLlistatDiari.Name = "mnuLlistatDiari"
        Me.mnuLlistatDiari.Size = New System.Drawing.Size(151, 22)
        Me.mnuLlistatDiari.Tag = "1300.02"
        Me.mnuLlistatDiari.Text = "Llistat del Diari"
        '
        'mnuUtilitats
        '
        Me.mnuUtilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCanviNumero, Me.mnuUtilitatsOrdenarCronologic, Me.mnuCercarAssentaments})
        Me.mnuUtilitats.Name = "mnuUtilitats"
        Me.mnuUtilitats.Size = New System.Drawing.Size(59, 20)
        Me.mnuUtilitats.Tag = "Utilitats{ES}Utilidades"
        Me.mnuUtilitats.Text = "Utilitats"
        '
        'mnuCanviNumero
        '
        Me.mnuCanviNumero.Name = "mnuCanviNumero"
        Me.mnuCanviNumero.Size = New System.Drawing.Size(268, 22)
        Me.mnuCanviNumero.Tag = "1300.04"
        Me.mnuCanviNumero.Text = "Canviar el número d'un assentament"
        '
        'mnuUtilitatsOrdenarCronologic
        '
        Me.mnuUtilitatsOrdenarCronologic.Image = CType(resources.GetObject("mnuUtilitatsOrdenarCronologic.Image"), System.Drawing.Image)
        Me.mnuUtilitatsOrdenarCronologic.Name = "mnuUtilitatsOrdenarCronologic"
        Me.mnuUtilitatsOrdenarCronologic.Size = New System.Drawing.Size(268, 22)
        Me.mnuUtilitatsOrdenarCronologic.Tag = "1300.01"
        Me.mnuUtilitatsOrdenarCronologic.Text = "Ordenació cronològica"
        '
        'mnuCercarAssentaments
        '
        Me.mnuCercarAssentaments.Image = CType(resources.GetObject("mnuCercarAssentaments.Image"), System.Drawing.Image)
        Me.mnuCercarAssentaments.Name = "mnuCercarAssentaments"
        Me.mnuCercarAssentaments.Size = New System.Drawing.Size(268, 22)
        Me.mnuCercarAssentaments.Tag = "Cercar assentaments{ES}Buscar asientos"
        Me.mnuCercarAssentaments.Text = "Cercar assentaments"
        '
        'mnuRefrescar
        '
        Me.mnuRefrescar.Image = My.Resources.Resources.Refrescar
        Me.mnuRefrescar.Name = "mnuRefrescar"
        Me.mnuRefrescar.Size = New System.Drawing.Size(83, 20)
        Me.mnuRefrescar.Text = "Refrescar"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNou, Me.tsbtnEditar, Me.tsbtnEliminar, Me.tsbtnCercar})
        Me.ToolStrip1.Location = New System.Drawing.Point(1197, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(24, 547)
        Me.ToolStrip1.TabIndex = 115
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnNou
        '
        Me.tsbtnNou.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnNou.Image = CType(resources.GetObject("tsbtnNou.Image"), System.Drawing.Image)
        Me.tsbtnNou.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNou.Name = "tsbtnNou"
        Me.tsbtnNou.Size = New System.Drawing.Size(21, 20)
        Me.tsbtnNou.Text = "ToolStripButton1"
        '
        'tsbtnEditar
        '
        Me.tsbtnEditar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnEditar.Image = CType(resources.GetObject("tsbtnEditar.Image"), System.Drawing.Image)
        Me.tsbtnEditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEditar.Name = "tsbtnEditar"
        Me.tsbtnEditar.Size = New System.Drawing.Size(21, 20)
        Me.tsbtnEditar.Text = "ToolStripButton1"
        '
        'tsbtnEliminar
        '
        Me.tsbtnEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnEliminar.Image = CType(resources.GetObject("tsbtnEliminar.Image"), System.Drawing.Image)
        Me.tsbtnEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEliminar.Name = "tsbtnEliminar"
        Me.tsbtnEliminar.Size = New System.Drawing.Size(21, 20)
        Me.tsbtnEliminar.Text = "ToolStripButton1"
        '
        'tsbtnCercar
        '
        Me.tsbtnCercar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCercar.Image = CType(resources.GetObject("tsbtnCercar.Image"), System.Drawing.Image)
        Me.tsbtnCercar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCercar.Name = "tsbtnCercar"
        Me.tsbtnCercar.Size = New System.Drawing.Size(21, 20)
        Me.tsbtnCercar.Text = "ToolStripButton1"
        '
        'dgvAssentaments
        '
        Me.dgvAssentaments.AllowUserToAddRows = False
        Me.dgvAssentaments.AllowUserToDeleteRows = False
        Me.dgvAssentaments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAssentaments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAssentaments.Location = New System.Drawing.Point(12, 69)
        Me.dgvAssentaments.Name = "dgvAssentaments"
        Me.dgvAssentaments.RowHeadersWidth = 25
        Me.dgvAssentaments.RowTemplate.Height = 18
        Me.dgvAssentaments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAssentaments.Size = New System.Drawing.Size(1171, 456)
        Me.dgvAssentaments.TabIndex = 113
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.BackColor = System.Drawing.Color.LightBlue
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(343, 206)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(12, 15)
        Me.lblProcésEnCurs.TabIndex = 116
        Me.lblProcésEnCurs.Text = "-"
        Me.lblProcésEnCurs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblProcésEnCurs.Visible = False
        '
        'lblImportDesquadrat
        '
        Me.lblImportDesquadrat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblImportDesquadrat.BackColor = System.Drawing.Color.Red
        Me.lblImportDesquadrat.Location = New System.Drawing.Point(696, 543)
        Me.lblImportDesquadrat.Name = "lblImportDesquadrat"
        Me.lblImportDesquadrat.Size = New System.Drawing.Size(190, 19)
        Me.lblImportDesquadrat.TabIndex = 142
        Me.lblImportDesquadrat.Tag = "1330.08"
        Me.lblImportDesquadrat.Text = "import desquadrat"
        Me.lblImportDesquadrat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalH
        '
        Me.lblTotalH.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalH.Location = New System.Drawing.Point(590, 553)
        Me.lblTotalH.Name = "lblTotalH"
        Me.lblTotalH.Size = New System.Drawing.Size(100, 14)
        Me.lblTotalH.TabIndex = 146
        Me.lblTotalH.Text = "0"
        Me.lblTotalH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalD
        '
        Me.lblTotalD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalD.Location = New System.Drawing.Point(590, 537)
        Me.lblTotalD.Name = "lblTotalD"
        Me.lblTotalD.Size = New System.Drawing.Size(100, 14)
        Me.lblTotalD.TabIndex = 145
        Me.lblTotalD.Text = "0"
        Me.lblTotalD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(511, 554)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 144
        Me.Label6.Text = "H"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(458, 537)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 12)
        Me.Label7.TabIndex = 143
        Me.Label7.Tag = "Total General:  D{ES}TotalGeneral  D"
        Me.Label7.Text = "Total General:  D"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAssentament
        '
        Me.txtAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAssentament.Location = New System.Drawing.Point(360, 546)
        Me.txtAssentament.Name = "txtAssentament"
        Me.txtAssentament.Size = New System.Drawing.Size(48, 20)
        Me.txtAssentament.TabIndex = 147
        '
        'lblAssentament
        '
        Me.lblAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAssentament.Location = New System.Drawing.Point(254, 549)
        Me.lblAssentament.Name = "lblAssentament"
        Me.lblAssentament.Size = New System.Drawing.Size(105, 13)
        Me.lblAssentament.TabIndex = 148
        Me.lblAssentament.Tag = "Nº Assentament{ES}Nº Asiento"
        Me.lblAssentament.Text = "Nº Assentament"
        Me.lblAssentament.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnExtracte
        '
        Me.btnExtracte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExtracte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnExtracte.Location = New System.Drawing.Point(412, 535)
        Me.btnExtracte.Name = "btnExtracte"
        Me.btnExtracte.Size = New System.Drawing.Size(80, 35)
        Me.btnExtracte.TabIndex = 149
        Me.btnExtracte.Tag = "3500.002"
        Me.btnExtracte.Text = "e&xtracte de moviments"
        Me.btnExtracte.UseVisualStyleBackColor = False
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BN_DGV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BN_DGV.Location = New System.Drawing.Point(9, 537)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(257, 25)
        Me.BN_DGV.TabIndex = 169
        Me.BN_DGV.Text = "BindingNavigator1"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = "Agregar nuevo"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(37, 22)
        Me.BindingNavigatorCountItem.Text = "de {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Número total de elementos"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorDeleteItem.Text = "Eliminar"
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
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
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
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(448, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 12)
        Me.Label1.TabIndex = 138
        Me.Label1.Tag = "Total Diari:  D{ES}Total Diario  D"
        Me.Label1.Text = "Total Diari:  D"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(501, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "H"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalDiariD
        '
        Me.lblTotalDiariD.Location = New System.Drawing.Point(576, 9)
        Me.lblTotalDiariD.Name = "lblTotalDiariD"
        Me.lblTotalDiariD.Size = New System.Drawing.Size(100, 14)
        Me.lblTotalDiariD.TabIndex = 140
        Me.lblTotalDiariD.Text = "0"
        Me.lblTotalDiariD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalDiariH
        '
        Me.lblTotalDiariH.Location = New System.Drawing.Point(576, 25)
        Me.lblTotalDiariH.Name = "lblTotalDiariH"
        Me.lblTotalDiariH.Size = New System.Drawing.Size(100, 14)
        Me.lblTotalDiariH.TabIndex = 141
        Me.lblTotalDiariH.Text = "0"
        Me.lblTotalDiariH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblImportDesquadratDiari
        '
        Me.lblImportDesquadratDiari.BackColor = System.Drawing.Color.Red
        Me.lblImportDesquadratDiari.Location = New System.Drawing.Point(681, 15)
        Me.lblImportDesquadratDiari.Name = "lblImportDesquadratDiari"
        Me.lblImportDesquadratDiari.Size = New System.Drawing.Size(190, 19)
        Me.lblImportDesquadratDiari.TabIndex = 117
        Me.lblImportDesquadratDiari.Tag = "1330.08"
        Me.lblImportDesquadratDiari.Text = "import desquadrat"
        Me.lblImportDesquadratDiari.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'btnDiaris
        '
        Me.btnDiaris.BackColor = System.Drawing.Color.PeachPuff
        Me.btnDiaris.Location = New System.Drawing.Point(241, 7)
        Me.btnDiaris.Name = "btnDiaris"
        Me.btnDiaris.Size = New System.Drawing.Size(155, 20)
        Me.btnDiaris.TabIndex = 143
        Me.btnDiaris.Tag = "51.002"
        Me.btnDiaris.Text = "Manteniment de Diaris"
        Me.btnDiaris.UseVisualStyleBackColor = False
        '
        'btnMoure
        '
        Me.btnMoure.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnMoure.Location = New System.Drawing.Point(241, 26)
        Me.btnMoure.Name = "btnMoure"
        Me.btnMoure.Size = New System.Drawing.Size(155, 20)
        Me.btnMoure.TabIndex = 144
        Me.btnMoure.Tag = "51.011"
        Me.btnMoure.Text = "Moure assentaments"
        Me.btnMoure.UseVisualStyleBackColor = False
        '
        'grpDiari
        '
        Me.grpDiari.Controls.Add(Me.btnMoure)
        Me.grpDiari.Controls.Add(Me.btnDiaris)
        Me.grpDiari.Controls.Add(Me.Label3)
        Me.grpDiari.Controls.Add(Me.lblImportDesquadratDiari)
        Me.grpDiari.Controls.Add(Me.lblTotalDiariH)
        Me.grpDiari.Controls.Add(Me.lblTotalDiariD)
        Me.grpDiari.Controls.Add(Me.Label2)
        Me.grpDiari.Controls.Add(Me.Label1)
        Me.grpDiari.Controls.Add(Me.comboDiaris)
        Me.grpDiari.Location = New System.Drawing.Point(12, 21)
        Me.grpDiari.Name = "grpDiari"
        Me.grpDiari.Size = New System.Drawing.Size(879, 47)
        Me.grpDiari.TabIndex = 0
        Me.grpDiari.TabStop = False
        Me.grpDiari.Tag = ""
        '
        'frmAssentaments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1221, 571)
        Me.Controls.Add(Me.BN_DGV)
        Me.Controls.Add(Me.btnExtracte)
        Me.Controls.Add(Me.lblAssentament)
        Me.Controls.Add(Me.txtAssentament)
        Me.Controls.Add(Me.lblImportDesquadrat)
        Me.Controls.Add(Me.lblTotalH)
        Me.Controls.Add(Me.lblTotalD)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.dgvAssentaments)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.grpDiari)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmAssentaments"
        Me.Tag = "1300"
        Me.Text = "Assentaments"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvAssentaments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDiari.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarModificar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarEliminarGrup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSortir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistatDiari As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanviNumero As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefrescar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnNou As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvAssentaments As System.Windows.Forms.DataGridView
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents mnuEditarNou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitatsOrdenarCronologic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblImportDesquadrat As System.Windows.Forms.Label
    Friend WithEvents lblTotalH As System.Windows.Forms.Label
    Friend WithEvents lblTotalD As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mnuCercarAssentaments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtAssentament As System.Windows.Forms.TextBox
    Friend WithEvents lblAssentament As System.Windows.Forms.Label
    Friend WithEvents btnExtracte As System.Windows.Forms.Button
    Friend WithEvents BN_DGV As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BS_DGV As System.Windows.Forms.BindingSource
    Friend WithEvents tsbtnEditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCercar As System.Windows.Forms.ToolStripButton
    Friend WithEvents comboDiaris As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTotalDiariD As System.Windows.Forms.Label
    Friend WithEvents lblTotalDiariH As System.Windows.Forms.Label
    Friend WithEvents lblImportDesquadratDiari As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDiaris As System.Windows.Forms.Button
    Friend WithEvents btnMoure As System.Windows.Forms.Button
    Friend WithEvents grpDiari As System.Windows.Forms.GroupBox
End Class
