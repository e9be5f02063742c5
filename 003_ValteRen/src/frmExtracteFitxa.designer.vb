<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtracteFitxa
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtracteFitxa))
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.lblCompteDescripció = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCompte = New System.Windows.Forms.TextBox()
        Me.grpOrdenació = New System.Windows.Forms.GroupBox()
        Me.optDescripció = New System.Windows.Forms.RadioButton()
        Me.optControl = New System.Windows.Forms.RadioButton()
        Me.optImport = New System.Windows.Forms.RadioButton()
        Me.optNúmero = New System.Windows.Forms.RadioButton()
        Me.optData = New System.Windows.Forms.RadioButton()
        Me.grpVerificació = New System.Windows.Forms.GroupBox()
        Me.optVerificacióTots = New System.Windows.Forms.RadioButton()
        Me.optVerificacióNo = New System.Windows.Forms.RadioButton()
        Me.optVerificacióSí = New System.Windows.Forms.RadioButton()
        Me.grpDivises = New System.Windows.Forms.GroupBox()
        Me.comboDivises = New System.Windows.Forms.ComboBox()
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
        Me.btnAssentament = New System.Windows.Forms.Button()
        Me.btnLlistatVistaPrèvia = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNotes = New System.Windows.Forms.CheckBox()
        Me.btnLlistatConfigurable = New System.Windows.Forms.Button()
        Me.grpAddicionals = New System.Windows.Forms.GroupBox()
        Me.txtAddicionalD = New System.Windows.Forms.TextBox()
        Me.txtAddicionalC = New System.Windows.Forms.TextBox()
        Me.txtAddicionalB = New System.Windows.Forms.TextBox()
        Me.btnExplorarD = New System.Windows.Forms.Button()
        Me.btnExplorarC = New System.Windows.Forms.Button()
        Me.btnExplorarB = New System.Windows.Forms.Button()
        Me.chkAddicionalD = New System.Windows.Forms.CheckBox()
        Me.chkAddicionalC = New System.Windows.Forms.CheckBox()
        Me.chkAddicionalB = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.btnAnterior = New System.Windows.Forms.Button()
        Me.btnPosterior = New System.Windows.Forms.Button()
        Me.ContextMenuStripV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTotesSi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTotesNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTotesInvertir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEfectes = New System.Windows.Forms.Button()
        Me.grpOrdenació.SuspendLayout
        Me.grpVerificació.SuspendLayout
        Me.grpDivises.SuspendLayout
        Me.grpPeu.SuspendLayout
        CType(Me.BN_DGV,System.ComponentModel.ISupportInitialize).BeginInit
        Me.BN_DGV.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.grpAddicionals.SuspendLayout
        CType(Me.BS_DGV,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dgv1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ContextMenuStripV.SuspendLayout
        Me.SuspendLayout
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = true
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"),System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(144, 2)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 23
        Me.btnTriaCompte.TabStop = false
        Me.btnTriaCompte.UseVisualStyleBackColor = true
        '
        'lblCompteDescripció
        '
        Me.lblCompteDescripció.AutoSize = true
        Me.lblCompteDescripció.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblCompteDescripció.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCompteDescripció.Location = New System.Drawing.Point(172, 6)
        Me.lblCompteDescripció.Name = "lblCompteDescripció"
        Me.lblCompteDescripció.Size = New System.Drawing.Size(21, 15)
        Me.lblCompteDescripció.TabIndex = 24
        Me.lblCompteDescripció.Text = "--"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(10, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Tag = "9"
        Me.Label9.Text = "Compte:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompte
        '
        Me.txtCompte.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCompte.Location = New System.Drawing.Point(74, 3)
        Me.txtCompte.MaxLength = 9
        Me.txtCompte.Name = "txtCompte"
        Me.txtCompte.Size = New System.Drawing.Size(68, 21)
        Me.txtCompte.TabIndex = 22
        '
        'grpOrdenació
        '
        Me.grpOrdenació.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.grpOrdenació.Controls.Add(Me.optDescripció)
        Me.grpOrdenació.Controls.Add(Me.optControl)
        Me.grpOrdenació.Controls.Add(Me.optImport)
        Me.grpOrdenació.Controls.Add(Me.optNúmero)
        Me.grpOrdenació.Controls.Add(Me.optData)
        Me.grpOrdenació.Location = New System.Drawing.Point(793, 7)
        Me.grpOrdenació.Name = "grpOrdenació"
        Me.grpOrdenació.Size = New System.Drawing.Size(79, 95)
        Me.grpOrdenació.TabIndex = 25
        Me.grpOrdenació.TabStop = false
        Me.grpOrdenació.Tag = "23"
        Me.grpOrdenació.Text = "Ordenació"
        '
        'optDescripció
        '
        Me.optDescripció.AutoSize = true
        Me.optDescripció.Location = New System.Drawing.Point(6, 72)
        Me.optDescripció.Name = "optDescripció"
        Me.optDescripció.Size = New System.Drawing.Size(56, 17)
        Me.optDescripció.TabIndex = 4
        Me.optDescripció.Tag = ""
        Me.optDescripció.Text = "Descr."
        Me.optDescripció.UseVisualStyleBackColor = true
        '
        'optControl
        '
        Me.optControl.AutoSize = true
        Me.optControl.Location = New System.Drawing.Point(6, 57)
        Me.optControl.Name = "optControl"
        Me.optControl.Size = New System.Drawing.Size(58, 17)
        Me.optControl.TabIndex = 3
        Me.optControl.Tag = ""
        Me.optControl.Text = "Control"
        Me.optControl.UseVisualStyleBackColor = true
        '
        'optImport
        '
        Me.optImport.AutoSize = true
        Me.optImport.Location = New System.Drawing.Point(6, 42)
        Me.optImport.Name = "optImport"
        Me.optImport.Size = New System.Drawing.Size(54, 17)
        Me.optImport.TabIndex = 2
        Me.optImport.Tag = "11"
        Me.optImport.Text = "Import"
        Me.optImport.UseVisualStyleBackColor = true
        '
        'optNúmero
        '
        Me.optNúmero.AutoSize = true
        Me.optNúmero.Location = New System.Drawing.Point(6, 27)
        Me.optNúmero.Name = "optNúmero"
        Me.optNúmero.Size = New System.Drawing.Size(62, 17)
        Me.optNúmero.TabIndex = 1
        Me.optNúmero.Tag = "7"
        Me.optNúmero.Text = "Número"
        Me.optNúmero.UseVisualStyleBackColor = true
        '
        'optData
        '
        Me.optData.AutoSize = true
        Me.optData.Checked = true
        Me.optData.Location = New System.Drawing.Point(6, 12)
        Me.optData.Name = "optData"
        Me.optData.Size = New System.Drawing.Size(48, 17)
        Me.optData.TabIndex = 0
        Me.optData.TabStop = true
        Me.optData.Tag = "8"
        Me.optData.Text = "Data"
        Me.optData.UseVisualStyleBackColor = true
        '
        'grpVerificació
        '
        Me.grpVerificació.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.grpVerificació.Controls.Add(Me.optVerificacióTots)
        Me.grpVerificació.Controls.Add(Me.optVerificacióNo)
        Me.grpVerificació.Controls.Add(Me.optVerificacióSí)
        Me.grpVerificació.Location = New System.Drawing.Point(793, 106)
        Me.grpVerificació.Name = "grpVerificació"
        Me.grpVerificació.Size = New System.Drawing.Size(79, 65)
        Me.grpVerificació.TabIndex = 26
        Me.grpVerificació.TabStop = false
        Me.grpVerificació.Tag = "3500.011"
        Me.grpVerificació.Text = "Verificació"
        '
        'optVerificacióTots
        '
        Me.optVerificacióTots.AutoSize = true
        Me.optVerificacióTots.Checked = true
        Me.optVerificacióTots.Location = New System.Drawing.Point(6, 42)
        Me.optVerificacióTots.Name = "optVerificacióTots"
        Me.optVerificacióTots.Size = New System.Drawing.Size(46, 17)
        Me.optVerificacióTots.TabIndex = 5
        Me.optVerificacióTots.TabStop = true
        Me.optVerificacióTots.Tag = "113"
        Me.optVerificacióTots.Text = "Tots"
        Me.optVerificacióTots.UseVisualStyleBackColor = true
        '
        'optVerificacióNo
        '
        Me.optVerificacióNo.AutoSize = true
        Me.optVerificacióNo.Location = New System.Drawing.Point(6, 27)
        Me.optVerificacióNo.Name = "optVerificacióNo"
        Me.optVerificacióNo.Size = New System.Drawing.Size(39, 17)
        Me.optVerificacióNo.TabIndex = 4
        Me.optVerificacióNo.Tag = "115"
        Me.optVerificacióNo.Text = "No"
        Me.optVerificacióNo.UseVisualStyleBackColor = true
        '
        'optVerificacióSí
        '
        Me.optVerificacióSí.AutoSize = true
        Me.optVerificacióSí.Location = New System.Drawing.Point(6, 12)
        Me.optVerificacióSí.Name = "optVerificacióSí"
        Me.optVerificacióSí.Size = New System.Drawing.Size(36, 17)
        Me.optVerificacióSí.TabIndex = 3
        Me.optVerificacióSí.Tag = "114"
        Me.optVerificacióSí.Text = "Sí"
        Me.optVerificacióSí.UseVisualStyleBackColor = true
        '
        'grpDivises
        '
        Me.grpDivises.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.grpDivises.Controls.Add(Me.comboDivises)
        Me.grpDivises.Location = New System.Drawing.Point(793, 177)
        Me.grpDivises.Name = "grpDivises"
        Me.grpDivises.Size = New System.Drawing.Size(79, 45)
        Me.grpDivises.TabIndex = 27
        Me.grpDivises.TabStop = false
        Me.grpDivises.Tag = "1021"
        Me.grpDivises.Text = "Divises"
        '
        'comboDivises
        '
        Me.comboDivises.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.comboDivises.FormattingEnabled = true
        Me.comboDivises.Location = New System.Drawing.Point(4, 15)
        Me.comboDivises.Name = "comboDivises"
        Me.comboDivises.Size = New System.Drawing.Size(71, 23)
        Me.comboDivises.TabIndex = 0
        '
        'grpPeu
        '
        Me.grpPeu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.grpPeu.Controls.Add(Me.lblProcésEnCurs)
        Me.grpPeu.Controls.Add(Me.BN_DGV)
        Me.grpPeu.Controls.Add(Me.lblTotalSaldo)
        Me.grpPeu.Controls.Add(Me.lblTotalHaver)
        Me.grpPeu.Controls.Add(Me.lblTotalDeure)
        Me.grpPeu.Controls.Add(Me.Label4)
        Me.grpPeu.Controls.Add(Me.Label3)
        Me.grpPeu.Controls.Add(Me.Label2)
        Me.grpPeu.Controls.Add(Me.Label1)
        Me.grpPeu.Location = New System.Drawing.Point(3, 512)
        Me.grpPeu.Name = "grpPeu"
        Me.grpPeu.Size = New System.Drawing.Size(881, 49)
        Me.grpPeu.TabIndex = 28
        Me.grpPeu.TabStop = false
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.AutoSize = true
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(7, 32)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(10, 13)
        Me.lblProcésEnCurs.TabIndex = 172
        Me.lblProcésEnCurs.Text = "-"
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BN_DGV.AutoSize = false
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
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"),System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = true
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
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"),System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = true
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorDeleteItem.Text = "Eliminar"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"),System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = true
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Mover primero"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"),System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = true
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
        Me.BindingNavigatorPositionItem.AutoSize = false
        Me.BindingNavigatorPositionItem.Font = New System.Drawing.Font("Segoe UI", 9!)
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
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"),System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = true
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Mover siguiente"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"),System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = true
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
        Me.lblTotalSaldo.Location = New System.Drawing.Point(664, 24)
        Me.lblTotalSaldo.Name = "lblTotalSaldo"
        Me.lblTotalSaldo.Size = New System.Drawing.Size(81, 15)
        Me.lblTotalSaldo.TabIndex = 171
        Me.lblTotalSaldo.Text = "0.00"
        Me.lblTotalSaldo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalHaver
        '
        Me.lblTotalHaver.BackColor = System.Drawing.Color.White
        Me.lblTotalHaver.Location = New System.Drawing.Point(581, 24)
        Me.lblTotalHaver.Name = "lblTotalHaver"
        Me.lblTotalHaver.Size = New System.Drawing.Size(81, 15)
        Me.lblTotalHaver.TabIndex = 170
        Me.lblTotalHaver.Text = "0.00"
        Me.lblTotalHaver.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalDeure
        '
        Me.lblTotalDeure.BackColor = System.Drawing.Color.White
        Me.lblTotalDeure.Location = New System.Drawing.Point(498, 24)
        Me.lblTotalDeure.Name = "lblTotalDeure"
        Me.lblTotalDeure.Size = New System.Drawing.Size(81, 15)
        Me.lblTotalDeure.TabIndex = 169
        Me.lblTotalDeure.Text = "0.00"
        Me.lblTotalDeure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(667, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 15)
        Me.Label4.TabIndex = 168
        Me.Label4.Text = "Saldo"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(584, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 15)
        Me.Label3.TabIndex = 167
        Me.Label3.Tag = "28"
        Me.Label3.Text = "Haver"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(501, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 15)
        Me.Label2.TabIndex = 166
        Me.Label2.Tag = "27"
        Me.Label2.Text = "Deure"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(431, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 15)
        Me.Label1.TabIndex = 165
        Me.Label1.Text = "Total"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnAssentament
        '
        Me.btnAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnAssentament.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.btnAssentament.Location = New System.Drawing.Point(793, 276)
        Me.btnAssentament.Name = "btnAssentament"
        Me.btnAssentament.Size = New System.Drawing.Size(88, 36)
        Me.btnAssentament.TabIndex = 29
        Me.btnAssentament.Tag = "3500.001"
        Me.btnAssentament.Text = "Consultar assentament"
        Me.btnAssentament.UseVisualStyleBackColor = false
        '
        'btnLlistatVistaPrèvia
        '
        Me.btnLlistatVistaPrèvia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnLlistatVistaPrèvia.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.btnLlistatVistaPrèvia.Location = New System.Drawing.Point(6, 16)
        Me.btnLlistatVistaPrèvia.Name = "btnLlistatVistaPrèvia"
        Me.btnLlistatVistaPrèvia.Size = New System.Drawing.Size(81, 31)
        Me.btnLlistatVistaPrèvia.TabIndex = 30
        Me.btnLlistatVistaPrèvia.Tag = "24.001"
        Me.btnLlistatVistaPrèvia.Text = "Vista prèvia"
        Me.btnLlistatVistaPrèvia.UseVisualStyleBackColor = false
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkNotes)
        Me.GroupBox1.Controls.Add(Me.btnLlistatVistaPrèvia)
        Me.GroupBox1.Location = New System.Drawing.Point(790, 318)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(91, 84)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Tag = "24"
        Me.GroupBox1.Text = "Imprimir"
        '
        'chkNotes
        '
        Me.chkNotes.Location = New System.Drawing.Point(6, 47)
        Me.chkNotes.Name = "chkNotes"
        Me.chkNotes.Size = New System.Drawing.Size(75, 32)
        Me.chkNotes.TabIndex = 31
        Me.chkNotes.Tag = "1360.511"
        Me.chkNotes.Text = "Imprimir notes"
        Me.chkNotes.UseVisualStyleBackColor = true
        '
        'btnLlistatConfigurable
        '
        Me.btnLlistatConfigurable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnLlistatConfigurable.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.btnLlistatConfigurable.Location = New System.Drawing.Point(793, 417)
        Me.btnLlistatConfigurable.Name = "btnLlistatConfigurable"
        Me.btnLlistatConfigurable.Size = New System.Drawing.Size(85, 47)
        Me.btnLlistatConfigurable.TabIndex = 32
        Me.btnLlistatConfigurable.Tag = "1031.201"
        Me.btnLlistatConfigurable.Text = "Llistats extract. config."
        Me.btnLlistatConfigurable.UseVisualStyleBackColor = false
        '
        'grpAddicionals
        '
        Me.grpAddicionals.Controls.Add(Me.txtAddicionalD)
        Me.grpAddicionals.Controls.Add(Me.txtAddicionalC)
        Me.grpAddicionals.Controls.Add(Me.txtAddicionalB)
        Me.grpAddicionals.Controls.Add(Me.btnExplorarD)
        Me.grpAddicionals.Controls.Add(Me.btnExplorarC)
        Me.grpAddicionals.Controls.Add(Me.btnExplorarB)
        Me.grpAddicionals.Controls.Add(Me.chkAddicionalD)
        Me.grpAddicionals.Controls.Add(Me.chkAddicionalC)
        Me.grpAddicionals.Controls.Add(Me.chkAddicionalB)
        Me.grpAddicionals.Location = New System.Drawing.Point(144, 24)
        Me.grpAddicionals.Name = "grpAddicionals"
        Me.grpAddicionals.Size = New System.Drawing.Size(607, 78)
        Me.grpAddicionals.TabIndex = 33
        Me.grpAddicionals.TabStop = false
        Me.grpAddicionals.Tag = "3500.003"
        Me.grpAddicionals.Text = "Incoure els moviments d'altres comptabilitats"
        '
        'txtAddicionalD
        '
        Me.txtAddicionalD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAddicionalD.Location = New System.Drawing.Point(69, 55)
        Me.txtAddicionalD.Name = "txtAddicionalD"
        Me.txtAddicionalD.Size = New System.Drawing.Size(532, 18)
        Me.txtAddicionalD.TabIndex = 133
        '
        'txtAddicionalC
        '
        Me.txtAddicionalC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAddicionalC.Location = New System.Drawing.Point(69, 35)
        Me.txtAddicionalC.Name = "txtAddicionalC"
        Me.txtAddicionalC.Size = New System.Drawing.Size(532, 18)
        Me.txtAddicionalC.TabIndex = 132
        '
        'txtAddicionalB
        '
        Me.txtAddicionalB.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAddicionalB.Location = New System.Drawing.Point(69, 15)
        Me.txtAddicionalB.Name = "txtAddicionalB"
        Me.txtAddicionalB.Size = New System.Drawing.Size(532, 18)
        Me.txtAddicionalB.TabIndex = 131
        '
        'btnExplorarD
        '
        Me.btnExplorarD.Image = CType(resources.GetObject("btnExplorarD.Image"),System.Drawing.Image)
        Me.btnExplorarD.Location = New System.Drawing.Point(43, 52)
        Me.btnExplorarD.Name = "btnExplorarD"
        Me.btnExplorarD.Size = New System.Drawing.Size(25, 22)
        Me.btnExplorarD.TabIndex = 130
        Me.btnExplorarD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExplorarD.UseVisualStyleBackColor = true
        Me.btnExplorarD.Visible = false
        '
        'btnExplorarC
        '
        Me.btnExplorarC.Image = CType(resources.GetObject("btnExplorarC.Image"),System.Drawing.Image)
        Me.btnExplorarC.Location = New System.Drawing.Point(43, 32)
        Me.btnExplorarC.Name = "btnExplorarC"
        Me.btnExplorarC.Size = New System.Drawing.Size(25, 22)
        Me.btnExplorarC.TabIndex = 129
        Me.btnExplorarC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExplorarC.UseVisualStyleBackColor = true
        Me.btnExplorarC.Visible = false
        '
        'btnExplorarB
        '
        Me.btnExplorarB.Image = CType(resources.GetObject("btnExplorarB.Image"),System.Drawing.Image)
        Me.btnExplorarB.Location = New System.Drawing.Point(43, 12)
        Me.btnExplorarB.Name = "btnExplorarB"
        Me.btnExplorarB.Size = New System.Drawing.Size(25, 22)
        Me.btnExplorarB.TabIndex = 128
        Me.btnExplorarB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExplorarB.UseVisualStyleBackColor = true
        Me.btnExplorarB.Visible = false
        '
        'chkAddicionalD
        '
        Me.chkAddicionalD.AutoSize = true
        Me.chkAddicionalD.BackColor = System.Drawing.Color.Salmon
        Me.chkAddicionalD.Location = New System.Drawing.Point(9, 56)
        Me.chkAddicionalD.Name = "chkAddicionalD"
        Me.chkAddicionalD.Size = New System.Drawing.Size(34, 17)
        Me.chkAddicionalD.TabIndex = 2
        Me.chkAddicionalD.Text = "D"
        Me.chkAddicionalD.UseVisualStyleBackColor = false
        '
        'chkAddicionalC
        '
        Me.chkAddicionalC.AutoSize = true
        Me.chkAddicionalC.BackColor = System.Drawing.Color.LightGreen
        Me.chkAddicionalC.Location = New System.Drawing.Point(9, 36)
        Me.chkAddicionalC.Name = "chkAddicionalC"
        Me.chkAddicionalC.Size = New System.Drawing.Size(33, 17)
        Me.chkAddicionalC.TabIndex = 1
        Me.chkAddicionalC.Text = "C"
        Me.chkAddicionalC.UseVisualStyleBackColor = false
        '
        'chkAddicionalB
        '
        Me.chkAddicionalB.AutoSize = true
        Me.chkAddicionalB.BackColor = System.Drawing.Color.Yellow
        Me.chkAddicionalB.Location = New System.Drawing.Point(9, 16)
        Me.chkAddicionalB.Name = "chkAddicionalB"
        Me.chkAddicionalB.Size = New System.Drawing.Size(33, 17)
        Me.chkAddicionalB.TabIndex = 0
        Me.chkAddicionalB.Text = "B"
        Me.chkAddicionalB.UseVisualStyleBackColor = false
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.BackColor = System.Drawing.Color.SpringGreen
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"),System.Drawing.Image)
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnRefresh.Location = New System.Drawing.Point(793, 228)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(88, 36)
        Me.btnRefresh.TabIndex = 34
        Me.btnRefresh.Tag = "Actualitzar{ES}Actualizar"
        Me.btnRefresh.Text = "Actualitzar"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = false
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = false
        Me.dgv1.AllowUserToDeleteRows = false
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(1, 106)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(786, 410)
        Me.dgv1.TabIndex = 35
        '
        'btnAnterior
        '
        Me.btnAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnAnterior.Location = New System.Drawing.Point(86, 24)
        Me.btnAnterior.Name = "btnAnterior"
        Me.btnAnterior.Size = New System.Drawing.Size(18, 23)
        Me.btnAnterior.TabIndex = 36
        Me.btnAnterior.Text = "<"
        Me.btnAnterior.UseVisualStyleBackColor = true
        '
        'btnPosterior
        '
        Me.btnPosterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnPosterior.Location = New System.Drawing.Point(110, 24)
        Me.btnPosterior.Name = "btnPosterior"
        Me.btnPosterior.Size = New System.Drawing.Size(18, 23)
        Me.btnPosterior.TabIndex = 37
        Me.btnPosterior.Text = ">"
        Me.btnPosterior.UseVisualStyleBackColor = true
        '
        'ContextMenuStripV
        '
        Me.ContextMenuStripV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTotesSi, Me.mnuTotesNo, Me.mnuTotesInvertir, Me.mnuSortir})
        Me.ContextMenuStripV.Name = "ContextMenuStrip1"
        Me.ContextMenuStripV.Size = New System.Drawing.Size(330, 92)
        Me.ContextMenuStripV.Text = "Seleccionar"
        '
        'mnuTotesSi
        '
        Me.mnuTotesSi.Name = "mnuTotesSi"
        Me.mnuTotesSi.Size = New System.Drawing.Size(329, 22)
        Me.mnuTotesSi.Tag = "Marcar TOTES les línies com a VERIFICADES{ES}Marcar TODAS las lineas como VERIFIC"& _ 
    "ADAS"
        Me.mnuTotesSi.Text = "Marcar TOTES les línies com a VERIFICADES"
        '
        'mnuTotesNo
        '
        Me.mnuTotesNo.Name = "mnuTotesNo"
        Me.mnuTotesNo.Size = New System.Drawing.Size(329, 22)
        Me.mnuTotesNo.Tag = "Marcar TOTES les línies com a NO VERIFICADES{ES}Marcar TODAS las líneas como NO V"& _ 
    "ERIFICADAS"
        Me.mnuTotesNo.Text = "Marcar TOTES les línies com a NO VERIFICADES"
        '
        'mnuTotesInvertir
        '
        Me.mnuTotesInvertir.Name = "mnuTotesInvertir"
        Me.mnuTotesInvertir.Size = New System.Drawing.Size(329, 22)
        Me.mnuTotesInvertir.Tag = "Invertir la marca de verificació de TOTES les línies{ES}Invertir la marca de verif"& _ 
    "icación de TODAS las lineas"
        Me.mnuTotesInvertir.Text = "Invertir la marca de verificació de TOTES les línies"
        '
        'mnuSortir
        '
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(329, 22)
        Me.mnuSortir.Tag = "Sortir{ES}Salir"
        Me.mnuSortir.Text = "Sortir"
        '
        'btnEfectes
        '
        Me.btnEfectes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnEfectes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.btnEfectes.Location = New System.Drawing.Point(793, 472)
        Me.btnEfectes.Name = "btnEfectes"
        Me.btnEfectes.Size = New System.Drawing.Size(85, 34)
        Me.btnEfectes.TabIndex = 43
        Me.btnEfectes.Tag = "1019,003"
        Me.btnEfectes.Text = "Efectes"
        Me.btnEfectes.UseVisualStyleBackColor = false
        Me.btnEfectes.Visible = false
        '
        'frmExtracteFitxa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 562)
        Me.Controls.Add(Me.btnEfectes)
        Me.Controls.Add(Me.btnPosterior)
        Me.Controls.Add(Me.btnAnterior)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.grpAddicionals)
        Me.Controls.Add(Me.btnLlistatConfigurable)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnAssentament)
        Me.Controls.Add(Me.grpPeu)
        Me.Controls.Add(Me.grpDivises)
        Me.Controls.Add(Me.grpVerificació)
        Me.Controls.Add(Me.grpOrdenació)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.lblCompteDescripció)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtCompte)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.Name = "frmExtracteFitxa"
        Me.Tag = "3500"
        Me.Text = "Extracte de moviments d'un compte"
        Me.grpOrdenació.ResumeLayout(false)
        Me.grpOrdenació.PerformLayout
        Me.grpVerificació.ResumeLayout(false)
        Me.grpVerificació.PerformLayout
        Me.grpDivises.ResumeLayout(false)
        Me.grpPeu.ResumeLayout(false)
        Me.grpPeu.PerformLayout
        CType(Me.BN_DGV,System.ComponentModel.ISupportInitialize).EndInit
        Me.BN_DGV.ResumeLayout(false)
        Me.BN_DGV.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.grpAddicionals.ResumeLayout(false)
        Me.grpAddicionals.PerformLayout
        CType(Me.BS_DGV,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgv1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ContextMenuStripV.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents btnTriaCompte As System.Windows.Forms.Button
    Friend WithEvents lblCompteDescripció As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCompte As System.Windows.Forms.TextBox
    Friend WithEvents grpOrdenació As System.Windows.Forms.GroupBox
    Friend WithEvents optControl As System.Windows.Forms.RadioButton
    Friend WithEvents optImport As System.Windows.Forms.RadioButton
    Friend WithEvents optNúmero As System.Windows.Forms.RadioButton
    Friend WithEvents optData As System.Windows.Forms.RadioButton
    Friend WithEvents optDescripció As System.Windows.Forms.RadioButton
    Friend WithEvents grpVerificació As System.Windows.Forms.GroupBox
    Friend WithEvents optVerificacióTots As System.Windows.Forms.RadioButton
    Friend WithEvents optVerificacióNo As System.Windows.Forms.RadioButton
    Friend WithEvents optVerificacióSí As System.Windows.Forms.RadioButton
    Friend WithEvents grpDivises As System.Windows.Forms.GroupBox
    Friend WithEvents comboDivises As System.Windows.Forms.ComboBox
    Friend WithEvents grpPeu As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalSaldo As System.Windows.Forms.Label
    Friend WithEvents lblTotalHaver As System.Windows.Forms.Label
    Friend WithEvents lblTotalDeure As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAssentament As System.Windows.Forms.Button
    Friend WithEvents btnLlistatVistaPrèvia As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkNotes As System.Windows.Forms.CheckBox
    Friend WithEvents btnLlistatConfigurable As System.Windows.Forms.Button
    Friend WithEvents grpAddicionals As System.Windows.Forms.GroupBox
    Friend WithEvents chkAddicionalB As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddicionalD As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddicionalC As System.Windows.Forms.CheckBox
    Friend WithEvents btnExplorarD As System.Windows.Forms.Button
    Friend WithEvents btnExplorarC As System.Windows.Forms.Button
    Friend WithEvents btnExplorarB As System.Windows.Forms.Button
    Friend WithEvents txtAddicionalD As System.Windows.Forms.TextBox
    Friend WithEvents txtAddicionalC As System.Windows.Forms.TextBox
    Friend WithEvents txtAddicionalB As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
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
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnAnterior As System.Windows.Forms.Button
    Friend WithEvents btnPosterior As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStripV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTotesSi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTotesNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTotesInvertir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEfectes As System.Windows.Forms.Button
End Class
