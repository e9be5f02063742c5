Partial Class frmComptes
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComptes))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.dgv1 = New System.Windows.Forms.DataGridView
        Me.rbGrid = New System.Windows.Forms.RadioButton
        Me.rbTree = New System.Windows.Forms.RadioButton
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.grpExpand = New System.Windows.Forms.GroupBox
        Me.opt4 = New System.Windows.Forms.RadioButton
        Me.opt3 = New System.Windows.Forms.RadioButton
        Me.opt2 = New System.Windows.Forms.RadioButton
        Me.opt1 = New System.Windows.Forms.RadioButton
        Me.opt0 = New System.Windows.Forms.RadioButton
        Me.grpBusca = New System.Windows.Forms.GroupBox
        Me.optN = New System.Windows.Forms.RadioButton
        Me.optD = New System.Windows.Forms.RadioButton
        Me.optC = New System.Windows.Forms.RadioButton
        Me.btnRefrescar = New System.Windows.Forms.Button
        Me.txtBusca = New System.Windows.Forms.TextBox
        Me.btnImprimirExtracte = New System.Windows.Forms.Button
        Me.txtSaldo = New System.Windows.Forms.TextBox
        Me.lblSaldo = New System.Windows.Forms.Label
        Me.lblCompte = New System.Windows.Forms.Label
        Me.dgvMoviments = New System.Windows.Forms.DataGridView
        Me.grpDadesFiscals = New System.Windows.Forms.GroupBox
        Me.btnModificarDadesFiscals = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDadFisObservacions = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDadFisPaís = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDadFisCodiPostal = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblNif = New System.Windows.Forms.Label
        Me.txtDadFisPoblació = New System.Windows.Forms.TextBox
        Me.txtDadFisCarrer = New System.Windows.Forms.TextBox
        Me.txtDadFisNif = New System.Windows.Forms.TextBox
        Me.txtDadFisNom = New System.Windows.Forms.TextBox
        Me.grpCompte = New System.Windows.Forms.GroupBox
        Me.btnEliminar = New System.Windows.Forms.Button
        Me.btnNou = New System.Windows.Forms.Button
        Me.btnModificar = New System.Windows.Forms.Button
        Me.chkCostos = New System.Windows.Forms.CheckBox
        Me.lblPGC = New System.Windows.Forms.Label
        Me.lblDescripcióPGC = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtComNif = New System.Windows.Forms.TextBox
        Me.txtComDescripció = New System.Windows.Forms.TextBox
        Me.txtComCodi = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtComObservacions = New System.Windows.Forms.TextBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuEditar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditarNou = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditarModificar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditarEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLlistats = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLlistatDelPlaDeComptes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilitats = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCodificacióEstructuraPlaDeComptes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAfegirComptes2DígitsPGC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCanviarCodi1CompteSubcomptes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportacióMassivaComptes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportarComptesPGC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportarComptesAnexa = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuComprovacióNIF = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRefrescar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpExpand.SuspendLayout()
        Me.grpBusca.SuspendLayout()
        CType(Me.dgvMoviments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDadesFiscals.SuspendLayout()
        Me.grpCompte.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgv1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.rbGrid)
        Me.SplitContainer1.Panel1.Controls.Add(Me.rbTree)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpExpand)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpBusca)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnImprimirExtracte)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtSaldo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblSaldo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblCompte)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvMoviments)
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpDadesFiscals)
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpCompte)
        Me.SplitContainer1.Size = New System.Drawing.Size(923, 535)
        Me.SplitContainer1.SplitterDistance = 335
        Me.SplitContainer1.TabIndex = 114
        '
        'dgv1
        '
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(8, 80)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.Size = New System.Drawing.Size(320, 398)
        Me.dgv1.TabIndex = 116
        '
        'rbGrid
        '
        Me.rbGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbGrid.AutoSize = True
        Me.rbGrid.Location = New System.Drawing.Point(82, 509)
        Me.rbGrid.Name = "rbGrid"
        Me.rbGrid.Size = New System.Drawing.Size(44, 17)
        Me.rbGrid.TabIndex = 109
        Me.rbGrid.TabStop = True
        Me.rbGrid.Text = "Grid"
        Me.rbGrid.UseVisualStyleBackColor = True
        '
        'rbTree
        '
        Me.rbTree.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbTree.AutoSize = True
        Me.rbTree.Checked = True
        Me.rbTree.Location = New System.Drawing.Point(8, 509)
        Me.rbTree.Name = "rbTree"
        Me.rbTree.Size = New System.Drawing.Size(47, 17)
        Me.rbTree.TabIndex = 108
        Me.rbTree.TabStop = True
        Me.rbTree.Text = "Tree"
        Me.rbTree.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.Location = New System.Drawing.Point(8, 85)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.Size = New System.Drawing.Size(320, 411)
        Me.TreeView1.TabIndex = 107
        '
        'grpExpand
        '
        Me.grpExpand.Controls.Add(Me.opt4)
        Me.grpExpand.Controls.Add(Me.opt3)
        Me.grpExpand.Controls.Add(Me.opt2)
        Me.grpExpand.Controls.Add(Me.opt1)
        Me.grpExpand.Controls.Add(Me.opt0)
        Me.grpExpand.Location = New System.Drawing.Point(7, -2)
        Me.grpExpand.Name = "grpExpand"
        Me.grpExpand.Size = New System.Drawing.Size(119, 86)
        Me.grpExpand.TabIndex = 106
        Me.grpExpand.TabStop = False
        '
        'opt4
        '
        Me.opt4.AutoSize = True
        Me.opt4.Location = New System.Drawing.Point(52, 58)
        Me.opt4.Name = "opt4"
        Me.opt4.Size = New System.Drawing.Size(31, 17)
        Me.opt4.TabIndex = 4
        Me.opt4.TabStop = True
        Me.opt4.Text = "0"
        Me.opt4.UseVisualStyleBackColor = True
        '
        'opt3
        '
        Me.opt3.AutoSize = True
        Me.opt3.Location = New System.Drawing.Point(41, 45)
        Me.opt3.Name = "opt3"
        Me.opt3.Size = New System.Drawing.Size(31, 17)
        Me.opt3.TabIndex = 3
        Me.opt3.TabStop = True
        Me.opt3.Text = "0"
        Me.opt3.UseVisualStyleBackColor = True
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.Location = New System.Drawing.Point(30, 32)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(31, 17)
        Me.opt2.TabIndex = 2
        Me.opt2.TabStop = True
        Me.opt2.Text = "0"
        Me.opt2.UseVisualStyleBackColor = True
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.Location = New System.Drawing.Point(19, 19)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(31, 17)
        Me.opt1.TabIndex = 1
        Me.opt1.TabStop = True
        Me.opt1.Text = "0"
        Me.opt1.UseVisualStyleBackColor = True
        '
        'opt0
        '
        Me.opt0.AutoSize = True
        Me.opt0.Location = New System.Drawing.Point(5, 6)
        Me.opt0.Name = "opt0"
        Me.opt0.Size = New System.Drawing.Size(31, 17)
        Me.opt0.TabIndex = 0
        Me.opt0.TabStop = True
        Me.opt0.Text = "0"
        Me.opt0.UseVisualStyleBackColor = True
        '
        'grpBusca
        '
        Me.grpBusca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBusca.Controls.Add(Me.optN)
        Me.grpBusca.Controls.Add(Me.optD)
        Me.grpBusca.Controls.Add(Me.optC)
        Me.grpBusca.Controls.Add(Me.btnRefrescar)
        Me.grpBusca.Controls.Add(Me.txtBusca)
        Me.grpBusca.Location = New System.Drawing.Point(132, -2)
        Me.grpBusca.Name = "grpBusca"
        Me.grpBusca.Size = New System.Drawing.Size(196, 86)
        Me.grpBusca.TabIndex = 105
        Me.grpBusca.TabStop = False
        Me.grpBusca.Tag = "Filtre :{ES}Filtro :"
        Me.grpBusca.Text = "Filtre :"
        '
        'optN
        '
        Me.optN.AutoSize = True
        Me.optN.Location = New System.Drawing.Point(43, 39)
        Me.optN.Name = "optN"
        Me.optN.Size = New System.Drawing.Size(42, 17)
        Me.optN.TabIndex = 9
        Me.optN.TabStop = True
        Me.optN.Tag = ""
        Me.optN.Text = "NIF"
        Me.optN.UseVisualStyleBackColor = True
        '
        'optD
        '
        Me.optD.AutoSize = True
        Me.optD.Location = New System.Drawing.Point(43, 23)
        Me.optD.Name = "optD"
        Me.optD.Size = New System.Drawing.Size(75, 17)
        Me.optD.TabIndex = 8
        Me.optD.TabStop = True
        Me.optD.Tag = "10"
        Me.optD.Text = "Descripció"
        Me.optD.UseVisualStyleBackColor = True
        '
        'optC
        '
        Me.optC.AutoSize = True
        Me.optC.Location = New System.Drawing.Point(43, 7)
        Me.optC.Name = "optC"
        Me.optC.Size = New System.Drawing.Size(46, 17)
        Me.optC.TabIndex = 7
        Me.optC.TabStop = True
        Me.optC.Tag = "22"
        Me.optC.Text = "Codi"
        Me.optC.UseVisualStyleBackColor = True
        '
        'btnRefrescar
        '
        Me.btnRefrescar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefrescar.Location = New System.Drawing.Point(138, 55)
        Me.btnRefrescar.Name = "btnRefrescar"
        Me.btnRefrescar.Size = New System.Drawing.Size(54, 22)
        Me.btnRefrescar.TabIndex = 6
        Me.btnRefrescar.Text = "Filtrar"
        Me.btnRefrescar.UseVisualStyleBackColor = True
        '
        'txtBusca
        '
        Me.txtBusca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBusca.Location = New System.Drawing.Point(6, 56)
        Me.txtBusca.Name = "txtBusca"
        Me.txtBusca.Size = New System.Drawing.Size(128, 20)
        Me.txtBusca.TabIndex = 5
        '
        'btnImprimirExtracte
        '
        Me.btnImprimirExtracte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimirExtracte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnImprimirExtracte.Location = New System.Drawing.Point(466, 268)
        Me.btnImprimirExtracte.Name = "btnImprimirExtracte"
        Me.btnImprimirExtracte.Size = New System.Drawing.Size(108, 36)
        Me.btnImprimirExtracte.TabIndex = 120
        Me.btnImprimirExtracte.Tag = "Fitxa extracte de moviments{ES}Ficha de extracto de movimientos"
        Me.btnImprimirExtracte.Text = "Fitxa extracte de moviments"
        Me.btnImprimirExtracte.UseVisualStyleBackColor = False
        '
        'txtSaldo
        '
        Me.txtSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo.Location = New System.Drawing.Point(376, 283)
        Me.txtSaldo.MaxLength = 10
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.ReadOnly = True
        Me.txtSaldo.Size = New System.Drawing.Size(84, 21)
        Me.txtSaldo.TabIndex = 119
        Me.txtSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSaldo
        '
        Me.lblSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldo.Location = New System.Drawing.Point(398, 268)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Size = New System.Drawing.Size(62, 14)
        Me.lblSaldo.TabIndex = 118
        Me.lblSaldo.Text = "Saldo"
        Me.lblSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCompte
        '
        Me.lblCompte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompte.Location = New System.Drawing.Point(3, 270)
        Me.lblCompte.Name = "lblCompte"
        Me.lblCompte.Size = New System.Drawing.Size(354, 33)
        Me.lblCompte.TabIndex = 117
        Me.lblCompte.Text = "Compte"
        Me.lblCompte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvMoviments
        '
        Me.dgvMoviments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMoviments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMoviments.Location = New System.Drawing.Point(1, 305)
        Me.dgvMoviments.Name = "dgvMoviments"
        Me.dgvMoviments.Size = New System.Drawing.Size(573, 219)
        Me.dgvMoviments.TabIndex = 116
        '
        'grpDadesFiscals
        '
        Me.grpDadesFiscals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDadesFiscals.Controls.Add(Me.btnModificarDadesFiscals)
        Me.grpDadesFiscals.Controls.Add(Me.Label7)
        Me.grpDadesFiscals.Controls.Add(Me.txtDadFisObservacions)
        Me.grpDadesFiscals.Controls.Add(Me.Label6)
        Me.grpDadesFiscals.Controls.Add(Me.txtDadFisPaís)
        Me.grpDadesFiscals.Controls.Add(Me.Label4)
        Me.grpDadesFiscals.Controls.Add(Me.txtDadFisCodiPostal)
        Me.grpDadesFiscals.Controls.Add(Me.Label3)
        Me.grpDadesFiscals.Controls.Add(Me.Label2)
        Me.grpDadesFiscals.Controls.Add(Me.Label1)
        Me.grpDadesFiscals.Controls.Add(Me.lblNif)
        Me.grpDadesFiscals.Controls.Add(Me.txtDadFisPoblació)
        Me.grpDadesFiscals.Controls.Add(Me.txtDadFisCarrer)
        Me.grpDadesFiscals.Controls.Add(Me.txtDadFisNif)
        Me.grpDadesFiscals.Controls.Add(Me.txtDadFisNom)
        Me.grpDadesFiscals.Location = New System.Drawing.Point(1, 139)
        Me.grpDadesFiscals.Name = "grpDadesFiscals"
        Me.grpDadesFiscals.Size = New System.Drawing.Size(573, 126)
        Me.grpDadesFiscals.TabIndex = 115
        Me.grpDadesFiscals.TabStop = False
        Me.grpDadesFiscals.Tag = "5600.011"
        Me.grpDadesFiscals.Text = "DadesFiscals"
        '
        'btnModificarDadesFiscals
        '
        Me.btnModificarDadesFiscals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnModificarDadesFiscals.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnModificarDadesFiscals.Location = New System.Drawing.Point(461, 17)
        Me.btnModificarDadesFiscals.Name = "btnModificarDadesFiscals"
        Me.btnModificarDadesFiscals.Size = New System.Drawing.Size(104, 36)
        Me.btnModificarDadesFiscals.TabIndex = 119
        Me.btnModificarDadesFiscals.Tag = "Modificar dades fiscals{ES}Modificar dotos fiscales"
        Me.btnModificarDadesFiscals.Text = "Modificar dades fiscals"
        Me.btnModificarDadesFiscals.UseVisualStyleBackColor = False
        Me.btnModificarDadesFiscals.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(337, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 14)
        Me.Label7.TabIndex = 31
        Me.Label7.Tag = "82"
        Me.Label7.Text = "Observacions"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDadFisObservacions
        '
        Me.txtDadFisObservacions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDadFisObservacions.Location = New System.Drawing.Point(337, 65)
        Me.txtDadFisObservacions.MaxLength = 200
        Me.txtDadFisObservacions.Multiline = True
        Me.txtDadFisObservacions.Name = "txtDadFisObservacions"
        Me.txtDadFisObservacions.ReadOnly = True
        Me.txtDadFisObservacions.Size = New System.Drawing.Size(230, 57)
        Me.txtDadFisObservacions.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(236, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 14)
        Me.Label6.TabIndex = 29
        Me.Label6.Tag = "9505"
        Me.Label6.Text = "País"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDadFisPaís
        '
        Me.txtDadFisPaís.Location = New System.Drawing.Point(294, 96)
        Me.txtDadFisPaís.MaxLength = 3
        Me.txtDadFisPaís.Name = "txtDadFisPaís"
        Me.txtDadFisPaís.ReadOnly = True
        Me.txtDadFisPaís.Size = New System.Drawing.Size(36, 20)
        Me.txtDadFisPaís.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 14)
        Me.Label4.TabIndex = 25
        Me.Label4.Tag = "3020.115"
        Me.Label4.Text = "Codi Postal"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDadFisCodiPostal
        '
        Me.txtDadFisCodiPostal.Location = New System.Drawing.Point(72, 96)
        Me.txtDadFisCodiPostal.MaxLength = 10
        Me.txtDadFisCodiPostal.Name = "txtDadFisCodiPostal"
        Me.txtDadFisCodiPostal.ReadOnly = True
        Me.txtDadFisCodiPostal.Size = New System.Drawing.Size(67, 20)
        Me.txtDadFisCodiPostal.TabIndex = 24
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 14)
        Me.Label3.TabIndex = 23
        Me.Label3.Tag = "3020.114"
        Me.Label3.Text = "Població"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 14)
        Me.Label2.TabIndex = 22
        Me.Label2.Tag = "3020.113"
        Me.Label2.Text = "Carrer"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 14)
        Me.Label1.TabIndex = 21
        Me.Label1.Tag = "29"
        Me.Label1.Text = "Nom"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNif
        '
        Me.lblNif.Location = New System.Drawing.Point(3, 17)
        Me.lblNif.Name = "lblNif"
        Me.lblNif.Size = New System.Drawing.Size(67, 14)
        Me.lblNif.TabIndex = 20
        Me.lblNif.Text = "NIF"
        Me.lblNif.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDadFisPoblació
        '
        Me.txtDadFisPoblació.Location = New System.Drawing.Point(72, 76)
        Me.txtDadFisPoblació.MaxLength = 50
        Me.txtDadFisPoblació.Name = "txtDadFisPoblació"
        Me.txtDadFisPoblació.ReadOnly = True
        Me.txtDadFisPoblació.Size = New System.Drawing.Size(259, 20)
        Me.txtDadFisPoblació.TabIndex = 19
        '
        'txtDadFisCarrer
        '
        Me.txtDadFisCarrer.Location = New System.Drawing.Point(72, 56)
        Me.txtDadFisCarrer.MaxLength = 50
        Me.txtDadFisCarrer.Name = "txtDadFisCarrer"
        Me.txtDadFisCarrer.ReadOnly = True
        Me.txtDadFisCarrer.Size = New System.Drawing.Size(259, 20)
        Me.txtDadFisCarrer.TabIndex = 18
        '
        'txtDadFisNif
        '
        Me.txtDadFisNif.Location = New System.Drawing.Point(72, 14)
        Me.txtDadFisNif.MaxLength = 15
        Me.txtDadFisNif.Name = "txtDadFisNif"
        Me.txtDadFisNif.ReadOnly = True
        Me.txtDadFisNif.Size = New System.Drawing.Size(99, 20)
        Me.txtDadFisNif.TabIndex = 17
        '
        'txtDadFisNom
        '
        Me.txtDadFisNom.Location = New System.Drawing.Point(72, 35)
        Me.txtDadFisNom.MaxLength = 40
        Me.txtDadFisNom.Name = "txtDadFisNom"
        Me.txtDadFisNom.ReadOnly = True
        Me.txtDadFisNom.Size = New System.Drawing.Size(225, 20)
        Me.txtDadFisNom.TabIndex = 16
        '
        'grpCompte
        '
        Me.grpCompte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCompte.Controls.Add(Me.btnEliminar)
        Me.grpCompte.Controls.Add(Me.btnNou)
        Me.grpCompte.Controls.Add(Me.btnModificar)
        Me.grpCompte.Controls.Add(Me.chkCostos)
        Me.grpCompte.Controls.Add(Me.lblPGC)
        Me.grpCompte.Controls.Add(Me.lblDescripcióPGC)
        Me.grpCompte.Controls.Add(Me.Label10)
        Me.grpCompte.Controls.Add(Me.txtComNif)
        Me.grpCompte.Controls.Add(Me.txtComDescripció)
        Me.grpCompte.Controls.Add(Me.txtComCodi)
        Me.grpCompte.Controls.Add(Me.Label9)
        Me.grpCompte.Controls.Add(Me.Label8)
        Me.grpCompte.Controls.Add(Me.Label5)
        Me.grpCompte.Controls.Add(Me.txtComObservacions)
        Me.grpCompte.Location = New System.Drawing.Point(1, 3)
        Me.grpCompte.Name = "grpCompte"
        Me.grpCompte.Size = New System.Drawing.Size(576, 130)
        Me.grpCompte.TabIndex = 114
        Me.grpCompte.TabStop = False
        Me.grpCompte.Tag = "3020"
        Me.grpCompte.Text = "Fitxa de Compte"
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.Location = New System.Drawing.Point(538, 62)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(29, 29)
        Me.btnEliminar.TabIndex = 154
        Me.btnEliminar.Tag = ""
        Me.btnEliminar.UseVisualStyleBackColor = False
        '
        'btnNou
        '
        Me.btnNou.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNou.BackColor = System.Drawing.Color.White
        Me.btnNou.Image = CType(resources.GetObject("btnNou.Image"), System.Drawing.Image)
        Me.btnNou.Location = New System.Drawing.Point(538, 34)
        Me.btnNou.Name = "btnNou"
        Me.btnNou.Size = New System.Drawing.Size(29, 29)
        Me.btnNou.TabIndex = 153
        Me.btnNou.Tag = ""
        Me.btnNou.UseVisualStyleBackColor = False
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificar.Location = New System.Drawing.Point(538, 7)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(29, 29)
        Me.btnModificar.TabIndex = 152
        Me.btnModificar.Tag = ""
        Me.ToolTip1.SetToolTip(Me.btnModificar, "Modificar")
        Me.btnModificar.UseVisualStyleBackColor = False
        '
        'chkCostos
        '
        Me.chkCostos.AutoSize = True
        Me.chkCostos.Enabled = False
        Me.chkCostos.Location = New System.Drawing.Point(351, 16)
        Me.chkCostos.Name = "chkCostos"
        Me.chkCostos.Size = New System.Drawing.Size(109, 17)
        Me.chkCostos.TabIndex = 31
        Me.chkCostos.Tag = "3020.001"
        Me.chkCostos.Text = "Control de Costos"
        Me.chkCostos.UseVisualStyleBackColor = True
        '
        'lblPGC
        '
        Me.lblPGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGC.ForeColor = System.Drawing.Color.Gray
        Me.lblPGC.Location = New System.Drawing.Point(3, 61)
        Me.lblPGC.Name = "lblPGC"
        Me.lblPGC.Size = New System.Drawing.Size(87, 14)
        Me.lblPGC.TabIndex = 30
        Me.lblPGC.Tag = ""
        Me.lblPGC.Text = "PGC"
        Me.lblPGC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDescripcióPGC
        '
        Me.lblDescripcióPGC.AutoSize = True
        Me.lblDescripcióPGC.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcióPGC.ForeColor = System.Drawing.Color.Gray
        Me.lblDescripcióPGC.Location = New System.Drawing.Point(91, 61)
        Me.lblDescripcióPGC.Name = "lblDescripcióPGC"
        Me.lblDescripcióPGC.Size = New System.Drawing.Size(98, 14)
        Me.lblDescripcióPGC.TabIndex = 29
        Me.lblDescripcióPGC.Tag = "10.001"
        Me.lblDescripcióPGC.Text = "DescripcióPGC"
        Me.lblDescripcióPGC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(171, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 14)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "NIF"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtComNif
        '
        Me.txtComNif.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComNif.Location = New System.Drawing.Point(229, 14)
        Me.txtComNif.MaxLength = 15
        Me.txtComNif.Name = "txtComNif"
        Me.txtComNif.ReadOnly = True
        Me.txtComNif.Size = New System.Drawing.Size(115, 20)
        Me.txtComNif.TabIndex = 27
        Me.txtComNif.Text = "123456789012345"
        '
        'txtComDescripció
        '
        Me.txtComDescripció.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComDescripció.Location = New System.Drawing.Point(92, 40)
        Me.txtComDescripció.MaxLength = 40
        Me.txtComDescripció.Name = "txtComDescripció"
        Me.txtComDescripció.ReadOnly = True
        Me.txtComDescripció.Size = New System.Drawing.Size(289, 20)
        Me.txtComDescripció.TabIndex = 26
        Me.txtComDescripció.Tag = ""
        Me.txtComDescripció.Text = "1234567890123456789012345678901234567890"
        '
        'txtComCodi
        '
        Me.txtComCodi.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComCodi.Location = New System.Drawing.Point(92, 14)
        Me.txtComCodi.MaxLength = 9
        Me.txtComCodi.Name = "txtComCodi"
        Me.txtComCodi.ReadOnly = True
        Me.txtComCodi.Size = New System.Drawing.Size(73, 20)
        Me.txtComCodi.TabIndex = 25
        Me.txtComCodi.Text = "123456789"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(15, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Tag = "22"
        Me.Label9.Text = "Codi"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Tag = "82"
        Me.Label8.Text = "Observacions"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Tag = "10"
        Me.Label5.Text = "Descripció"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComObservacions
        '
        Me.txtComObservacions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComObservacions.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComObservacions.Location = New System.Drawing.Point(2, 92)
        Me.txtComObservacions.MaxLength = 200
        Me.txtComObservacions.Multiline = True
        Me.txtComObservacions.Name = "txtComObservacions"
        Me.txtComObservacions.ReadOnly = True
        Me.txtComObservacions.Size = New System.Drawing.Size(563, 32)
        Me.txtComObservacions.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditar, Me.mnuLlistats, Me.mnuUtilitats, Me.mnuRefrescar})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(934, 24)
        Me.MenuStrip1.TabIndex = 115
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuEditar
        '
        Me.mnuEditar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditarNou, Me.mnuEditarModificar, Me.mnuEditarEliminar, Me.mnuSortir})
        Me.mnuEditar.Name = "mnuEditar"
        Me.mnuEditar.Size = New System.Drawing.Size(49, 20)
        Me.mnuEditar.Text = "Editar"
        '
        'mnuEditarNou
        '
        Me.mnuEditarNou.Image = CType(resources.GetObject("mnuEditarNou.Image"), System.Drawing.Image)
        Me.mnuEditarNou.Name = "mnuEditarNou"
        Me.mnuEditarNou.Size = New System.Drawing.Size(141, 22)
        Me.mnuEditarNou.Tag = "Nou compte{ES}Nueva cuenta"
        Me.mnuEditarNou.Text = "Nou compte"
        '
        'mnuEditarModificar
        '
        Me.mnuEditarModificar.Image = CType(resources.GetObject("mnuEditarModificar.Image"), System.Drawing.Image)
        Me.mnuEditarModificar.Name = "mnuEditarModificar"
        Me.mnuEditarModificar.Size = New System.Drawing.Size(141, 22)
        Me.mnuEditarModificar.Text = "Modificar"
        '
        'mnuEditarEliminar
        '
        Me.mnuEditarEliminar.Image = CType(resources.GetObject("mnuEditarEliminar.Image"), System.Drawing.Image)
        Me.mnuEditarEliminar.Name = "mnuEditarEliminar"
        Me.mnuEditarEliminar.Size = New System.Drawing.Size(141, 22)
        Me.mnuEditarEliminar.Text = "Eliminar"
        '
        'mnuSortir
        '
        Me.mnuSortir.Image = CType(resources.GetObject("mnuSortir.Image"), System.Drawing.Image)
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(141, 22)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "&Sortir"
        '
        'mnuLlistats
        '
        Me.mnuLlistats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatDelPlaDeComptes})
        Me.mnuLlistats.Name = "mnuLlistats"
        Me.mnuLlistats.Size = New System.Drawing.Size(55, 20)
        Me.mnuLlistats.Tag = "Llistats{ES}Listados"
        Me.mnuLlistats.Text = "Llistats"
        '
        'mnuLlistatDelPlaDeComptes
        '
        Me.mnuLlistatDelPlaDeComptes.Name = "mnuLlistatDelPlaDeComptes"
        Me.mnuLlistatDelPlaDeComptes.Size = New System.Drawing.Size(210, 22)
        Me.mnuLlistatDelPlaDeComptes.Tag = "Llistat del Pla de Comptes{ES}Listado del Plan de Cuentas"
        Me.mnuLlistatDelPlaDeComptes.Text = "Llistat del Pla de Comptes"
        '
        'mnuUtilitats
        '
        Me.mnuUtilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCodificacióEstructuraPlaDeComptes, Me.mnuImportacióMassivaComptes, Me.mnuComprovacióNIF})
        Me.mnuUtilitats.Name = "mnuUtilitats"
        Me.mnuUtilitats.Size = New System.Drawing.Size(59, 20)
        Me.mnuUtilitats.Tag = "Utilitats{ES}Utilidades"
        Me.mnuUtilitats.Text = "Utilitats"
        '
        'mnuCodificacióEstructuraPlaDeComptes
        '
        Me.mnuCodificacióEstructuraPlaDeComptes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAfegirComptes2DígitsPGC, Me.mnuCanviarCodi1CompteSubcomptes})
        Me.mnuCodificacióEstructuraPlaDeComptes.Name = "mnuCodificacióEstructuraPlaDeComptes"
        Me.mnuCodificacióEstructuraPlaDeComptes.Size = New System.Drawing.Size(299, 22)
        Me.mnuCodificacióEstructuraPlaDeComptes.Tag = "3050.105"
        Me.mnuCodificacióEstructuraPlaDeComptes.Text = "Codificació i estructura del pla de comptes"
        '
        'mnuAfegirComptes2DígitsPGC
        '
        Me.mnuAfegirComptes2DígitsPGC.Name = "mnuAfegirComptes2DígitsPGC"
        Me.mnuAfegirComptes2DígitsPGC.Size = New System.Drawing.Size(402, 22)
        Me.mnuAfegirComptes2DígitsPGC.Tag = "3050.101"
        Me.mnuAfegirComptes2DígitsPGC.Text = "Afegir els comptes de 2 dígits del Pla General de Comptabilitat"
        '
        'mnuCanviarCodi1CompteSubcomptes
        '
        Me.mnuCanviarCodi1CompteSubcomptes.Name = "mnuCanviarCodi1CompteSubcomptes"
        Me.mnuCanviarCodi1CompteSubcomptes.Size = New System.Drawing.Size(402, 22)
        Me.mnuCanviarCodi1CompteSubcomptes.Tag = "3050.301"
        Me.mnuCanviarCodi1CompteSubcomptes.Text = "Canviar el codi d'un compte (i dels seus subcomptes)"
        '
        'mnuImportacióMassivaComptes
        '
        Me.mnuImportacióMassivaComptes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImportarComptesPGC, Me.mnuImportarComptesAnexa})
        Me.mnuImportacióMassivaComptes.Name = "mnuImportacióMassivaComptes"
        Me.mnuImportacióMassivaComptes.Size = New System.Drawing.Size(299, 22)
        Me.mnuImportacióMassivaComptes.Tag = "3050.4"
        Me.mnuImportacióMassivaComptes.Text = "Importació massiva de comptes"
        '
        'mnuImportarComptesPGC
        '
        Me.mnuImportarComptesPGC.Name = "mnuImportarComptesPGC"
        Me.mnuImportarComptesPGC.Size = New System.Drawing.Size(250, 22)
        Me.mnuImportarComptesPGC.Tag = "3050.401"
        Me.mnuImportarComptesPGC.Text = "Del Pla General Comptable oficial"
        '
        'mnuImportarComptesAnexa
        '
        Me.mnuImportarComptesAnexa.Name = "mnuImportarComptesAnexa"
        Me.mnuImportarComptesAnexa.Size = New System.Drawing.Size(250, 22)
        Me.mnuImportarComptesAnexa.Tag = "3050.451"
        Me.mnuImportarComptesAnexa.Text = "D'una altra comptabilitat existent"
        '
        'mnuComprovacióNIF
        '
        Me.mnuComprovacióNIF.Name = "mnuComprovacióNIF"
        Me.mnuComprovacióNIF.Size = New System.Drawing.Size(299, 22)
        Me.mnuComprovacióNIF.Tag = "3050.201"
        Me.mnuComprovacióNIF.Text = "Comprovació i depuració dels camps NIF"
        '
        'mnuRefrescar
        '
        Me.mnuRefrescar.Image = My.Resources.Resources.Refrescar
        Me.mnuRefrescar.Name = "mnuRefrescar"
        Me.mnuRefrescar.Size = New System.Drawing.Size(83, 20)
        Me.mnuRefrescar.Text = "Refrescar"
        '
        'timer1
        '
        Me.timer1.Interval = 400
        '
        'frmComptes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 567)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(950, 600)
        Me.Name = "frmComptes"
        Me.Tag = "Comptes i Moviments{ES}Cuentas y Movimientos"
        Me.Text = "Comptes i Moviments"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpExpand.ResumeLayout(False)
        Me.grpExpand.PerformLayout()
        Me.grpBusca.ResumeLayout(False)
        Me.grpBusca.PerformLayout()
        CType(Me.dgvMoviments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDadesFiscals.ResumeLayout(False)
        Me.grpDadesFiscals.PerformLayout()
        Me.grpCompte.ResumeLayout(False)
        Me.grpCompte.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
