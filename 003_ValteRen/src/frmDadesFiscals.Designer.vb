<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDadesFiscals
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDadesFiscals))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarNou = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsOrdenatPerNIF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsOrdenatPerNom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportarDadesAltraComptabilitat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExplorarNifPlaDeComptes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitatsAssignarTipIdBlanc = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpBusca = New System.Windows.Forms.GroupBox()
        Me.btnRefrescar = New System.Windows.Forms.Button()
        Me.txtBusca = New System.Windows.Forms.TextBox()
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
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.txtDetallComptes = New System.Windows.Forms.TextBox()
        Me.txtDetallAux = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.grpBusca.SuspendLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditar, Me.mnuLlistats, Me.mnuUtilitats})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 150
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
        Me.mnuEditarNou.Size = New System.Drawing.Size(127, 22)
        Me.mnuEditarNou.Tag = "Nova fitxa{ES}Nueva ficha"
        Me.mnuEditarNou.Text = "Nova fitxa"
        '
        'mnuEditarModificar
        '
        Me.mnuEditarModificar.Image = CType(resources.GetObject("mnuEditarModificar.Image"), System.Drawing.Image)
        Me.mnuEditarModificar.Name = "mnuEditarModificar"
        Me.mnuEditarModificar.Size = New System.Drawing.Size(127, 22)
        Me.mnuEditarModificar.Text = "Modificar"
        '
        'mnuEditarEliminar
        '
        Me.mnuEditarEliminar.Image = CType(resources.GetObject("mnuEditarEliminar.Image"), System.Drawing.Image)
        Me.mnuEditarEliminar.Name = "mnuEditarEliminar"
        Me.mnuEditarEliminar.Size = New System.Drawing.Size(127, 22)
        Me.mnuEditarEliminar.Text = "Eliminar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(124, 6)
        '
        'mnuSortir
        '
        Me.mnuSortir.Image = CType(resources.GetObject("mnuSortir.Image"), System.Drawing.Image)
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(127, 22)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "&Sortir"
        '
        'mnuLlistats
        '
        Me.mnuLlistats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatsOrdenatPerNIF, Me.mnuLlistatsOrdenatPerNom})
        Me.mnuLlistats.Name = "mnuLlistats"
        Me.mnuLlistats.Size = New System.Drawing.Size(55, 20)
        Me.mnuLlistats.Tag = "Llistats{ES}Listados"
        Me.mnuLlistats.Text = "Llistats"
        '
        'mnuLlistatsOrdenatPerNIF
        '
        Me.mnuLlistatsOrdenatPerNIF.Name = "mnuLlistatsOrdenatPerNIF"
        Me.mnuLlistatsOrdenatPerNIF.Size = New System.Drawing.Size(167, 22)
        Me.mnuLlistatsOrdenatPerNIF.Tag = "Ordenat per NIF{ES}Ordenado por NIF"
        Me.mnuLlistatsOrdenatPerNIF.Text = "Ordenat per NIF"
        '
        'mnuLlistatsOrdenatPerNom
        '
        Me.mnuLlistatsOrdenatPerNom.Name = "mnuLlistatsOrdenatPerNom"
        Me.mnuLlistatsOrdenatPerNom.Size = New System.Drawing.Size(167, 22)
        Me.mnuLlistatsOrdenatPerNom.Tag = "Ordenat per Nom{ES}Ordenado por Nombre"
        Me.mnuLlistatsOrdenatPerNom.Text = "Ordenat per Nom"
        '
        'mnuUtilitats
        '
        Me.mnuUtilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImportarDadesAltraComptabilitat, Me.mnuExplorarNifPlaDeComptes, Me.mnuUtilitatsAssignarTipIdBlanc})
        Me.mnuUtilitats.Name = "mnuUtilitats"
        Me.mnuUtilitats.Size = New System.Drawing.Size(59, 20)
        Me.mnuUtilitats.Tag = "Utilitats{ES}Utilidades"
        Me.mnuUtilitats.Text = "Utilitats"
        '
        'mnuImportarDadesAltraComptabilitat
        '
        Me.mnuImportarDadesAltraComptabilitat.Name = "mnuImportarDadesAltraComptabilitat"
        Me.mnuImportarDadesAltraComptabilitat.Size = New System.Drawing.Size(487, 22)
        Me.mnuImportarDadesAltraComptabilitat.Tag = "Importar dades fiscals d'una altra comptabilitat{ES}Importar datos fiscales de otr" & _
    "a contabilidad"
        Me.mnuImportarDadesAltraComptabilitat.Text = "Importar dades fiscals d'una altra comptabilitat"
        '
        'mnuExplorarNifPlaDeComptes
        '
        Me.mnuExplorarNifPlaDeComptes.Name = "mnuExplorarNifPlaDeComptes"
        Me.mnuExplorarNifPlaDeComptes.Size = New System.Drawing.Size(487, 22)
        Me.mnuExplorarNifPlaDeComptes.Tag = "Explorar altres Nif del pla de comptes{ES}Explorar otros Nif del plan de cuentas"
        Me.mnuExplorarNifPlaDeComptes.Text = "Explorar altres Nif del pla de comptes"
        '
        'mnuUtilitatsAssignarTipIdBlanc
        '
        Me.mnuUtilitatsAssignarTipIdBlanc.Name = "mnuUtilitatsAssignarTipIdBlanc"
        Me.mnuUtilitatsAssignarTipIdBlanc.Size = New System.Drawing.Size(487, 22)
        Me.mnuUtilitatsAssignarTipIdBlanc.Tag = "Assignar massivament el Tipus d'Identificador a en blanc per als NIF d'Espanya{ES" & _
    "}Asignar masivamente el Tipo de Identificador a en blanco para los NIF de Españ" & _
    "a"
        Me.mnuUtilitatsAssignarTipIdBlanc.Text = "Assignar massivament el Tipus d'Identificador a en blanc per als NIF d'Espanya"
        '
        'grpBusca
        '
        Me.grpBusca.Controls.Add(Me.btnRefrescar)
        Me.grpBusca.Controls.Add(Me.txtBusca)
        Me.grpBusca.ForeColor = System.Drawing.Color.Navy
        Me.grpBusca.Location = New System.Drawing.Point(297, 23)
        Me.grpBusca.Name = "grpBusca"
        Me.grpBusca.Size = New System.Drawing.Size(284, 40)
        Me.grpBusca.TabIndex = 151
        Me.grpBusca.TabStop = False
        Me.grpBusca.Tag = "Filtre : (Nom o Nif){ES}Filtro : (Nombre o Nif)"
        Me.grpBusca.Text = "Filtre : (Nom o Nif)"
        '
        'btnRefrescar
        '
        Me.btnRefrescar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefrescar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnRefrescar.Location = New System.Drawing.Point(216, 12)
        Me.btnRefrescar.Name = "btnRefrescar"
        Me.btnRefrescar.Size = New System.Drawing.Size(62, 24)
        Me.btnRefrescar.TabIndex = 6
        Me.btnRefrescar.Text = "Filtrar"
        Me.btnRefrescar.UseVisualStyleBackColor = True
        '
        'txtBusca
        '
        Me.txtBusca.Location = New System.Drawing.Point(6, 15)
        Me.txtBusca.Name = "txtBusca"
        Me.txtBusca.Size = New System.Drawing.Size(203, 20)
        Me.txtBusca.TabIndex = 5
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BN_DGV.Location = New System.Drawing.Point(12, 32)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(255, 25)
        Me.BN_DGV.TabIndex = 156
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
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 67)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgv1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCancelar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnAcceptar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(760, 470)
        Me.SplitContainer1.SplitterDistance = 359
        Me.SplitContainer1.TabIndex = 157
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(3, 3)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 20
        Me.dgv1.Size = New System.Drawing.Size(754, 353)
        Me.dgv1.TabIndex = 10
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(684, 26)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(71, 31)
        Me.btnCancelar.TabIndex = 102
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        Me.btnCancelar.Visible = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(684, 60)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(71, 31)
        Me.btnAcceptar.TabIndex = 101
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        Me.btnAcceptar.Visible = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtDetallComptes)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtDetallAux)
        Me.SplitContainer2.Size = New System.Drawing.Size(678, 113)
        Me.SplitContainer2.SplitterDistance = 341
        Me.SplitContainer2.TabIndex = 12
        '
        'txtDetallComptes
        '
        Me.txtDetallComptes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetallComptes.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetallComptes.Location = New System.Drawing.Point(3, 3)
        Me.txtDetallComptes.Multiline = True
        Me.txtDetallComptes.Name = "txtDetallComptes"
        Me.txtDetallComptes.ReadOnly = True
        Me.txtDetallComptes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetallComptes.Size = New System.Drawing.Size(339, 100)
        Me.txtDetallComptes.TabIndex = 12
        '
        'txtDetallAux
        '
        Me.txtDetallAux.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetallAux.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetallAux.Location = New System.Drawing.Point(3, 3)
        Me.txtDetallAux.Multiline = True
        Me.txtDetallAux.Name = "txtDetallAux"
        Me.txtDetallAux.ReadOnly = True
        Me.txtDetallAux.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetallAux.Size = New System.Drawing.Size(327, 100)
        Me.txtDetallAux.TabIndex = 13
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 163
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripBarraProgrés
        '
        Me.ToolStripBarraProgrés.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBarraProgrés.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripBarraProgrés.Name = "ToolStripBarraProgrés"
        Me.ToolStripBarraProgrés.Size = New System.Drawing.Size(77, 17)
        Me.ToolStripBarraProgrés.Text = "__________"
        Me.ToolStripBarraProgrés.Visible = False
        '
        'ToolStripProcésEnCurs
        '
        Me.ToolStripProcésEnCurs.Name = "ToolStripProcésEnCurs"
        Me.ToolStripProcésEnCurs.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripProcésEnCurs.Text = "--"
        '
        'frmDadesFiscals
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.BN_DGV)
        Me.Controls.Add(Me.grpBusca)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmDadesFiscals"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Dades per identificació fiscal{ES}Datos por identificación fiscal"
        Me.Text = "Dades per identificació fiscal"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grpBusca.ResumeLayout(False)
        Me.grpBusca.PerformLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarModificar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpBusca As System.Windows.Forms.GroupBox
    Friend WithEvents btnRefrescar As System.Windows.Forms.Button
    Friend WithEvents txtBusca As System.Windows.Forms.TextBox
    Friend WithEvents mnuLlistats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportarDadesAltraComptabilitat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExplorarNifPlaDeComptes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarNou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSortir As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents txtDetallComptes As System.Windows.Forms.TextBox
    Friend WithEvents txtDetallAux As System.Windows.Forms.TextBox
    Friend WithEvents mnuLlistatsOrdenatPerNIF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistatsOrdenatPerNom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents mnuUtilitatsAssignarTipIdBlanc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripBarraProgrés As System.Windows.Forms.ToolStripStatusLabel
End Class
