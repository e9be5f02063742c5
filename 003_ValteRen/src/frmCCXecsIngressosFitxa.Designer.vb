<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCXecsIngressosFitxa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCXecsIngressosFitxa))
        Me.btnComptabilitzar = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.txtIngrCapImport = New System.Windows.Forms.TextBox()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.dtpIngrCapData = New System.Windows.Forms.DateTimePicker()
        Me.txtIngrCapId = New System.Windows.Forms.TextBox()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblNúmero = New System.Windows.Forms.Label()
        Me.grpBanc = New System.Windows.Forms.GroupBox()
        Me.lblComDescripció = New System.Windows.Forms.Label()
        Me.lblIngrCapCaixa = New System.Windows.Forms.Label()
        Me.lblxIBAN444210 = New System.Windows.Forms.Label()
        Me.lblBanNom = New System.Windows.Forms.Label()
        Me.btnTriaBanc = New System.Windows.Forms.Button()
        Me.txtIngrCapBanc = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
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
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.btnNouXec = New System.Windows.Forms.Button()
        Me.btnEliminarXec = New System.Windows.Forms.Button()
        Me.btnEliminarIngrés = New System.Windows.Forms.Button()
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblPendentDeComptabilitzar = New System.Windows.Forms.Label()
        Me.lblIngrCapAscIdCap = New System.Windows.Forms.Label()
        Me.lblAscIdCap = New System.Windows.Forms.Label()
        Me.btnConsultarAssentament = New System.Windows.Forms.Button()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBanc.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnComptabilitzar
        '
        Me.btnComptabilitzar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnComptabilitzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComptabilitzar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnComptabilitzar.Location = New System.Drawing.Point(324, 83)
        Me.btnComptabilitzar.Name = "btnComptabilitzar"
        Me.btnComptabilitzar.Size = New System.Drawing.Size(102, 40)
        Me.btnComptabilitzar.TabIndex = 26
        Me.btnComptabilitzar.TabStop = False
        Me.btnComptabilitzar.Tag = "Comptabilitzar l'ingrés{ES}Contabilizar el ingreso"
        Me.btnComptabilitzar.Text = "Comptabilitzar l'ingrés"
        Me.btnComptabilitzar.UseVisualStyleBackColor = False
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(4, 129)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(875, 342)
        Me.dgv1.TabIndex = 27
        '
        'txtIngrCapImport
        '
        Me.txtIngrCapImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIngrCapImport.Location = New System.Drawing.Point(363, 12)
        Me.txtIngrCapImport.Name = "txtIngrCapImport"
        Me.txtIngrCapImport.ReadOnly = True
        Me.txtIngrCapImport.Size = New System.Drawing.Size(92, 20)
        Me.txtIngrCapImport.TabIndex = 24
        Me.txtIngrCapImport.TabStop = False
        Me.txtIngrCapImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImport
        '
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Navy
        Me.lblImport.Location = New System.Drawing.Point(312, 12)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(48, 18)
        Me.lblImport.TabIndex = 23
        Me.lblImport.Tag = "Import{ES}Importe"
        Me.lblImport.Text = "Import"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpIngrCapData
        '
        Me.dtpIngrCapData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpIngrCapData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpIngrCapData.Location = New System.Drawing.Point(184, 12)
        Me.dtpIngrCapData.Name = "dtpIngrCapData"
        Me.dtpIngrCapData.Size = New System.Drawing.Size(101, 20)
        Me.dtpIngrCapData.TabIndex = 22
        '
        'txtIngrCapId
        '
        Me.txtIngrCapId.Enabled = False
        Me.txtIngrCapId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIngrCapId.Location = New System.Drawing.Point(41, 12)
        Me.txtIngrCapId.Name = "txtIngrCapId"
        Me.txtIngrCapId.ReadOnly = True
        Me.txtIngrCapId.Size = New System.Drawing.Size(64, 20)
        Me.txtIngrCapId.TabIndex = 20
        Me.txtIngrCapId.TabStop = False
        Me.txtIngrCapId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Navy
        Me.lblData.Location = New System.Drawing.Point(138, 12)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(43, 18)
        Me.lblData.TabIndex = 21
        Me.lblData.Tag = "Data{ES}Fecha"
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNúmero
        '
        Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNúmero.ForeColor = System.Drawing.Color.Navy
        Me.lblNúmero.Location = New System.Drawing.Point(7, 12)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(33, 18)
        Me.lblNúmero.TabIndex = 19
        Me.lblNúmero.Tag = ""
        Me.lblNúmero.Text = "Núm."
        Me.lblNúmero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBanc
        '
        Me.grpBanc.Controls.Add(Me.lblComDescripció)
        Me.grpBanc.Controls.Add(Me.lblIngrCapCaixa)
        Me.grpBanc.Controls.Add(Me.lblxIBAN444210)
        Me.grpBanc.Controls.Add(Me.lblBanNom)
        Me.grpBanc.Controls.Add(Me.btnTriaBanc)
        Me.grpBanc.Controls.Add(Me.txtIngrCapBanc)
        Me.grpBanc.ForeColor = System.Drawing.Color.Navy
        Me.grpBanc.Location = New System.Drawing.Point(6, 44)
        Me.grpBanc.Name = "grpBanc"
        Me.grpBanc.Size = New System.Drawing.Size(312, 83)
        Me.grpBanc.TabIndex = 25
        Me.grpBanc.TabStop = False
        Me.grpBanc.Tag = "81"
        Me.grpBanc.Text = "Banc"
        '
        'lblComDescripció
        '
        Me.lblComDescripció.AutoSize = True
        Me.lblComDescripció.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComDescripció.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComDescripció.Location = New System.Drawing.Point(94, 58)
        Me.lblComDescripció.Name = "lblComDescripció"
        Me.lblComDescripció.Size = New System.Drawing.Size(13, 13)
        Me.lblComDescripció.TabIndex = 7
        Me.lblComDescripció.Tag = ""
        Me.lblComDescripció.Text = "_"
        '
        'lblIngrCapCaixa
        '
        Me.lblIngrCapCaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIngrCapCaixa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIngrCapCaixa.Location = New System.Drawing.Point(6, 58)
        Me.lblIngrCapCaixa.Name = "lblIngrCapCaixa"
        Me.lblIngrCapCaixa.Size = New System.Drawing.Size(82, 13)
        Me.lblIngrCapCaixa.TabIndex = 6
        Me.lblIngrCapCaixa.Tag = ""
        Me.lblIngrCapCaixa.Text = "_"
        Me.lblIngrCapCaixa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblxIBAN444210
        '
        Me.lblxIBAN444210.AutoSize = True
        Me.lblxIBAN444210.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxIBAN444210.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblxIBAN444210.Location = New System.Drawing.Point(94, 39)
        Me.lblxIBAN444210.Name = "lblxIBAN444210"
        Me.lblxIBAN444210.Size = New System.Drawing.Size(13, 13)
        Me.lblxIBAN444210.TabIndex = 5
        Me.lblxIBAN444210.Tag = ""
        Me.lblxIBAN444210.Text = "_"
        '
        'lblBanNom
        '
        Me.lblBanNom.AutoSize = True
        Me.lblBanNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanNom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBanNom.Location = New System.Drawing.Point(94, 18)
        Me.lblBanNom.Name = "lblBanNom"
        Me.lblBanNom.Size = New System.Drawing.Size(13, 13)
        Me.lblBanNom.TabIndex = 2
        Me.lblBanNom.Tag = ""
        Me.lblBanNom.Text = "_"
        '
        'btnTriaBanc
        '
        Me.btnTriaBanc.AutoSize = True
        Me.btnTriaBanc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaBanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaBanc.Image = CType(resources.GetObject("btnTriaBanc.Image"), System.Drawing.Image)
        Me.btnTriaBanc.Location = New System.Drawing.Point(69, 14)
        Me.btnTriaBanc.Name = "btnTriaBanc"
        Me.btnTriaBanc.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaBanc.TabIndex = 1
        Me.btnTriaBanc.TabStop = False
        Me.btnTriaBanc.UseVisualStyleBackColor = True
        '
        'txtIngrCapBanc
        '
        Me.txtIngrCapBanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIngrCapBanc.Location = New System.Drawing.Point(6, 15)
        Me.txtIngrCapBanc.MaxLength = 9
        Me.txtIngrCapBanc.Name = "txtIngrCapBanc"
        Me.txtIngrCapBanc.Size = New System.Drawing.Size(63, 20)
        Me.txtIngrCapBanc.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.BN_DGV)
        Me.Panel2.Controls.Add(Me.btnLlistar)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtTotal)
        Me.Panel2.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Panel2.Controls.Add(Me.btnNouXec)
        Me.Panel2.Controls.Add(Me.btnEliminarXec)
        Me.Panel2.Location = New System.Drawing.Point(2, 479)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(880, 82)
        Me.Panel2.TabIndex = 28
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BN_DGV.Location = New System.Drawing.Point(4, 3)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(255, 25)
        Me.BN_DGV.TabIndex = 129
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
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(519, 3)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(74, 35)
        Me.btnLlistar.TabIndex = 7
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Imprimir"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(257, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 18)
        Me.Label9.TabIndex = 2
        Me.Label9.Tag = ""
        Me.Label9.Text = "Total"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal
        '
        Me.txtTotal.Enabled = False
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(301, 9)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(85, 20)
        Me.txtTotal.TabIndex = 3
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(773, 34)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 4
        Me.btnDesar_i_Sortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'btnNouXec
        '
        Me.btnNouXec.BackColor = System.Drawing.Color.White
        Me.btnNouXec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNouXec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnNouXec.Location = New System.Drawing.Point(4, 34)
        Me.btnNouXec.Name = "btnNouXec"
        Me.btnNouXec.Size = New System.Drawing.Size(74, 35)
        Me.btnNouXec.TabIndex = 0
        Me.btnNouXec.TabStop = False
        Me.btnNouXec.Tag = "Afegir xec{ES}Añadir cheque"
        Me.btnNouXec.Text = "Afegir xec"
        Me.btnNouXec.UseVisualStyleBackColor = False
        '
        'btnEliminarXec
        '
        Me.btnEliminarXec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminarXec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarXec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnEliminarXec.Location = New System.Drawing.Point(84, 34)
        Me.btnEliminarXec.Name = "btnEliminarXec"
        Me.btnEliminarXec.Size = New System.Drawing.Size(74, 35)
        Me.btnEliminarXec.TabIndex = 1
        Me.btnEliminarXec.TabStop = False
        Me.btnEliminarXec.Tag = "Eliminar xec{ES}Eliminar cheque"
        Me.btnEliminarXec.Text = "Eliminar xec"
        Me.btnEliminarXec.UseVisualStyleBackColor = False
        '
        'btnEliminarIngrés
        '
        Me.btnEliminarIngrés.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminarIngrés.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarIngrés.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnEliminarIngrés.Location = New System.Drawing.Point(787, 83)
        Me.btnEliminarIngrés.Name = "btnEliminarIngrés"
        Me.btnEliminarIngrés.Size = New System.Drawing.Size(89, 40)
        Me.btnEliminarIngrés.TabIndex = 29
        Me.btnEliminarIngrés.TabStop = False
        Me.btnEliminarIngrés.Tag = "Eliminar l'ingrés{ES}Eliminar el ingreso"
        Me.btnEliminarIngrés.Text = "Eliminar l'ingrés"
        Me.btnEliminarIngrés.UseVisualStyleBackColor = False
        '
        'lblPendentDeComptabilitzar
        '
        Me.lblPendentDeComptabilitzar.AutoSize = True
        Me.lblPendentDeComptabilitzar.BackColor = System.Drawing.Color.Yellow
        Me.lblPendentDeComptabilitzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPendentDeComptabilitzar.ForeColor = System.Drawing.Color.Black
        Me.lblPendentDeComptabilitzar.Location = New System.Drawing.Point(325, 63)
        Me.lblPendentDeComptabilitzar.Name = "lblPendentDeComptabilitzar"
        Me.lblPendentDeComptabilitzar.Size = New System.Drawing.Size(128, 13)
        Me.lblPendentDeComptabilitzar.TabIndex = 30
        Me.lblPendentDeComptabilitzar.Tag = "pendent de comptabilitzar{ES}pendiente de contabilizar"
        Me.lblPendentDeComptabilitzar.Text = "pendent de comptabilitzar"
        '
        'lblIngrCapAscIdCap
        '
        Me.lblIngrCapAscIdCap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIngrCapAscIdCap.AutoSize = True
        Me.lblIngrCapAscIdCap.Location = New System.Drawing.Point(841, 9)
        Me.lblIngrCapAscIdCap.Name = "lblIngrCapAscIdCap"
        Me.lblIngrCapAscIdCap.Size = New System.Drawing.Size(13, 13)
        Me.lblIngrCapAscIdCap.TabIndex = 31
        Me.lblIngrCapAscIdCap.Text = "0"
        Me.lblIngrCapAscIdCap.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAscIdCap
        '
        Me.lblAscIdCap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAscIdCap.AutoSize = True
        Me.lblAscIdCap.Location = New System.Drawing.Point(784, 9)
        Me.lblAscIdCap.Name = "lblAscIdCap"
        Me.lblAscIdCap.Size = New System.Drawing.Size(53, 13)
        Me.lblAscIdCap.TabIndex = 32
        Me.lblAscIdCap.Text = "AscIdCap"
        Me.lblAscIdCap.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnConsultarAssentament
        '
        Me.btnConsultarAssentament.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnConsultarAssentament.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultarAssentament.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnConsultarAssentament.Location = New System.Drawing.Point(432, 83)
        Me.btnConsultarAssentament.Name = "btnConsultarAssentament"
        Me.btnConsultarAssentament.Size = New System.Drawing.Size(89, 40)
        Me.btnConsultarAssentament.TabIndex = 34
        Me.btnConsultarAssentament.TabStop = False
        Me.btnConsultarAssentament.Tag = "Consultar assentament{ES}Consultar asiento"
        Me.btnConsultarAssentament.Text = "Consultar assentament"
        Me.btnConsultarAssentament.UseVisualStyleBackColor = False
        '
        'frmCCXecsIngressosFitxa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 562)
        Me.Controls.Add(Me.btnConsultarAssentament)
        Me.Controls.Add(Me.lblAscIdCap)
        Me.Controls.Add(Me.lblIngrCapAscIdCap)
        Me.Controls.Add(Me.lblPendentDeComptabilitzar)
        Me.Controls.Add(Me.btnEliminarIngrés)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnComptabilitzar)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.txtIngrCapImport)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.dtpIngrCapData)
        Me.Controls.Add(Me.txtIngrCapId)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblNúmero)
        Me.Controls.Add(Me.grpBanc)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCCXecsIngressosFitxa"
        Me.Tag = "Fitxa d'ingrés de xecs{ES}Ficha de ingreso de cheques"
        Me.Text = "Fitxa d'ingrés de xecs"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBanc.ResumeLayout(False)
        Me.grpBanc.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnComptabilitzar As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtIngrCapImport As System.Windows.Forms.TextBox
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents dtpIngrCapData As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtIngrCapId As System.Windows.Forms.TextBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblNúmero As System.Windows.Forms.Label
    Friend WithEvents grpBanc As System.Windows.Forms.GroupBox
    Friend WithEvents lblComDescripció As System.Windows.Forms.Label
    Friend WithEvents lblIngrCapCaixa As System.Windows.Forms.Label
    Friend WithEvents lblxIBAN444210 As System.Windows.Forms.Label
    Friend WithEvents lblBanNom As System.Windows.Forms.Label
    Friend WithEvents btnTriaBanc As System.Windows.Forms.Button
    Friend WithEvents txtIngrCapBanc As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents btnDesar_i_Sortir As System.Windows.Forms.Button
    Friend WithEvents btnNouXec As System.Windows.Forms.Button
    Friend WithEvents btnEliminarXec As System.Windows.Forms.Button
    Friend WithEvents btnEliminarIngrés As System.Windows.Forms.Button
    Friend WithEvents BN_DGV As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BS_DGV As System.Windows.Forms.BindingSource
    Friend WithEvents lblPendentDeComptabilitzar As System.Windows.Forms.Label
    Friend WithEvents lblIngrCapAscIdCap As System.Windows.Forms.Label
    Friend WithEvents lblAscIdCap As System.Windows.Forms.Label
    Friend WithEvents btnConsultarAssentament As System.Windows.Forms.Button
End Class
