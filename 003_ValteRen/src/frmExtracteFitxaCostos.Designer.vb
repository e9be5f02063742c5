<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtracteFitxaCostos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtracteFitxaCostos))
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.btnLlistatConfigurable = New System.Windows.Forms.Button()
        Me.btnAssentament = New System.Windows.Forms.Button()
        Me.btnTriaCentre = New System.Windows.Forms.Button()
        Me.lblCenDescripció = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpPeu = New System.Windows.Forms.GroupBox()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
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
        Me.lblTotalSaldo = New System.Windows.Forms.Label()
        Me.lblTotalHaver = New System.Windows.Forms.Label()
        Me.lblTotalDeure = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPosterior = New System.Windows.Forms.Button()
        Me.btnAnterior = New System.Windows.Forms.Button()
        Me.txtCentre = New System.Windows.Forms.TextBox()
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.grpOrdenació = New System.Windows.Forms.GroupBox()
        Me.optDescripció = New System.Windows.Forms.RadioButton()
        Me.optControl = New System.Windows.Forms.RadioButton()
        Me.optImport = New System.Windows.Forms.RadioButton()
        Me.optNúmero = New System.Windows.Forms.RadioButton()
        Me.optData = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.comboComptes = New System.Windows.Forms.ComboBox()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPeu.SuspendLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOrdenació.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(0, 62)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(840, 442)
        Me.dgv1.TabIndex = 45
        '
        'btnLlistatConfigurable
        '
        Me.btnLlistatConfigurable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistatConfigurable.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistatConfigurable.Location = New System.Drawing.Point(849, 457)
        Me.btnLlistatConfigurable.Name = "btnLlistatConfigurable"
        Me.btnLlistatConfigurable.Size = New System.Drawing.Size(80, 47)
        Me.btnLlistatConfigurable.TabIndex = 44
        Me.btnLlistatConfigurable.Tag = "1031.201"
        Me.btnLlistatConfigurable.Text = "Llistats extract. config."
        Me.btnLlistatConfigurable.UseVisualStyleBackColor = False
        '
        'btnAssentament
        '
        Me.btnAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssentament.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAssentament.Location = New System.Drawing.Point(845, 333)
        Me.btnAssentament.Name = "btnAssentament"
        Me.btnAssentament.Size = New System.Drawing.Size(88, 36)
        Me.btnAssentament.TabIndex = 42
        Me.btnAssentament.Tag = "3500.001"
        Me.btnAssentament.Text = "Consultar assentament"
        Me.btnAssentament.UseVisualStyleBackColor = False
        '
        'btnTriaCentre
        '
        Me.btnTriaCentre.AutoSize = True
        Me.btnTriaCentre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentre.Image = CType(resources.GetObject("btnTriaCentre.Image"), System.Drawing.Image)
        Me.btnTriaCentre.Location = New System.Drawing.Point(165, 11)
        Me.btnTriaCentre.Name = "btnTriaCentre"
        Me.btnTriaCentre.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentre.TabIndex = 40
        Me.btnTriaCentre.TabStop = False
        Me.btnTriaCentre.UseVisualStyleBackColor = True
        '
        'lblCenDescripció
        '
        Me.lblCenDescripció.AutoSize = True
        Me.lblCenDescripció.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCenDescripció.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCenDescripció.Location = New System.Drawing.Point(193, 15)
        Me.lblCenDescripció.Name = "lblCenDescripció"
        Me.lblCenDescripció.Size = New System.Drawing.Size(21, 15)
        Me.lblCenDescripció.TabIndex = 41
        Me.lblCenDescripció.Text = "--"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(0, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Tag = "12.001"
        Me.Label5.Text = "Centre de Cost:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpPeu
        '
        Me.grpPeu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPeu.Controls.Add(Me.lblProcésEnCurs)
        Me.grpPeu.Controls.Add(Me.BN_DGV)
        Me.grpPeu.Controls.Add(Me.lblTotalSaldo)
        Me.grpPeu.Controls.Add(Me.lblTotalHaver)
        Me.grpPeu.Controls.Add(Me.lblTotalDeure)
        Me.grpPeu.Controls.Add(Me.Label4)
        Me.grpPeu.Controls.Add(Me.Label3)
        Me.grpPeu.Controls.Add(Me.Label2)
        Me.grpPeu.Controls.Add(Me.Label1)
        Me.grpPeu.Location = New System.Drawing.Point(0, 510)
        Me.grpPeu.Name = "grpPeu"
        Me.grpPeu.Size = New System.Drawing.Size(932, 49)
        Me.grpPeu.TabIndex = 48
        Me.grpPeu.TabStop = False
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(7, 32)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(10, 13)
        Me.lblProcésEnCurs.TabIndex = 172
        Me.lblProcésEnCurs.Text = "-"
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BN_DGV.AutoSize = False
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BN_DGV.Location = New System.Drawing.Point(1, 7)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(253, 25)
        Me.BN_DGV.TabIndex = 127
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
        'lblTotalSaldo
        '
        Me.lblTotalSaldo.BackColor = System.Drawing.Color.White
        Me.lblTotalSaldo.Location = New System.Drawing.Point(741, 28)
        Me.lblTotalSaldo.Name = "lblTotalSaldo"
        Me.lblTotalSaldo.Size = New System.Drawing.Size(81, 15)
        Me.lblTotalSaldo.TabIndex = 171
        Me.lblTotalSaldo.Text = "0.00"
        Me.lblTotalSaldo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalHaver
        '
        Me.lblTotalHaver.BackColor = System.Drawing.Color.White
        Me.lblTotalHaver.Location = New System.Drawing.Point(658, 28)
        Me.lblTotalHaver.Name = "lblTotalHaver"
        Me.lblTotalHaver.Size = New System.Drawing.Size(81, 15)
        Me.lblTotalHaver.TabIndex = 170
        Me.lblTotalHaver.Text = "0.00"
        Me.lblTotalHaver.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalDeure
        '
        Me.lblTotalDeure.BackColor = System.Drawing.Color.White
        Me.lblTotalDeure.Location = New System.Drawing.Point(575, 28)
        Me.lblTotalDeure.Name = "lblTotalDeure"
        Me.lblTotalDeure.Size = New System.Drawing.Size(81, 15)
        Me.lblTotalDeure.TabIndex = 169
        Me.lblTotalDeure.Text = "0.00"
        Me.lblTotalDeure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(744, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 15)
        Me.Label4.TabIndex = 168
        Me.Label4.Text = "Saldo"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(661, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 15)
        Me.Label3.TabIndex = 167
        Me.Label3.Tag = "28"
        Me.Label3.Text = "Haver"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(578, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 15)
        Me.Label2.TabIndex = 166
        Me.Label2.Tag = "27"
        Me.Label2.Text = "Deure"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(508, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 15)
        Me.Label1.TabIndex = 165
        Me.Label1.Text = "Total"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnPosterior
        '
        Me.btnPosterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPosterior.Location = New System.Drawing.Point(115, 33)
        Me.btnPosterior.Name = "btnPosterior"
        Me.btnPosterior.Size = New System.Drawing.Size(18, 23)
        Me.btnPosterior.TabIndex = 51
        Me.btnPosterior.Text = ">"
        Me.btnPosterior.UseVisualStyleBackColor = True
        '
        'btnAnterior
        '
        Me.btnAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnterior.Location = New System.Drawing.Point(91, 33)
        Me.btnAnterior.Name = "btnAnterior"
        Me.btnAnterior.Size = New System.Drawing.Size(18, 23)
        Me.btnAnterior.TabIndex = 50
        Me.btnAnterior.Text = "<"
        Me.btnAnterior.UseVisualStyleBackColor = True
        '
        'txtCentre
        '
        Me.txtCentre.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCentre.Location = New System.Drawing.Point(91, 11)
        Me.txtCentre.MaxLength = 9
        Me.txtCentre.Name = "txtCentre"
        Me.txtCentre.Size = New System.Drawing.Size(68, 21)
        Me.txtCentre.TabIndex = 49
        '
        'grpOrdenació
        '
        Me.grpOrdenació.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOrdenació.Controls.Add(Me.optDescripció)
        Me.grpOrdenació.Controls.Add(Me.optControl)
        Me.grpOrdenació.Controls.Add(Me.optImport)
        Me.grpOrdenació.Controls.Add(Me.optNúmero)
        Me.grpOrdenació.Controls.Add(Me.optData)
        Me.grpOrdenació.Location = New System.Drawing.Point(849, 11)
        Me.grpOrdenació.Name = "grpOrdenació"
        Me.grpOrdenació.Size = New System.Drawing.Size(79, 95)
        Me.grpOrdenació.TabIndex = 52
        Me.grpOrdenació.TabStop = False
        Me.grpOrdenació.Tag = "23"
        Me.grpOrdenació.Text = "Ordenació"
        '
        'optDescripció
        '
        Me.optDescripció.AutoSize = True
        Me.optDescripció.Location = New System.Drawing.Point(6, 72)
        Me.optDescripció.Name = "optDescripció"
        Me.optDescripció.Size = New System.Drawing.Size(56, 17)
        Me.optDescripció.TabIndex = 4
        Me.optDescripció.Tag = ""
        Me.optDescripció.Text = "Descr."
        Me.optDescripció.UseVisualStyleBackColor = True
        '
        'optControl
        '
        Me.optControl.AutoSize = True
        Me.optControl.Location = New System.Drawing.Point(6, 57)
        Me.optControl.Name = "optControl"
        Me.optControl.Size = New System.Drawing.Size(58, 17)
        Me.optControl.TabIndex = 3
        Me.optControl.Tag = ""
        Me.optControl.Text = "Control"
        Me.optControl.UseVisualStyleBackColor = True
        '
        'optImport
        '
        Me.optImport.AutoSize = True
        Me.optImport.Location = New System.Drawing.Point(6, 42)
        Me.optImport.Name = "optImport"
        Me.optImport.Size = New System.Drawing.Size(54, 17)
        Me.optImport.TabIndex = 2
        Me.optImport.Tag = "11"
        Me.optImport.Text = "Import"
        Me.optImport.UseVisualStyleBackColor = True
        '
        'optNúmero
        '
        Me.optNúmero.AutoSize = True
        Me.optNúmero.Location = New System.Drawing.Point(6, 27)
        Me.optNúmero.Name = "optNúmero"
        Me.optNúmero.Size = New System.Drawing.Size(62, 17)
        Me.optNúmero.TabIndex = 1
        Me.optNúmero.Tag = "7"
        Me.optNúmero.Text = "Número"
        Me.optNúmero.UseVisualStyleBackColor = True
        '
        'optData
        '
        Me.optData.AutoSize = True
        Me.optData.Checked = True
        Me.optData.Location = New System.Drawing.Point(6, 12)
        Me.optData.Name = "optData"
        Me.optData.Size = New System.Drawing.Size(48, 17)
        Me.optData.TabIndex = 0
        Me.optData.TabStop = True
        Me.optData.Tag = "8"
        Me.optData.Text = "Data"
        Me.optData.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(142, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 53
        Me.Label6.Tag = "9"
        Me.Label6.Text = "Compte:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboComptes
        '
        Me.comboComptes.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboComptes.FormattingEnabled = True
        Me.comboComptes.Location = New System.Drawing.Point(206, 34)
        Me.comboComptes.Name = "comboComptes"
        Me.comboComptes.Size = New System.Drawing.Size(466, 22)
        Me.comboComptes.TabIndex = 54
        '
        'frmExtracteFitxaCostos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 562)
        Me.Controls.Add(Me.comboComptes)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.grpOrdenació)
        Me.Controls.Add(Me.btnPosterior)
        Me.Controls.Add(Me.btnAnterior)
        Me.Controls.Add(Me.txtCentre)
        Me.Controls.Add(Me.grpPeu)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.btnLlistatConfigurable)
        Me.Controls.Add(Me.btnAssentament)
        Me.Controls.Add(Me.btnTriaCentre)
        Me.Controls.Add(Me.lblCenDescripció)
        Me.Controls.Add(Me.Label5)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(950, 600)
        Me.Name = "frmExtracteFitxaCostos"
        Me.Tag = "3500"
        Me.Text = "Extracte de moviments agrupats per Centre de Cost"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPeu.ResumeLayout(False)
        Me.grpPeu.PerformLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOrdenació.ResumeLayout(False)
        Me.grpOrdenació.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnLlistatConfigurable As System.Windows.Forms.Button
    Friend WithEvents btnAssentament As System.Windows.Forms.Button
    Friend WithEvents btnTriaCentre As System.Windows.Forms.Button
    Friend WithEvents lblCenDescripció As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grpPeu As System.Windows.Forms.GroupBox
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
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
    Friend WithEvents lblTotalSaldo As System.Windows.Forms.Label
    Friend WithEvents lblTotalHaver As System.Windows.Forms.Label
    Friend WithEvents lblTotalDeure As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPosterior As System.Windows.Forms.Button
    Friend WithEvents btnAnterior As System.Windows.Forms.Button
    Friend WithEvents txtCentre As System.Windows.Forms.TextBox
    Friend WithEvents BS_DGV As System.Windows.Forms.BindingSource
    Friend WithEvents grpOrdenació As System.Windows.Forms.GroupBox
    Friend WithEvents optDescripció As System.Windows.Forms.RadioButton
    Friend WithEvents optControl As System.Windows.Forms.RadioButton
    Friend WithEvents optImport As System.Windows.Forms.RadioButton
    Friend WithEvents optNúmero As System.Windows.Forms.RadioButton
    Friend WithEvents optData As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents comboComptes As System.Windows.Forms.ComboBox
End Class
