<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAmortitzacions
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAmortitzacions))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarNou = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatGeneral = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResumlAmortAnuals = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgrupatPerCompteDimmobilitzatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SenseAgruparToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportarAmortExerciciAnterior = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefrescar = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvDet = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.comboFiltreImmob = New System.Windows.Forms.ComboBox()
        Me.btAssentaments = New System.Windows.Forms.Button()
        Me.btAmortitzacions = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnNou = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnEditar = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.BN_DGV = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BN_Detall = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorDeleteItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveFirstItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnNouDet = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnEditarDet = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnEliminarDet = New System.Windows.Forms.ToolStripButton()
        Me.BS_Detall = New System.Windows.Forms.BindingSource(Me.components)
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.BN_Detall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_Detall.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.BS_Detall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditar, Me.mnuLlistats, Me.mnuUtilitats, Me.mnuRefrescar})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(918, 24)
        Me.MenuStrip1.TabIndex = 122
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuEditar
        '
        Me.mnuEditar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditarNou, Me.mnuEditarModificar, Me.mnuEditarEliminar, Me.ToolStripSeparator1, Me.mnuSortir})
        Me.mnuEditar.Name = "mnuEditar"
        Me.mnuEditar.Size = New System.Drawing.Size(49, 20)
        Me.mnuEditar.Text = "Editar"
        '
        'mnuEditarNou
        '
        Me.mnuEditarNou.Image = CType(resources.GetObject("mnuEditarNou.Image"), System.Drawing.Image)
        Me.mnuEditarNou.Name = "mnuEditarNou"
        Me.mnuEditarNou.Size = New System.Drawing.Size(125, 22)
        Me.mnuEditarNou.Tag = "Nou{ES}Nuevo"
        Me.mnuEditarNou.Text = "Nou"
        '
        'mnuEditarModificar
        '
        Me.mnuEditarModificar.Image = CType(resources.GetObject("mnuEditarModificar.Image"), System.Drawing.Image)
        Me.mnuEditarModificar.Name = "mnuEditarModificar"
        Me.mnuEditarModificar.Size = New System.Drawing.Size(125, 22)
        Me.mnuEditarModificar.Text = "Modificar"
        '
        'mnuEditarEliminar
        '
        Me.mnuEditarEliminar.Image = CType(resources.GetObject("mnuEditarEliminar.Image"), System.Drawing.Image)
        Me.mnuEditarEliminar.Name = "mnuEditarEliminar"
        Me.mnuEditarEliminar.Size = New System.Drawing.Size(125, 22)
        Me.mnuEditarEliminar.Text = "Eliminar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(122, 6)
        '
        'mnuSortir
        '
        Me.mnuSortir.Image = CType(resources.GetObject("mnuSortir.Image"), System.Drawing.Image)
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(125, 22)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "&Sortir"
        '
        'mnuLlistats
        '
        Me.mnuLlistats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatGeneral, Me.mnuResumlAmortAnuals})
        Me.mnuLlistats.Name = "mnuLlistats"
        Me.mnuLlistats.Size = New System.Drawing.Size(55, 20)
        Me.mnuLlistats.Tag = "Llistats{ES}Listados"
        Me.mnuLlistats.Text = "Llistats"
        '
        'mnuLlistatGeneral
        '
        Me.mnuLlistatGeneral.Name = "mnuLlistatGeneral"
        Me.mnuLlistatGeneral.Size = New System.Drawing.Size(228, 22)
        Me.mnuLlistatGeneral.Text = "Llistat General"
        '
        'mnuResumlAmortAnuals
        '
        Me.mnuResumlAmortAnuals.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgrupatPerCompteDimmobilitzatToolStripMenuItem, Me.SenseAgruparToolStripMenuItem})
        Me.mnuResumlAmortAnuals.Name = "mnuResumlAmortAnuals"
        Me.mnuResumlAmortAnuals.Size = New System.Drawing.Size(228, 22)
        Me.mnuResumlAmortAnuals.Text = "Resum amortitzacions anuals"
        '
        'AgrupatPerCompteDimmobilitzatToolStripMenuItem
        '
        Me.AgrupatPerCompteDimmobilitzatToolStripMenuItem.Name = "AgrupatPerCompteDimmobilitzatToolStripMenuItem"
        Me.AgrupatPerCompteDimmobilitzatToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.AgrupatPerCompteDimmobilitzatToolStripMenuItem.Text = "Agrupat per compte d'immobilitzat"
        '
        'SenseAgruparToolStripMenuItem
        '
        Me.SenseAgruparToolStripMenuItem.Name = "SenseAgruparToolStripMenuItem"
        Me.SenseAgruparToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.SenseAgruparToolStripMenuItem.Text = "Sense agrupar"
        '
        'mnuUtilitats
        '
        Me.mnuUtilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImportarAmortExerciciAnterior})
        Me.mnuUtilitats.Name = "mnuUtilitats"
        Me.mnuUtilitats.Size = New System.Drawing.Size(59, 20)
        Me.mnuUtilitats.Tag = "Utilitats{ES}Utilidades"
        Me.mnuUtilitats.Text = "Utilitats"
        '
        'mnuImportarAmortExerciciAnterior
        '
        Me.mnuImportarAmortExerciciAnterior.Name = "mnuImportarAmortExerciciAnterior"
        Me.mnuImportarAmortExerciciAnterior.Size = New System.Drawing.Size(386, 22)
        Me.mnuImportarAmortExerciciAnterior.Tag = "Importar immobilitzat i amortitzacions de l'exercici anterior{ES}Importar inmovil" & _
    "izado del ejercicio anterior"
        Me.mnuImportarAmortExerciciAnterior.Text = "Importar immobilitzat i amortitzacions de l'exercici anterior"
        '
        'mnuRefrescar
        '
        Me.mnuRefrescar.Image = My.Resources.Resources.Refrescar
        Me.mnuRefrescar.Name = "mnuRefrescar"
        Me.mnuRefrescar.Size = New System.Drawing.Size(83, 20)
        Me.mnuRefrescar.Text = "Refrescar"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvDet)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 393)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(918, 117)
        Me.Panel2.TabIndex = 131
        '
        'dgvDet
        '
        Me.dgvDet.AllowUserToAddRows = False
        Me.dgvDet.AllowUserToDeleteRows = False
        Me.dgvDet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDet.Location = New System.Drawing.Point(12, 6)
        Me.dgvDet.Name = "dgvDet"
        Me.dgvDet.RowHeadersWidth = 25
        Me.dgvDet.RowTemplate.Height = 18
        Me.dgvDet.Size = New System.Drawing.Size(894, 105)
        Me.dgvDet.TabIndex = 127
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.comboFiltreImmob)
        Me.Panel4.Controls.Add(Me.btAssentaments)
        Me.Panel4.Controls.Add(Me.btAmortitzacions)
        Me.Panel4.Controls.Add(Me.ToolStrip1)
        Me.Panel4.Controls.Add(Me.BN_DGV)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 24)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(918, 31)
        Me.Panel4.TabIndex = 133
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(701, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 13)
        Me.Label14.TabIndex = 133
        Me.Label14.Tag = "Filtre{ES}Filtro"
        Me.Label14.Text = "Filtre"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboFiltreImmob
        '
        Me.comboFiltreImmob.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboFiltreImmob.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboFiltreImmob.FormattingEnabled = True
        Me.comboFiltreImmob.Location = New System.Drawing.Point(788, 3)
        Me.comboFiltreImmob.Name = "comboFiltreImmob"
        Me.comboFiltreImmob.Size = New System.Drawing.Size(118, 22)
        Me.comboFiltreImmob.TabIndex = 132
        Me.comboFiltreImmob.TabStop = False
        '
        'btAssentaments
        '
        Me.btAssentaments.Location = New System.Drawing.Point(552, 4)
        Me.btAssentaments.Name = "btAssentaments"
        Me.btAssentaments.Size = New System.Drawing.Size(105, 23)
        Me.btAssentaments.TabIndex = 131
        Me.btAssentaments.Tag = "Gen. Assent.{ES}Gen. Asient."
        Me.btAssentaments.Text = "Gen. Assent."
        Me.btAssentaments.UseVisualStyleBackColor = True
        '
        'btAmortitzacions
        '
        Me.btAmortitzacions.Location = New System.Drawing.Point(422, 4)
        Me.btAmortitzacions.Name = "btAmortitzacions"
        Me.btAmortitzacions.Size = New System.Drawing.Size(105, 23)
        Me.btAmortitzacions.TabIndex = 130
        Me.btAmortitzacions.Tag = "Amortitzacions{ES}Amortizaciones"
        Me.btAmortitzacions.Text = "Amortitzacions"
        Me.btAmortitzacions.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNou, Me.tsbtnEditar, Me.tsbtnEliminar})
        Me.ToolStrip1.Location = New System.Drawing.Point(282, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(81, 25)
        Me.ToolStrip1.TabIndex = 127
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnNou
        '
        Me.tsbtnNou.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnNou.Image = CType(resources.GetObject("tsbtnNou.Image"), System.Drawing.Image)
        Me.tsbtnNou.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNou.Name = "tsbtnNou"
        Me.tsbtnNou.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnNou.Tag = "Nou{ES}Nuevo"
        Me.tsbtnNou.Text = "Nou"
        '
        'tsbtnEditar
        '
        Me.tsbtnEditar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnEditar.Image = CType(resources.GetObject("tsbtnEditar.Image"), System.Drawing.Image)
        Me.tsbtnEditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEditar.Name = "tsbtnEditar"
        Me.tsbtnEditar.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnEditar.Text = "&Modificar"
        '
        'tsbtnEliminar
        '
        Me.tsbtnEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnEliminar.Image = CType(resources.GetObject("tsbtnEliminar.Image"), System.Drawing.Image)
        Me.tsbtnEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEliminar.Name = "tsbtnEliminar"
        Me.tsbtnEliminar.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnEliminar.Text = "Eliminar"
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BN_DGV.AutoSize = False
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BN_DGV.Location = New System.Drawing.Point(3, 3)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(253, 25)
        Me.BN_DGV.TabIndex = 126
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
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 20)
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgv1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 55)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(918, 338)
        Me.Panel1.TabIndex = 136
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(12, 6)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(894, 278)
        Me.dgv1.TabIndex = 126
        '
        'Splitter1
        '
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 390)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(918, 3)
        Me.Splitter1.TabIndex = 138
        Me.Splitter1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BN_Detall)
        Me.Panel3.Controls.Add(Me.ToolStrip2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 358)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(918, 32)
        Me.Panel3.TabIndex = 139
        '
        'BN_Detall
        '
        Me.BN_Detall.AddNewItem = Me.BindingNavigatorAddNewItem1
        Me.BN_Detall.AutoSize = False
        Me.BN_Detall.CountItem = Me.BindingNavigatorCountItem1
        Me.BN_Detall.DeleteItem = Me.BindingNavigatorDeleteItem1
        Me.BN_Detall.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_Detall.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem1, Me.BindingNavigatorMovePreviousItem1, Me.BindingNavigatorSeparator3, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.BindingNavigatorSeparator4, Me.BindingNavigatorMoveNextItem1, Me.BindingNavigatorMoveLastItem1, Me.BindingNavigatorSeparator5, Me.BindingNavigatorAddNewItem1, Me.BindingNavigatorDeleteItem1})
        Me.BN_Detall.Location = New System.Drawing.Point(3, 0)
        Me.BN_Detall.MoveFirstItem = Me.BindingNavigatorMoveFirstItem1
        Me.BN_Detall.MoveLastItem = Me.BindingNavigatorMoveLastItem1
        Me.BN_Detall.MoveNextItem = Me.BindingNavigatorMoveNextItem1
        Me.BN_Detall.MovePreviousItem = Me.BindingNavigatorMovePreviousItem1
        Me.BN_Detall.Name = "BN_Detall"
        Me.BN_Detall.PositionItem = Me.BindingNavigatorPositionItem1
        Me.BN_Detall.Size = New System.Drawing.Size(253, 29)
        Me.BN_Detall.TabIndex = 128
        Me.BN_Detall.Text = "BindingNavigator1"
        '
        'BindingNavigatorAddNewItem1
        '
        Me.BindingNavigatorAddNewItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem1.Image = CType(resources.GetObject("BindingNavigatorAddNewItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem1.Name = "BindingNavigatorAddNewItem1"
        Me.BindingNavigatorAddNewItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem1.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorAddNewItem1.Text = "Agregar nuevo"
        '
        'BindingNavigatorCountItem1
        '
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem1"
        Me.BindingNavigatorCountItem1.Size = New System.Drawing.Size(37, 26)
        Me.BindingNavigatorCountItem1.Text = "de {0}"
        Me.BindingNavigatorCountItem1.ToolTipText = "Número total de elementos"
        '
        'BindingNavigatorDeleteItem1
        '
        Me.BindingNavigatorDeleteItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem1.Image = CType(resources.GetObject("BindingNavigatorDeleteItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem1.Name = "BindingNavigatorDeleteItem1"
        Me.BindingNavigatorDeleteItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem1.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorDeleteItem1.Text = "Eliminar"
        '
        'BindingNavigatorMoveFirstItem1
        '
        Me.BindingNavigatorMoveFirstItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem1.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem1.Name = "BindingNavigatorMoveFirstItem1"
        Me.BindingNavigatorMoveFirstItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem1.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMoveFirstItem1.Text = "Mover primero"
        '
        'BindingNavigatorMovePreviousItem1
        '
        Me.BindingNavigatorMovePreviousItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem1.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem1.Name = "BindingNavigatorMovePreviousItem1"
        Me.BindingNavigatorMovePreviousItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem1.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMovePreviousItem1.Text = "Mover anterior"
        '
        'BindingNavigatorSeparator3
        '
        Me.BindingNavigatorSeparator3.Name = "BindingNavigatorSeparator3"
        Me.BindingNavigatorSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        'BindingNavigatorPositionItem1
        '
        Me.BindingNavigatorPositionItem1.AccessibleName = "Posición"
        Me.BindingNavigatorPositionItem1.AutoSize = False
        Me.BindingNavigatorPositionItem1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BindingNavigatorPositionItem1.Name = "BindingNavigatorPositionItem1"
        Me.BindingNavigatorPositionItem1.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem1.Text = "0"
        Me.BindingNavigatorPositionItem1.ToolTipText = "Posición actual"
        '
        'BindingNavigatorSeparator4
        '
        Me.BindingNavigatorSeparator4.Name = "BindingNavigatorSeparator4"
        Me.BindingNavigatorSeparator4.Size = New System.Drawing.Size(6, 29)
        '
        'BindingNavigatorMoveNextItem1
        '
        Me.BindingNavigatorMoveNextItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem1.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem1.Name = "BindingNavigatorMoveNextItem1"
        Me.BindingNavigatorMoveNextItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem1.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMoveNextItem1.Text = "Mover siguiente"
        '
        'BindingNavigatorMoveLastItem1
        '
        Me.BindingNavigatorMoveLastItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem1.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem1.Name = "BindingNavigatorMoveLastItem1"
        Me.BindingNavigatorMoveLastItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem1.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMoveLastItem1.Text = "Mover último"
        '
        'BindingNavigatorSeparator5
        '
        Me.BindingNavigatorSeparator5.Name = "BindingNavigatorSeparator5"
        Me.BindingNavigatorSeparator5.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNouDet, Me.tsbtnEditarDet, Me.tsbtnEliminarDet})
        Me.ToolStrip2.Location = New System.Drawing.Point(283, 4)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(81, 25)
        Me.ToolStrip2.TabIndex = 127
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbtnNouDet
        '
        Me.tsbtnNouDet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnNouDet.Image = CType(resources.GetObject("tsbtnNouDet.Image"), System.Drawing.Image)
        Me.tsbtnNouDet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNouDet.Name = "tsbtnNouDet"
        Me.tsbtnNouDet.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnNouDet.Tag = "Nou{ES}Nuevo"
        Me.tsbtnNouDet.Text = "Nou"
        '
        'tsbtnEditarDet
        '
        Me.tsbtnEditarDet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnEditarDet.Image = CType(resources.GetObject("tsbtnEditarDet.Image"), System.Drawing.Image)
        Me.tsbtnEditarDet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEditarDet.Name = "tsbtnEditarDet"
        Me.tsbtnEditarDet.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnEditarDet.Text = "&Modificar"
        '
        'tsbtnEliminarDet
        '
        Me.tsbtnEliminarDet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnEliminarDet.Image = CType(resources.GetObject("tsbtnEliminarDet.Image"), System.Drawing.Image)
        Me.tsbtnEliminarDet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEliminarDet.Name = "tsbtnEliminarDet"
        Me.tsbtnEliminarDet.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnEliminarDet.Text = "Eliminar"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmAmortitzacions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(918, 510)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmAmortitzacions"
        Me.Tag = "Immobilitzat i amortitzacions{ES}Inmovilizado y amortizaciones"
        Me.Text = "7"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.BN_Detall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_Detall.ResumeLayout(False)
        Me.BN_Detall.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.BS_Detall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarNou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarModificar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSortir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefrescar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BS_Detall As System.Windows.Forms.BindingSource
    Friend WithEvents BS_DGV As System.Windows.Forms.BindingSource
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvDet As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnNou As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnEditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnEliminar As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnNouDet As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnEditarDet As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnEliminarDet As System.Windows.Forms.ToolStripButton
    Friend WithEvents BN_Detall As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorCountItem1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btAmortitzacions As System.Windows.Forms.Button
    Friend WithEvents btAssentaments As System.Windows.Forms.Button
    Friend WithEvents mnuLlistatGeneral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents comboFiltreImmob As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents mnuResumlAmortAnuals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgrupatPerCompteDimmobilitzatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SenseAgruparToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportarAmortExerciciAnterior As ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
