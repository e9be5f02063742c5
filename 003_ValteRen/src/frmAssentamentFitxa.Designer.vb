Partial Class frmAssentamentFitxa
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssentamentFitxa))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuEditar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLíniaNova = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLíniaModificar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLíniaInsertar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLíniaEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLíniaMoure = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAssentamentNou = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAssentamentEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem
        Me.BN_DGV = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnLíniaNova = New System.Windows.Forms.ToolStripButton
        Me.tsbtnLíniaModificar = New System.Windows.Forms.ToolStripButton
        Me.tsbtnLíniaInsertar = New System.Windows.Forms.ToolStripButton
        Me.tsbtnLíniaEliminar = New System.Windows.Forms.ToolStripButton
        Me.tsbtnLíniaMoure = New System.Windows.Forms.ToolStripButton
        Me.dgv1 = New System.Windows.Forms.DataGridView
        Me.lblAscIdCap = New System.Windows.Forms.Label
        Me.lblId = New System.Windows.Forms.Label
        Me.dtpAscData = New System.Windows.Forms.DateTimePicker
        Me.txtAscNúmero = New System.Windows.Forms.TextBox
        Me.txtAscDiari = New System.Windows.Forms.TextBox
        Me.lblData = New System.Windows.Forms.Label
        Me.lblNúmero = New System.Windows.Forms.Label
        Me.lblDiari = New System.Windows.Forms.Label
        Me.BN_AssentCap = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnAssentamentNou = New System.Windows.Forms.ToolStripButton
        Me.tsbtnAssentamentEliminar = New System.Windows.Forms.ToolStripButton
        Me.tsbtnAssentamentImprimir = New System.Windows.Forms.ToolStripButton
        Me.lblTipus = New System.Windows.Forms.Label
        Me.ComboObertura = New System.Windows.Forms.ComboBox
        Me.ComboTancament = New System.Windows.Forms.ComboBox
        Me.txtTotDeure = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTotHaver = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblDesquadre = New System.Windows.Forms.Label
        Me.lblDataBloqueig = New System.Windows.Forms.Label
        Me.lblEliminant = New System.Windows.Forms.Label
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnExtracte = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblNomCentre = New System.Windows.Forms.Label
        Me.txtSaldo = New System.Windows.Forms.TextBox
        Me.txtNomCentre = New System.Windows.Forms.TextBox
        Me.txtAsdCompte = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnImportar = New System.Windows.Forms.Button
        Me.grp1 = New System.Windows.Forms.GroupBox
        Me.btnExportar = New System.Windows.Forms.Button
        Me.lblMés = New System.Windows.Forms.Label
        Me.lblMenys = New System.Windows.Forms.Label
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.BS_AssentCap = New System.Windows.Forms.BindingSource(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1.SuspendLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BN_AssentCap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_AssentCap.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp1.SuspendLayout()
        CType(Me.BS_AssentCap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditar})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1134, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuEditar
        '
        Me.mnuEditar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLíniaNova, Me.mnuLíniaModificar, Me.mnuLíniaInsertar, Me.mnuLíniaEliminar, Me.mnuLíniaMoure, Me.ToolStripSeparator3, Me.mnuAssentamentNou, Me.mnuAssentamentEliminar, Me.ToolStripSeparator1, Me.mnuSortir})
        Me.mnuEditar.Name = "mnuEditar"
        Me.mnuEditar.Size = New System.Drawing.Size(49, 20)
        Me.mnuEditar.Text = "&Editar"
        '
        'mnuLíniaNova
        '
        Me.mnuLíniaNova.Name = "mnuLíniaNova"
        Me.mnuLíniaNova.Size = New System.Drawing.Size(326, 22)
        Me.mnuLíniaNova.Tag = "Afegir una línia / [fletxa avall]{ES}Añadir una linea / [flecha abajo]"
        Me.mnuLíniaNova.Text = "Afegir una línia / [fletxa avall]"
        '
        'mnuLíniaModificar
        '
        Me.mnuLíniaModificar.Name = "mnuLíniaModificar"
        Me.mnuLíniaModificar.Size = New System.Drawing.Size(326, 22)
        Me.mnuLíniaModificar.Tag = "1350.12"
        Me.mnuLíniaModificar.Text = "Modificar línia  [Return]"
        '
        'mnuLíniaInsertar
        '
        Me.mnuLíniaInsertar.Name = "mnuLíniaInsertar"
        Me.mnuLíniaInsertar.Size = New System.Drawing.Size(326, 22)
        Me.mnuLíniaInsertar.Tag = "1350.13"
        Me.mnuLíniaInsertar.Text = "Insertar línia    [Insert]"
        '
        'mnuLíniaEliminar
        '
        Me.mnuLíniaEliminar.Name = "mnuLíniaEliminar"
        Me.mnuLíniaEliminar.Size = New System.Drawing.Size(326, 22)
        Me.mnuLíniaEliminar.Tag = "1350.14"
        Me.mnuLíniaEliminar.Text = "Eliminar línia   [Supr]"
        '
        'mnuLíniaMoure
        '
        Me.mnuLíniaMoure.Name = "mnuLíniaMoure"
        Me.mnuLíniaMoure.Size = New System.Drawing.Size(326, 22)
        Me.mnuLíniaMoure.Tag = "1350.17"
        Me.mnuLíniaMoure.Text = "Canviar la posició d'una línia dins l'assentament"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(323, 6)
        '
        'mnuAssentamentNou
        '
        Me.mnuAssentamentNou.Name = "mnuAssentamentNou"
        Me.mnuAssentamentNou.Size = New System.Drawing.Size(326, 22)
        Me.mnuAssentamentNou.Tag = "Començar un &Nou assentament{ES}Empezar un &Nuevo asiento"
        Me.mnuAssentamentNou.Text = "Començar un &Nou assentament"
        '
        'mnuAssentamentEliminar
        '
        Me.mnuAssentamentEliminar.Name = "mnuAssentamentEliminar"
        Me.mnuAssentamentEliminar.Size = New System.Drawing.Size(326, 22)
        Me.mnuAssentamentEliminar.Tag = "Eliminar &TOT l'assentament{ES}Eliminar &TODO el asiento"
        Me.mnuAssentamentEliminar.Text = "Eliminar &TOT l'assentament"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(323, 6)
        '
        'mnuSortir
        '
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(326, 22)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "Sortir"
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Nothing
        Me.BN_DGV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Nothing
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.tsbtnLíniaNova, Me.tsbtnLíniaModificar, Me.tsbtnLíniaInsertar, Me.tsbtnLíniaEliminar, Me.tsbtnLíniaMoure})
        Me.BN_DGV.Location = New System.Drawing.Point(0, 293)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(326, 25)
        Me.BN_DGV.TabIndex = 111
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
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnLíniaNova
        '
        Me.tsbtnLíniaNova.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnLíniaNova.Image = CType(resources.GetObject("tsbtnLíniaNova.Image"), System.Drawing.Image)
        Me.tsbtnLíniaNova.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLíniaNova.Name = "tsbtnLíniaNova"
        Me.tsbtnLíniaNova.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnLíniaNova.Tag = "Afegir una línia / [fletxa avall]{ES}Añadir una linea / [flecha abajo]"
        Me.tsbtnLíniaNova.Text = "Afegir una línia  / [fletxa avall]"
        '
        'tsbtnLíniaModificar
        '
        Me.tsbtnLíniaModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnLíniaModificar.Image = CType(resources.GetObject("tsbtnLíniaModificar.Image"), System.Drawing.Image)
        Me.tsbtnLíniaModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLíniaModificar.Name = "tsbtnLíniaModificar"
        Me.tsbtnLíniaModificar.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnLíniaModificar.Tag = "1350.12"
        Me.tsbtnLíniaModificar.Text = "Modificar línia  [Return]"
        '
        'tsbtnLíniaInsertar
        '
        Me.tsbtnLíniaInsertar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnLíniaInsertar.Image = CType(resources.GetObject("tsbtnLíniaInsertar.Image"), System.Drawing.Image)
        Me.tsbtnLíniaInsertar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLíniaInsertar.Name = "tsbtnLíniaInsertar"
        Me.tsbtnLíniaInsertar.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnLíniaInsertar.Tag = "1350.13"
        Me.tsbtnLíniaInsertar.Text = "Insertar línia    [Insert]"
        '
        'tsbtnLíniaEliminar
        '
        Me.tsbtnLíniaEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnLíniaEliminar.Image = CType(resources.GetObject("tsbtnLíniaEliminar.Image"), System.Drawing.Image)
        Me.tsbtnLíniaEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLíniaEliminar.Name = "tsbtnLíniaEliminar"
        Me.tsbtnLíniaEliminar.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnLíniaEliminar.Tag = "1350.14"
        Me.tsbtnLíniaEliminar.Text = "Eliminar"
        '
        'tsbtnLíniaMoure
        '
        Me.tsbtnLíniaMoure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnLíniaMoure.Image = CType(resources.GetObject("tsbtnLíniaMoure.Image"), System.Drawing.Image)
        Me.tsbtnLíniaMoure.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLíniaMoure.Name = "tsbtnLíniaMoure"
        Me.tsbtnLíniaMoure.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnLíniaMoure.Tag = "1350.17"
        Me.tsbtnLíniaMoure.Text = "Canviar la posició d'una línia dins l'assentament"
        '
        'dgv1
        '
        Me.dgv1.AllowDrop = True
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(0, 71)
        Me.dgv1.MultiSelect = False
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.Size = New System.Drawing.Size(1122, 191)
        Me.dgv1.TabIndex = 112
        '
        'lblAscIdCap
        '
        Me.lblAscIdCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAscIdCap.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAscIdCap.Location = New System.Drawing.Point(292, 44)
        Me.lblAscIdCap.Name = "lblAscIdCap"
        Me.lblAscIdCap.Size = New System.Drawing.Size(52, 13)
        Me.lblAscIdCap.TabIndex = 120
        Me.lblAscIdCap.Text = "0"
        Me.lblAscIdCap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblId
        '
        Me.lblId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.ForeColor = System.Drawing.Color.Navy
        Me.lblId.Location = New System.Drawing.Point(288, 25)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(56, 13)
        Me.lblId.TabIndex = 119
        Me.lblId.Tag = ""
        Me.lblId.Text = "Id"
        Me.lblId.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpAscData
        '
        Me.dtpAscData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAscData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAscData.Location = New System.Drawing.Point(510, 43)
        Me.dtpAscData.Name = "dtpAscData"
        Me.dtpAscData.Size = New System.Drawing.Size(101, 20)
        Me.dtpAscData.TabIndex = 118
        '
        'txtAscNúmero
        '
        Me.txtAscNúmero.Enabled = False
        Me.txtAscNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAscNúmero.Location = New System.Drawing.Point(448, 43)
        Me.txtAscNúmero.Name = "txtAscNúmero"
        Me.txtAscNúmero.Size = New System.Drawing.Size(56, 20)
        Me.txtAscNúmero.TabIndex = 116
        Me.txtAscNúmero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAscDiari
        '
        Me.txtAscDiari.Enabled = False
        Me.txtAscDiari.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAscDiari.Location = New System.Drawing.Point(358, 43)
        Me.txtAscDiari.Name = "txtAscDiari"
        Me.txtAscDiari.Size = New System.Drawing.Size(84, 20)
        Me.txtAscDiari.TabIndex = 114
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Navy
        Me.lblData.Location = New System.Drawing.Point(507, 22)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(72, 18)
        Me.lblData.TabIndex = 117
        Me.lblData.Tag = "Data{ES}Fecha"
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNúmero
        '
        Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNúmero.ForeColor = System.Drawing.Color.Navy
        Me.lblNúmero.Location = New System.Drawing.Point(448, 22)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(56, 18)
        Me.lblNúmero.TabIndex = 115
        Me.lblNúmero.Tag = ""
        Me.lblNúmero.Text = "Número"
        Me.lblNúmero.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDiari
        '
        Me.lblDiari.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiari.ForeColor = System.Drawing.Color.Navy
        Me.lblDiari.Location = New System.Drawing.Point(358, 22)
        Me.lblDiari.Name = "lblDiari"
        Me.lblDiari.Size = New System.Drawing.Size(84, 18)
        Me.lblDiari.TabIndex = 113
        Me.lblDiari.Tag = "51"
        Me.lblDiari.Text = "Diari"
        Me.lblDiari.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BN_AssentCap
        '
        Me.BN_AssentCap.AddNewItem = Nothing
        Me.BN_AssentCap.CountItem = Me.ToolStripLabel1
        Me.BN_AssentCap.DeleteItem = Nothing
        Me.BN_AssentCap.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_AssentCap.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator2, Me.ToolStripTextBox1, Me.ToolStripLabel1, Me.ToolStripSeparator4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripSeparator5, Me.tsbtnAssentamentNou, Me.tsbtnAssentamentEliminar, Me.tsbtnAssentamentImprimir})
        Me.BN_AssentCap.Location = New System.Drawing.Point(0, 41)
        Me.BN_AssentCap.MoveFirstItem = Me.ToolStripButton3
        Me.BN_AssentCap.MoveLastItem = Me.ToolStripButton6
        Me.BN_AssentCap.MoveNextItem = Me.ToolStripButton5
        Me.BN_AssentCap.MovePreviousItem = Me.ToolStripButton4
        Me.BN_AssentCap.Name = "BN_AssentCap"
        Me.BN_AssentCap.PositionItem = Me.ToolStripTextBox1
        Me.BN_AssentCap.Size = New System.Drawing.Size(274, 25)
        Me.BN_AssentCap.TabIndex = 121
        Me.BN_AssentCap.Text = "BindingNavigator1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(37, 22)
        Me.ToolStripLabel1.Text = "de {0}"
        Me.ToolStripLabel1.ToolTipText = "Número total de elementos"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "Mover primero"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "Mover anterior"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.AccessibleName = "Posición"
        Me.ToolStripTextBox1.AutoSize = False
        Me.ToolStripTextBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(50, 23)
        Me.ToolStripTextBox1.Text = "0"
        Me.ToolStripTextBox1.ToolTipText = "Posición actual"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "Mover siguiente"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "Mover último"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator5.Visible = False
        '
        'tsbtnAssentamentNou
        '
        Me.tsbtnAssentamentNou.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnAssentamentNou.Image = CType(resources.GetObject("tsbtnAssentamentNou.Image"), System.Drawing.Image)
        Me.tsbtnAssentamentNou.Name = "tsbtnAssentamentNou"
        Me.tsbtnAssentamentNou.RightToLeftAutoMirrorImage = True
        Me.tsbtnAssentamentNou.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnAssentamentNou.Tag = "Començar un Nou assentament{ES}Empezar un Nuevo asiento"
        Me.tsbtnAssentamentNou.Text = "Començar un Nou assentament"
        '
        'tsbtnAssentamentEliminar
        '
        Me.tsbtnAssentamentEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnAssentamentEliminar.Image = CType(resources.GetObject("tsbtnAssentamentEliminar.Image"), System.Drawing.Image)
        Me.tsbtnAssentamentEliminar.Name = "tsbtnAssentamentEliminar"
        Me.tsbtnAssentamentEliminar.RightToLeftAutoMirrorImage = True
        Me.tsbtnAssentamentEliminar.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnAssentamentEliminar.Tag = "Eliminar TOT l'assentament{ES}Eliminar TODO el asiento"
        Me.tsbtnAssentamentEliminar.Text = "Eliminar TOT l'assentament"
        '
        'tsbtnAssentamentImprimir
        '
        Me.tsbtnAssentamentImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnAssentamentImprimir.Image = CType(resources.GetObject("tsbtnAssentamentImprimir.Image"), System.Drawing.Image)
        Me.tsbtnAssentamentImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnAssentamentImprimir.Name = "tsbtnAssentamentImprimir"
        Me.tsbtnAssentamentImprimir.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnAssentamentImprimir.Tag = "24"
        Me.tsbtnAssentamentImprimir.Text = "Imprimir"
        '
        'lblTipus
        '
        Me.lblTipus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipus.ForeColor = System.Drawing.Color.Navy
        Me.lblTipus.Location = New System.Drawing.Point(630, 20)
        Me.lblTipus.Name = "lblTipus"
        Me.lblTipus.Size = New System.Drawing.Size(104, 18)
        Me.lblTipus.TabIndex = 122
        Me.lblTipus.Tag = "1351"
        Me.lblTipus.Text = "Tipus d'assentament"
        Me.lblTipus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTipus.Visible = False
        '
        'ComboObertura
        '
        Me.ComboObertura.FormattingEnabled = True
        Me.ComboObertura.Location = New System.Drawing.Point(633, 41)
        Me.ComboObertura.Name = "ComboObertura"
        Me.ComboObertura.Size = New System.Drawing.Size(121, 21)
        Me.ComboObertura.TabIndex = 123
        Me.ComboObertura.Visible = False
        '
        'ComboTancament
        '
        Me.ComboTancament.FormattingEnabled = True
        Me.ComboTancament.Location = New System.Drawing.Point(633, 49)
        Me.ComboTancament.Name = "ComboTancament"
        Me.ComboTancament.Size = New System.Drawing.Size(121, 21)
        Me.ComboTancament.TabIndex = 124
        Me.ComboTancament.Visible = False
        '
        'txtTotDeure
        '
        Me.txtTotDeure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotDeure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDeure.Location = New System.Drawing.Point(705, 279)
        Me.txtTotDeure.Name = "txtTotDeure"
        Me.txtTotDeure.ReadOnly = True
        Me.txtTotDeure.Size = New System.Drawing.Size(94, 20)
        Me.txtTotDeure.TabIndex = 126
        Me.txtTotDeure.TabStop = False
        Me.txtTotDeure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(715, 265)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 18)
        Me.Label1.TabIndex = 125
        Me.Label1.Tag = ""
        Me.Label1.Text = "D"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotHaver
        '
        Me.txtTotHaver.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotHaver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotHaver.Location = New System.Drawing.Point(800, 279)
        Me.txtTotHaver.Name = "txtTotHaver"
        Me.txtTotHaver.ReadOnly = True
        Me.txtTotHaver.Size = New System.Drawing.Size(94, 20)
        Me.txtTotHaver.TabIndex = 128
        Me.txtTotHaver.TabStop = False
        Me.txtTotHaver.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(803, 265)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 18)
        Me.Label2.TabIndex = 127
        Me.Label2.Tag = ""
        Me.Label2.Text = "H"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(660, 279)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 18)
        Me.Label3.TabIndex = 129
        Me.Label3.Tag = ""
        Me.Label3.Text = "Total"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDesquadre
        '
        Me.lblDesquadre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDesquadre.BackColor = System.Drawing.Color.Red
        Me.lblDesquadre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesquadre.ForeColor = System.Drawing.Color.Navy
        Me.lblDesquadre.Location = New System.Drawing.Point(749, 298)
        Me.lblDesquadre.Name = "lblDesquadre"
        Me.lblDesquadre.Size = New System.Drawing.Size(94, 20)
        Me.lblDesquadre.TabIndex = 130
        Me.lblDesquadre.Tag = "51"
        Me.lblDesquadre.Text = "D"
        Me.lblDesquadre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDataBloqueig
        '
        Me.lblDataBloqueig.AutoSize = True
        Me.lblDataBloqueig.BackColor = System.Drawing.Color.Tomato
        Me.lblDataBloqueig.Location = New System.Drawing.Point(756, 48)
        Me.lblDataBloqueig.Name = "lblDataBloqueig"
        Me.lblDataBloqueig.Size = New System.Drawing.Size(144, 13)
        Me.lblDataBloqueig.TabIndex = 131
        Me.lblDataBloqueig.Text = "Data de bloqueig: xx/xx/xxxx"
        Me.lblDataBloqueig.Visible = False
        '
        'lblEliminant
        '
        Me.lblEliminant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEliminant.Location = New System.Drawing.Point(750, 25)
        Me.lblEliminant.Name = "lblEliminant"
        Me.lblEliminant.Size = New System.Drawing.Size(149, 23)
        Me.lblEliminant.TabIndex = 132
        Me.lblEliminant.Text = "ELIMINANT....."
        Me.lblEliminant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEliminant.Visible = False
        '
        'btnExtracte
        '
        Me.btnExtracte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExtracte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnExtracte.Location = New System.Drawing.Point(537, 274)
        Me.btnExtracte.Name = "btnExtracte"
        Me.btnExtracte.Size = New System.Drawing.Size(74, 35)
        Me.btnExtracte.TabIndex = 133
        Me.btnExtracte.Tag = "3500.002"
        Me.btnExtracte.Text = "e&xtracte de moviments"
        Me.btnExtracte.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(345, 294)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 13)
        Me.Label4.TabIndex = 134
        Me.Label4.Tag = "25.002"
        Me.Label4.Text = "Saldo del compte:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNomCentre
        '
        Me.lblNomCentre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNomCentre.ForeColor = System.Drawing.Color.Navy
        Me.lblNomCentre.Location = New System.Drawing.Point(345, 314)
        Me.lblNomCentre.Name = "lblNomCentre"
        Me.lblNomCentre.Size = New System.Drawing.Size(103, 13)
        Me.lblNomCentre.TabIndex = 135
        Me.lblNomCentre.Tag = "12.001"
        Me.lblNomCentre.Text = "Centre de cost:"
        Me.lblNomCentre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSaldo
        '
        Me.txtSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo.Location = New System.Drawing.Point(448, 291)
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.ReadOnly = True
        Me.txtSaldo.Size = New System.Drawing.Size(83, 20)
        Me.txtSaldo.TabIndex = 136
        Me.txtSaldo.TabStop = False
        Me.txtSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNomCentre
        '
        Me.txtNomCentre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNomCentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomCentre.Location = New System.Drawing.Point(448, 310)
        Me.txtNomCentre.Name = "txtNomCentre"
        Me.txtNomCentre.ReadOnly = True
        Me.txtNomCentre.Size = New System.Drawing.Size(210, 20)
        Me.txtNomCentre.TabIndex = 137
        Me.txtNomCentre.TabStop = False
        '
        'txtAsdCompte
        '
        Me.txtAsdCompte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAsdCompte.Location = New System.Drawing.Point(448, 271)
        Me.txtAsdCompte.MaxLength = 9
        Me.txtAsdCompte.Name = "txtAsdCompte"
        Me.txtAsdCompte.ReadOnly = True
        Me.txtAsdCompte.Size = New System.Drawing.Size(71, 20)
        Me.txtAsdCompte.TabIndex = 139
        Me.txtAsdCompte.TabStop = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(353, 274)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 18)
        Me.Label6.TabIndex = 138
        Me.Label6.Tag = "9.001"
        Me.Label6.Text = "Compte :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnImportar
        '
        Me.btnImportar.Location = New System.Drawing.Point(8, 13)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(69, 23)
        Me.btnImportar.TabIndex = 140
        Me.btnImportar.Tag = ""
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.UseVisualStyleBackColor = True
        '
        'grp1
        '
        Me.grp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp1.Controls.Add(Me.btnExportar)
        Me.grp1.Controls.Add(Me.btnImportar)
        Me.grp1.Location = New System.Drawing.Point(966, 27)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(156, 40)
        Me.grp1.TabIndex = 142
        Me.grp1.TabStop = False
        Me.grp1.Tag = "1350.2"
        Me.grp1.Text = "Assent. Prededinits"
        '
        'btnExportar
        '
        Me.btnExportar.Location = New System.Drawing.Point(81, 13)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(69, 23)
        Me.btnExportar.TabIndex = 142
        Me.btnExportar.Tag = ""
        Me.btnExportar.Text = "Exportar"
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'lblMés
        '
        Me.lblMés.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblMés.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMés.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMés.Location = New System.Drawing.Point(610, 35)
        Me.lblMés.Name = "lblMés"
        Me.lblMés.Size = New System.Drawing.Size(17, 16)
        Me.lblMés.TabIndex = 143
        Me.lblMés.Text = "+"
        Me.lblMés.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMenys
        '
        Me.lblMenys.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblMenys.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMenys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenys.Location = New System.Drawing.Point(610, 50)
        Me.lblMenys.Name = "lblMenys"
        Me.lblMenys.Size = New System.Drawing.Size(17, 16)
        Me.lblMenys.TabIndex = 144
        Me.lblMenys.Text = "-"
        Me.lblMenys.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnImprimir.Location = New System.Drawing.Point(904, 39)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(56, 26)
        Me.btnImprimir.TabIndex = 155
        Me.btnImprimir.Tag = ""
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 339)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1134, 22)
        Me.StatusStrip1.TabIndex = 156
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel1.Text = "-"
        '
        'frmAssentamentFitxa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1134, 361)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.lblMenys)
        Me.Controls.Add(Me.lblMés)
        Me.Controls.Add(Me.grp1)
        Me.Controls.Add(Me.txtAsdCompte)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNomCentre)
        Me.Controls.Add(Me.txtSaldo)
        Me.Controls.Add(Me.lblNomCentre)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnExtracte)
        Me.Controls.Add(Me.lblEliminant)
        Me.Controls.Add(Me.lblDataBloqueig)
        Me.Controls.Add(Me.lblDesquadre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTotHaver)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTotDeure)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboTancament)
        Me.Controls.Add(Me.ComboObertura)
        Me.Controls.Add(Me.lblTipus)
        Me.Controls.Add(Me.BN_AssentCap)
        Me.Controls.Add(Me.lblAscIdCap)
        Me.Controls.Add(Me.lblId)
        Me.Controls.Add(Me.dtpAscData)
        Me.Controls.Add(Me.txtAscNúmero)
        Me.Controls.Add(Me.txtAscDiari)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblNúmero)
        Me.Controls.Add(Me.lblDiari)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.BN_DGV)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1150, 400)
        Me.Name = "frmAssentamentFitxa"
        Me.Tag = "1350"
        Me.Text = "Edició dels Assentaments"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BN_AssentCap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_AssentCap.ResumeLayout(False)
        Me.BN_AssentCap.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp1.ResumeLayout(False)
        CType(Me.BS_AssentCap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
