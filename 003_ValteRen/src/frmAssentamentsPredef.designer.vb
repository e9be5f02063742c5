<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssentamentsPredef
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssentamentsPredef))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuRefrescar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAjuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvDet = New System.Windows.Forms.DataGridView()
        Me.BN_DGV = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BS_Detall = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnNou = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDuplicar = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.txtPreAscDescripció = New System.Windows.Forms.TextBox()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.grp1 = New System.Windows.Forms.GroupBox()
        Me.grp3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtN4 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtN3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtN2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtN1 = New System.Windows.Forms.TextBox()
        Me.grp2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtA2 = New System.Windows.Forms.TextBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.txtA1 = New System.Windows.Forms.TextBox()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.A1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.N1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.N2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.N3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.N4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.dgvDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        CType(Me.BS_Detall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.grp1.SuspendLayout()
        Me.grp3.SuspendLayout()
        Me.grp2.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRefrescar, Me.mnuAjuda})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(354, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuRefrescar
        '
        Me.mnuRefrescar.Image = CType(resources.GetObject("mnuRefrescar.Image"), System.Drawing.Image)
        Me.mnuRefrescar.Name = "mnuRefrescar"
        Me.mnuRefrescar.Size = New System.Drawing.Size(83, 20)
        Me.mnuRefrescar.Text = "Refrescar"
        '
        'mnuAjuda
        '
        Me.mnuAjuda.Name = "mnuAjuda"
        Me.mnuAjuda.Size = New System.Drawing.Size(61, 20)
        Me.mnuAjuda.Tag = "? Ajuda{ES}? Ayuda"
        Me.mnuAjuda.Text = "? Ajuda "
        '
        'dgvDet
        '
        Me.dgvDet.AllowUserToAddRows = False
        Me.dgvDet.AllowUserToDeleteRows = False
        Me.dgvDet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDet.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDet.Location = New System.Drawing.Point(12, 273)
        Me.dgvDet.Name = "dgvDet"
        Me.dgvDet.RowHeadersWidth = 25
        Me.dgvDet.RowTemplate.Height = 18
        Me.dgvDet.Size = New System.Drawing.Size(760, 260)
        Me.dgvDet.TabIndex = 3
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Nothing
        Me.BN_DGV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BN_DGV.AutoSize = False
        Me.BN_DGV.BindingSource = Me.BS_Detall
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Nothing
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2})
        Me.BN_DGV.Location = New System.Drawing.Point(2, 536)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(253, 25)
        Me.BN_DGV.TabIndex = 4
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
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNou, Me.tsbtnDuplicar, Me.tsbtnEliminar})
        Me.ToolStrip1.Location = New System.Drawing.Point(283, 536)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(81, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnNou
        '
        Me.tsbtnNou.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnNou.Image = CType(resources.GetObject("tsbtnNou.Image"), System.Drawing.Image)
        Me.tsbtnNou.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNou.Name = "tsbtnNou"
        Me.tsbtnNou.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnNou.Tag = "Nova línia{ES}Nueva línea"
        Me.tsbtnNou.Text = "Nova línia"
        '
        'tsbtnDuplicar
        '
        Me.tsbtnDuplicar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnDuplicar.Image = CType(resources.GetObject("tsbtnDuplicar.Image"), System.Drawing.Image)
        Me.tsbtnDuplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDuplicar.Name = "tsbtnDuplicar"
        Me.tsbtnDuplicar.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnDuplicar.Tag = "Duplicar línia{ES}Duplicar línea"
        Me.tsbtnDuplicar.Text = "Duplicar línia"
        '
        'tsbtnEliminar
        '
        Me.tsbtnEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnEliminar.Image = CType(resources.GetObject("tsbtnEliminar.Image"), System.Drawing.Image)
        Me.tsbtnEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEliminar.Name = "tsbtnEliminar"
        Me.tsbtnEliminar.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnEliminar.Tag = "Eliminar línia{ES}Eliminar línea"
        Me.tsbtnEliminar.Text = "Eliminar línia"
        '
        'txtPreAscDescripció
        '
        Me.txtPreAscDescripció.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreAscDescripció.Location = New System.Drawing.Point(27, 60)
        Me.txtPreAscDescripció.MaxLength = 50
        Me.txtPreAscDescripció.Name = "txtPreAscDescripció"
        Me.txtPreAscDescripció.Size = New System.Drawing.Size(415, 20)
        Me.txtPreAscDescripció.TabIndex = 1
        '
        'lblImport
        '
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Navy
        Me.lblImport.Location = New System.Drawing.Point(21, 39)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(288, 18)
        Me.lblImport.TabIndex = 0
        Me.lblImport.Tag = "1401"
        Me.lblImport.Text = "Descripció general de l'assentament"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp1
        '
        Me.grp1.Controls.Add(Me.grp3)
        Me.grp1.Controls.Add(Me.grp2)
        Me.grp1.Location = New System.Drawing.Point(12, 86)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(760, 168)
        Me.grp1.TabIndex = 2
        Me.grp1.TabStop = False
        Me.grp1.Tag = "1402"
        Me.grp1.Text = "Missatges de sol·licitud de paràmetres"
        '
        'grp3
        '
        Me.grp3.Controls.Add(Me.Label4)
        Me.grp3.Controls.Add(Me.txtN4)
        Me.grp3.Controls.Add(Me.Label5)
        Me.grp3.Controls.Add(Me.txtN3)
        Me.grp3.Controls.Add(Me.Label2)
        Me.grp3.Controls.Add(Me.txtN2)
        Me.grp3.Controls.Add(Me.Label3)
        Me.grp3.Controls.Add(Me.txtN1)
        Me.grp3.ForeColor = System.Drawing.Color.Navy
        Me.grp3.Location = New System.Drawing.Point(393, 24)
        Me.grp3.Name = "grp3"
        Me.grp3.Size = New System.Drawing.Size(358, 130)
        Me.grp3.TabIndex = 1
        Me.grp3.TabStop = False
        Me.grp3.Tag = "Descripció pràmetres de QUANTITAT{ES}Descripción parámetros de cantidad"
        Me.grp3.Text = "Descripció pràmetres de QUANTITAT"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(6, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Tag = ""
        Me.Label4.Text = "[n4]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtN4
        '
        Me.txtN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtN4.Location = New System.Drawing.Point(39, 97)
        Me.txtN4.MaxLength = 50
        Me.txtN4.Name = "txtN4"
        Me.txtN4.Size = New System.Drawing.Size(308, 20)
        Me.txtN4.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(6, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Tag = ""
        Me.Label5.Text = "[n3]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtN3
        '
        Me.txtN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtN3.Location = New System.Drawing.Point(39, 71)
        Me.txtN3.MaxLength = 50
        Me.txtN3.Name = "txtN3"
        Me.txtN3.Size = New System.Drawing.Size(308, 20)
        Me.txtN3.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = ""
        Me.Label2.Text = "[n2]"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtN2
        '
        Me.txtN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtN2.Location = New System.Drawing.Point(39, 45)
        Me.txtN2.MaxLength = 50
        Me.txtN2.Name = "txtN2"
        Me.txtN2.Size = New System.Drawing.Size(308, 20)
        Me.txtN2.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(6, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Tag = ""
        Me.Label3.Text = "[n1]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtN1
        '
        Me.txtN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtN1.Location = New System.Drawing.Point(39, 19)
        Me.txtN1.MaxLength = 50
        Me.txtN1.Name = "txtN1"
        Me.txtN1.Size = New System.Drawing.Size(308, 20)
        Me.txtN1.TabIndex = 1
        '
        'grp2
        '
        Me.grp2.Controls.Add(Me.Label1)
        Me.grp2.Controls.Add(Me.txtA2)
        Me.grp2.Controls.Add(Me.lbl1)
        Me.grp2.Controls.Add(Me.txtA1)
        Me.grp2.ForeColor = System.Drawing.Color.Navy
        Me.grp2.Location = New System.Drawing.Point(12, 24)
        Me.grp2.Name = "grp2"
        Me.grp2.Size = New System.Drawing.Size(358, 130)
        Me.grp2.TabIndex = 0
        Me.grp2.TabStop = False
        Me.grp2.Tag = "Descripció paràmetres de TEXT{ES}Descripción parámetros de texto"
        Me.grp2.Text = "Descripció paràmetres de TEXT"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(6, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Tag = ""
        Me.Label1.Text = "[a2]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtA2
        '
        Me.txtA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtA2.Location = New System.Drawing.Point(39, 45)
        Me.txtA2.MaxLength = 50
        Me.txtA2.Name = "txtA2"
        Me.txtA2.Size = New System.Drawing.Size(308, 20)
        Me.txtA2.TabIndex = 3
        '
        'lbl1
        '
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.Navy
        Me.lbl1.Location = New System.Drawing.Point(6, 22)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(27, 13)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Tag = ""
        Me.lbl1.Text = "[a1]"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtA1
        '
        Me.txtA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtA1.Location = New System.Drawing.Point(39, 19)
        Me.txtA1.MaxLength = 50
        Me.txtA1.Name = "txtA1"
        Me.txtA1.Size = New System.Drawing.Size(308, 20)
        Me.txtA1.TabIndex = 1
        '
        'btnSortir
        '
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSortir.Location = New System.Drawing.Point(664, 23)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(108, 50)
        Me.btnSortir.TabIndex = 38
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A1ToolStripMenuItem, Me.A2ToolStripMenuItem, Me.N1ToolStripMenuItem, Me.N2ToolStripMenuItem, Me.N3ToolStripMenuItem, Me.N4ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(96, 136)
        Me.ContextMenuStrip1.Text = "Seleccionar"
        '
        'A1ToolStripMenuItem
        '
        Me.A1ToolStripMenuItem.Name = "A1ToolStripMenuItem"
        Me.A1ToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.A1ToolStripMenuItem.Text = "[a1]"
        '
        'A2ToolStripMenuItem
        '
        Me.A2ToolStripMenuItem.Name = "A2ToolStripMenuItem"
        Me.A2ToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.A2ToolStripMenuItem.Text = "[a2]"
        '
        'N1ToolStripMenuItem
        '
        Me.N1ToolStripMenuItem.Name = "N1ToolStripMenuItem"
        Me.N1ToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.N1ToolStripMenuItem.Text = "[n1]"
        '
        'N2ToolStripMenuItem
        '
        Me.N2ToolStripMenuItem.Name = "N2ToolStripMenuItem"
        Me.N2ToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.N2ToolStripMenuItem.Text = "[n2]"
        '
        'N3ToolStripMenuItem
        '
        Me.N3ToolStripMenuItem.Name = "N3ToolStripMenuItem"
        Me.N3ToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.N3ToolStripMenuItem.Text = "[n3]"
        '
        'N4ToolStripMenuItem
        '
        Me.N4ToolStripMenuItem.Name = "N4ToolStripMenuItem"
        Me.N4ToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.N4ToolStripMenuItem.Text = "[n4]"
        '
        'frmAssentamentsPredef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.grp1)
        Me.Controls.Add(Me.txtPreAscDescripció)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.dgvDet)
        Me.Controls.Add(Me.BN_DGV)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmAssentamentsPredef"
        Me.Tag = "1400"
        Me.Text = "Assentaments Predefinits"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.dgvDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        CType(Me.BS_Detall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grp1.ResumeLayout(False)
        Me.grp3.ResumeLayout(False)
        Me.grp3.PerformLayout()
        Me.grp2.ResumeLayout(False)
        Me.grp2.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BS_Detall As BindingSource
    Friend WithEvents mnuRefrescar As ToolStripMenuItem
    Friend WithEvents tsbtnNou As ToolStripButton
    Friend WithEvents tsbtnDuplicar As ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem As ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As ToolStripButton
    Friend WithEvents BindingNavigatorMoveNextItem As ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As ToolStripButton
    Friend WithEvents tsbtnEliminar As ToolStripButton
    Friend WithEvents BS_DGV As BindingSource
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents dgvDet As DataGridView
    Friend WithEvents BN_DGV As BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As ToolStripLabel
    Friend WithEvents BindingNavigatorSeparator As ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As ToolStripSeparator
    Friend WithEvents BindingNavigatorSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents txtPreAscDescripció As TextBox
    Friend WithEvents lblImport As Label
    Friend WithEvents grp1 As GroupBox
    Friend WithEvents grp3 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtN4 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtN3 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtN2 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtN1 As TextBox
    Friend WithEvents grp2 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtA2 As TextBox
    Friend WithEvents lbl1 As Label
    Friend WithEvents txtA1 As TextBox
    Friend WithEvents btnSortir As Button
    Friend WithEvents mnuAjuda As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents A1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents A2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents N1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents N2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents N3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents N4ToolStripMenuItem As ToolStripMenuItem
End Class
