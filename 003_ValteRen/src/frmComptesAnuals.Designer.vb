<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptesAnuals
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExecutar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIncidència = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsborrarAssignacions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsborrarTotA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsborrarTotN = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsborrarTotNA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportarModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportarComptabilitat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPlatillaOficial = New System.Windows.Forms.ToolStripMenuItem()
        Me.comboPGC = New System.Windows.Forms.ComboBox()
        Me.lblPlaGeneralComptable = New System.Windows.Forms.Label()
        Me.optNormal = New System.Windows.Forms.RadioButton()
        Me.optAbreujat = New System.Windows.Forms.RadioButton()
        Me.grpModel = New System.Windows.Forms.GroupBox()
        Me.grpComptesActual = New System.Windows.Forms.GroupBox()
        Me.btnSigne = New System.Windows.Forms.Button()
        Me.btnTreure = New System.Windows.Forms.Button()
        Me.btnNou = New System.Windows.Forms.Button()
        Me.dgvComptesActual = New System.Windows.Forms.DataGridView()
        Me.grpFòrmula = New System.Windows.Forms.GroupBox()
        Me.dgvFòrmula = New System.Windows.Forms.DataGridView()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.grpComptesOficials = New System.Windows.Forms.GroupBox()
        Me.dgvComptesAssigOfic = New System.Windows.Forms.DataGridView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.comboPeriode = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnIncidència = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.grpModel.SuspendLayout()
        Me.grpComptesActual.SuspendLayout()
        CType(Me.dgvComptesActual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFòrmula.SuspendLayout()
        CType(Me.dgvFòrmula, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpComptesOficials.SuspendLayout()
        CType(Me.dgvComptesAssigOfic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSortir, Me.ToolStripMenuItem1, Me.mnuExecutar, Me.ToolStripMenuItem2, Me.mnuUtilitats})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuSortir
        '
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(47, 20)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "Sortir"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Enabled = False
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(22, 20)
        Me.ToolStripMenuItem1.Text = "|"
        '
        'mnuExecutar
        '
        Me.mnuExecutar.Name = "mnuExecutar"
        Me.mnuExecutar.Size = New System.Drawing.Size(183, 20)
        Me.mnuExecutar.Tag = "1038.102"
        Me.mnuExecutar.Text = "Confecció dels comptes anuals"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Enabled = False
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(22, 20)
        Me.ToolStripMenuItem2.Text = "|"
        '
        'mnuUtilitats
        '
        Me.mnuUtilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIncidència, Me.mnuEsborrarAssignacions, Me.mnuImportarModel, Me.mnuImportarComptabilitat, Me.ToolStripSeparator1, Me.mnuPlatillaOficial})
        Me.mnuUtilitats.Name = "mnuUtilitats"
        Me.mnuUtilitats.Size = New System.Drawing.Size(59, 20)
        Me.mnuUtilitats.Tag = "1050"
        Me.mnuUtilitats.Text = "Utilitats"
        '
        'mnuIncidència
        '
        Me.mnuIncidència.Name = "mnuIncidència"
        Me.mnuIncidència.Size = New System.Drawing.Size(370, 22)
        Me.mnuIncidència.Tag = "1038.201"
        Me.mnuIncidència.Text = "Anàlisi d'assignacions per compte"
        '
        'mnuEsborrarAssignacions
        '
        Me.mnuEsborrarAssignacions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEsborrarTotA, Me.mnuEsborrarTotN, Me.mnuEsborrarTotNA})
        Me.mnuEsborrarAssignacions.Name = "mnuEsborrarAssignacions"
        Me.mnuEsborrarAssignacions.Size = New System.Drawing.Size(370, 22)
        Me.mnuEsborrarAssignacions.Tag = "1038.301"
        Me.mnuEsborrarAssignacions.Text = "Esborrar totes les assignacions de la comptabilitat actual"
        '
        'mnuEsborrarTotA
        '
        Me.mnuEsborrarTotA.Name = "mnuEsborrarTotA"
        Me.mnuEsborrarTotA.Size = New System.Drawing.Size(175, 22)
        Me.mnuEsborrarTotA.Tag = "1038.312"
        Me.mnuEsborrarTotA.Text = "del model Abreujat"
        '
        'mnuEsborrarTotN
        '
        Me.mnuEsborrarTotN.Name = "mnuEsborrarTotN"
        Me.mnuEsborrarTotN.Size = New System.Drawing.Size(175, 22)
        Me.mnuEsborrarTotN.Tag = "1038.311"
        Me.mnuEsborrarTotN.Text = "del model Normal"
        '
        'mnuEsborrarTotNA
        '
        Me.mnuEsborrarTotNA.Name = "mnuEsborrarTotNA"
        Me.mnuEsborrarTotNA.Size = New System.Drawing.Size(175, 22)
        Me.mnuEsborrarTotNA.Tag = "1038.313"
        Me.mnuEsborrarTotNA.Text = "de tots dos models"
        '
        'mnuImportarModel
        '
        Me.mnuImportarModel.Name = "mnuImportarModel"
        Me.mnuImportarModel.Size = New System.Drawing.Size(370, 22)
        Me.mnuImportarModel.Tag = "1038.401"
        Me.mnuImportarModel.Text = "Importar les assignacions del model oficial"
        '
        'mnuImportarComptabilitat
        '
        Me.mnuImportarComptabilitat.Name = "mnuImportarComptabilitat"
        Me.mnuImportarComptabilitat.Size = New System.Drawing.Size(370, 22)
        Me.mnuImportarComptabilitat.Tag = "1038,501"
        Me.mnuImportarComptabilitat.Text = "Importar les assignacions d'una altra comptabilitat"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(367, 6)
        '
        'mnuPlatillaOficial
        '
        Me.mnuPlatillaOficial.Name = "mnuPlatillaOficial"
        Me.mnuPlatillaOficial.Size = New System.Drawing.Size(370, 22)
        Me.mnuPlatillaOficial.Tag = "1038.601"
        Me.mnuPlatillaOficial.Text = "Consulta detallada de la platilla oficial"
        '
        'comboPGC
        '
        Me.comboPGC.FormattingEnabled = True
        Me.comboPGC.Location = New System.Drawing.Point(113, 42)
        Me.comboPGC.Name = "comboPGC"
        Me.comboPGC.Size = New System.Drawing.Size(109, 21)
        Me.comboPGC.TabIndex = 1
        '
        'lblPlaGeneralComptable
        '
        Me.lblPlaGeneralComptable.ForeColor = System.Drawing.Color.Navy
        Me.lblPlaGeneralComptable.Location = New System.Drawing.Point(4, 26)
        Me.lblPlaGeneralComptable.Name = "lblPlaGeneralComptable"
        Me.lblPlaGeneralComptable.Size = New System.Drawing.Size(218, 18)
        Me.lblPlaGeneralComptable.TabIndex = 2
        Me.lblPlaGeneralComptable.Tag = "3040.102"
        Me.lblPlaGeneralComptable.Text = "Pla General de Comptabilitat de referència :"
        Me.lblPlaGeneralComptable.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'optNormal
        '
        Me.optNormal.AutoSize = True
        Me.optNormal.Location = New System.Drawing.Point(7, 12)
        Me.optNormal.Name = "optNormal"
        Me.optNormal.Size = New System.Drawing.Size(58, 17)
        Me.optNormal.TabIndex = 5
        Me.optNormal.TabStop = True
        Me.optNormal.Tag = "3020.203"
        Me.optNormal.Text = "Normal"
        Me.optNormal.UseVisualStyleBackColor = True
        '
        'optAbreujat
        '
        Me.optAbreujat.AutoSize = True
        Me.optAbreujat.Location = New System.Drawing.Point(71, 12)
        Me.optAbreujat.Name = "optAbreujat"
        Me.optAbreujat.Size = New System.Drawing.Size(64, 17)
        Me.optAbreujat.TabIndex = 6
        Me.optAbreujat.TabStop = True
        Me.optAbreujat.Tag = "3020.204"
        Me.optAbreujat.Text = "Abreujat"
        Me.optAbreujat.UseVisualStyleBackColor = True
        '
        'grpModel
        '
        Me.grpModel.Controls.Add(Me.optAbreujat)
        Me.grpModel.Controls.Add(Me.optNormal)
        Me.grpModel.ForeColor = System.Drawing.Color.Navy
        Me.grpModel.Location = New System.Drawing.Point(242, 27)
        Me.grpModel.Name = "grpModel"
        Me.grpModel.Size = New System.Drawing.Size(146, 32)
        Me.grpModel.TabIndex = 7
        Me.grpModel.TabStop = False
        Me.grpModel.Tag = "1038.111"
        Me.grpModel.Text = "Model"
        '
        'grpComptesActual
        '
        Me.grpComptesActual.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpComptesActual.Controls.Add(Me.btnSigne)
        Me.grpComptesActual.Controls.Add(Me.btnTreure)
        Me.grpComptesActual.Controls.Add(Me.btnNou)
        Me.grpComptesActual.Controls.Add(Me.dgvComptesActual)
        Me.grpComptesActual.Location = New System.Drawing.Point(1, 1)
        Me.grpComptesActual.Name = "grpComptesActual"
        Me.grpComptesActual.Size = New System.Drawing.Size(215, 237)
        Me.grpComptesActual.TabIndex = 8
        Me.grpComptesActual.TabStop = False
        Me.grpComptesActual.Tag = "1038.121"
        Me.grpComptesActual.Text = "Comptes assignats"
        '
        'btnSigne
        '
        Me.btnSigne.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSigne.BackColor = System.Drawing.Color.Moccasin
        Me.btnSigne.Location = New System.Drawing.Point(150, 198)
        Me.btnSigne.Name = "btnSigne"
        Me.btnSigne.Size = New System.Drawing.Size(71, 34)
        Me.btnSigne.TabIndex = 12
        Me.btnSigne.Tag = "1038.124"
        Me.btnSigne.Text = "Mostrar  si.. +  -  sempre"
        Me.btnSigne.UseVisualStyleBackColor = False
        '
        'btnTreure
        '
        Me.btnTreure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTreure.BackColor = System.Drawing.Color.Orchid
        Me.btnTreure.Location = New System.Drawing.Point(78, 198)
        Me.btnTreure.Name = "btnTreure"
        Me.btnTreure.Size = New System.Drawing.Size(65, 34)
        Me.btnTreure.TabIndex = 11
        Me.btnTreure.Tag = "1038.123"
        Me.btnTreure.Text = "Treure compte"
        Me.btnTreure.UseVisualStyleBackColor = False
        '
        'btnNou
        '
        Me.btnNou.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNou.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNou.Location = New System.Drawing.Point(6, 198)
        Me.btnNou.Name = "btnNou"
        Me.btnNou.Size = New System.Drawing.Size(65, 34)
        Me.btnNou.TabIndex = 10
        Me.btnNou.Tag = "1038.122"
        Me.btnNou.Text = "Afegir compte"
        Me.btnNou.UseVisualStyleBackColor = False
        '
        'dgvComptesActual
        '
        Me.dgvComptesActual.AllowUserToAddRows = False
        Me.dgvComptesActual.AllowUserToDeleteRows = False
        Me.dgvComptesActual.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvComptesActual.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvComptesActual.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvComptesActual.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComptesActual.ColumnHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvComptesActual.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvComptesActual.Location = New System.Drawing.Point(6, 19)
        Me.dgvComptesActual.Name = "dgvComptesActual"
        Me.dgvComptesActual.RowHeadersVisible = False
        Me.dgvComptesActual.Size = New System.Drawing.Size(199, 179)
        Me.dgvComptesActual.TabIndex = 9
        '
        'grpFòrmula
        '
        Me.grpFòrmula.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFòrmula.Controls.Add(Me.dgvFòrmula)
        Me.grpFòrmula.Location = New System.Drawing.Point(208, 1)
        Me.grpFòrmula.Name = "grpFòrmula"
        Me.grpFòrmula.Size = New System.Drawing.Size(112, 234)
        Me.grpFòrmula.TabIndex = 11
        Me.grpFòrmula.TabStop = False
        Me.grpFòrmula.Tag = "1038.129"
        Me.grpFòrmula.Text = "Sumands"
        '
        'dgvFòrmula
        '
        Me.dgvFòrmula.AllowUserToAddRows = False
        Me.dgvFòrmula.AllowUserToDeleteRows = False
        Me.dgvFòrmula.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFòrmula.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvFòrmula.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvFòrmula.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFòrmula.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFòrmula.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFòrmula.Location = New System.Drawing.Point(6, 18)
        Me.dgvFòrmula.Name = "dgvFòrmula"
        Me.dgvFòrmula.RowHeadersVisible = False
        Me.dgvFòrmula.Size = New System.Drawing.Size(96, 210)
        Me.dgvFòrmula.TabIndex = 9
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.Location = New System.Drawing.Point(3, 3)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.Size = New System.Drawing.Size(430, 451)
        Me.TreeView1.TabIndex = 9
        '
        'grpComptesOficials
        '
        Me.grpComptesOficials.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpComptesOficials.Controls.Add(Me.dgvComptesAssigOfic)
        Me.grpComptesOficials.Location = New System.Drawing.Point(1, 1)
        Me.grpComptesOficials.Name = "grpComptesOficials"
        Me.grpComptesOficials.Size = New System.Drawing.Size(319, 222)
        Me.grpComptesOficials.TabIndex = 10
        Me.grpComptesOficials.TabStop = False
        Me.grpComptesOficials.Tag = "Comptes assignats  (al model oficial ){ES}Cuentas asignadas  (en el modelo oficial" & _
            " )"
        Me.grpComptesOficials.Text = "Comptes assignats  (al model oficial )"
        '
        'dgvComptesAssigOfic
        '
        Me.dgvComptesAssigOfic.AllowUserToAddRows = False
        Me.dgvComptesAssigOfic.AllowUserToDeleteRows = False
        Me.dgvComptesAssigOfic.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvComptesAssigOfic.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvComptesAssigOfic.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvComptesAssigOfic.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComptesAssigOfic.ColumnHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvComptesAssigOfic.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvComptesAssigOfic.Location = New System.Drawing.Point(6, 19)
        Me.dgvComptesAssigOfic.Name = "dgvComptesAssigOfic"
        Me.dgvComptesAssigOfic.RowHeadersVisible = False
        Me.dgvComptesAssigOfic.Size = New System.Drawing.Size(303, 195)
        Me.dgvComptesAssigOfic.TabIndex = 9
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Location = New System.Drawing.Point(7, 81)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblProcésEnCurs)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(777, 479)
        Me.SplitContainer1.SplitterDistance = 440
        Me.SplitContainer1.TabIndex = 12
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(3, 457)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(15, 13)
        Me.lblProcésEnCurs.TabIndex = 173
        Me.lblProcésEnCurs.Text = "--"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.grpComptesActual)
        Me.SplitContainer2.Panel1.Controls.Add(Me.grpFòrmula)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.grpComptesOficials)
        Me.SplitContainer2.Size = New System.Drawing.Size(323, 469)
        Me.SplitContainer2.SplitterDistance = 240
        Me.SplitContainer2.TabIndex = 12
        '
        'btnLlistar
        '
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(554, 22)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(101, 53)
        Me.btnLlistar.TabIndex = 22
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'comboPeriode
        '
        Me.comboPeriode.FormattingEnabled = True
        Me.comboPeriode.Location = New System.Drawing.Point(401, 42)
        Me.comboPeriode.Name = "comboPeriode"
        Me.comboPeriode.Size = New System.Drawing.Size(123, 21)
        Me.comboPeriode.TabIndex = 117
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(401, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 13)
        Me.Label3.TabIndex = 116
        Me.Label3.Tag = "36"
        Me.Label3.Text = "Periode"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnIncidència
        '
        Me.btnIncidència.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnIncidència.Location = New System.Drawing.Point(661, 22)
        Me.btnIncidència.Name = "btnIncidència"
        Me.btnIncidència.Size = New System.Drawing.Size(101, 53)
        Me.btnIncidència.TabIndex = 118
        Me.btnIncidència.Tag = "1038.201"
        Me.btnIncidència.Text = "Anàlisi d'assignacions per compte"
        Me.btnIncidència.UseVisualStyleBackColor = False
        '
        'frmComptesAnuals
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.btnIncidència)
        Me.Controls.Add(Me.comboPeriode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.grpModel)
        Me.Controls.Add(Me.lblPlaGeneralComptable)
        Me.Controls.Add(Me.comboPGC)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmComptesAnuals"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1038"
        Me.Text = "Comptes Anuals Oficials"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grpModel.ResumeLayout(False)
        Me.grpModel.PerformLayout()
        Me.grpComptesActual.ResumeLayout(False)
        CType(Me.dgvComptesActual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFòrmula.ResumeLayout(False)
        CType(Me.dgvFòrmula, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpComptesOficials.ResumeLayout(False)
        CType(Me.dgvComptesAssigOfic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuSortir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExecutar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents comboPGC As System.Windows.Forms.ComboBox
    Friend WithEvents lblPlaGeneralComptable As System.Windows.Forms.Label
    Friend WithEvents optNormal As System.Windows.Forms.RadioButton
    Friend WithEvents optAbreujat As System.Windows.Forms.RadioButton
    Friend WithEvents grpModel As System.Windows.Forms.GroupBox
    Friend WithEvents grpComptesActual As System.Windows.Forms.GroupBox
    Friend WithEvents dgvComptesActual As System.Windows.Forms.DataGridView
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents grpComptesOficials As System.Windows.Forms.GroupBox
    Friend WithEvents dgvComptesAssigOfic As System.Windows.Forms.DataGridView
    Friend WithEvents grpFòrmula As System.Windows.Forms.GroupBox
    Friend WithEvents dgvFòrmula As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents comboPeriode As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mnuUtilitats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIncidència As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsborrarAssignacions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsborrarTotA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsborrarTotN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsborrarTotNA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportarModel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportarComptabilitat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPlatillaOficial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnIncidència As System.Windows.Forms.Button
    Friend WithEvents btnTreure As System.Windows.Forms.Button
    Friend WithEvents btnNou As System.Windows.Forms.Button
    Friend WithEvents btnSigne As System.Windows.Forms.Button
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
End Class
