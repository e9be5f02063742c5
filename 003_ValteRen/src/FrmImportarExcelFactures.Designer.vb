Partial Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarExcelFactures))
        Me.grpFiles = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkTots = New System.Windows.Forms.CheckBox()
        Me.txtFilaÚltim = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFilaPrimer = New System.Windows.Forms.TextBox()
        Me.txtColNúmFra = New System.Windows.Forms.TextBox()
        Me.btnLlegir = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtColCCost0 = New System.Windows.Forms.TextBox()
        Me.lblCCost = New System.Windows.Forms.Label()
        Me.btnGenerarAssentaments = New System.Windows.Forms.Button()
        Me.txtColVenComCompte0 = New System.Windows.Forms.TextBox()
        Me.lblCompte = New System.Windows.Forms.Label()
        Me.txtColVenComImport0 = New System.Windows.Forms.TextBox()
        Me.txtColDescripció = New System.Windows.Forms.TextBox()
        Me.txtColDataFra = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.txtColDataVencim = New System.Windows.Forms.TextBox()
        Me.lblDataVencim = New System.Windows.Forms.Label()
        Me.txtColIvaQuota1 = New System.Windows.Forms.TextBox()
        Me.txtColIvaQuota0 = New System.Windows.Forms.TextBox()
        Me.lblIvaQuota = New System.Windows.Forms.Label()
        Me.txtColIvaPerc1 = New System.Windows.Forms.TextBox()
        Me.txtColIvaBase1 = New System.Windows.Forms.TextBox()
        Me.txtColIvaCompte1 = New System.Windows.Forms.TextBox()
        Me.txtColIvaBase0 = New System.Windows.Forms.TextBox()
        Me.lblIvaBase = New System.Windows.Forms.Label()
        Me.txtColIvaCompte0 = New System.Windows.Forms.TextBox()
        Me.txtColIvaPerc0 = New System.Windows.Forms.TextBox()
        Me.lblIvaPerc = New System.Windows.Forms.Label()
        Me.txtColVenComImport1 = New System.Windows.Forms.TextBox()
        Me.txtColCCost1 = New System.Windows.Forms.TextBox()
        Me.txtColVenComCompte1 = New System.Windows.Forms.TextBox()
        Me.txtColTotalFra = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtColCliProNif = New System.Windows.Forms.TextBox()
        Me.lblCliProNif = New System.Windows.Forms.Label()
        Me.txtColCliProNom = New System.Windows.Forms.TextBox()
        Me.lblCliProNom = New System.Windows.Forms.Label()
        Me.txtColCliProCompte = New System.Windows.Forms.TextBox()
        Me.lblCliProCompte = New System.Windows.Forms.Label()
        Me.lblVenComImport = New System.Windows.Forms.Label()
        Me.grpDadesFull = New System.Windows.Forms.GroupBox()
        Me.chkCompletar = New System.Windows.Forms.CheckBox()
        Me.grpDivisa = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtColDivisaCanvi = New System.Windows.Forms.TextBox()
        Me.txtColDivisaMoneda = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkDivisa = New System.Windows.Forms.CheckBox()
        Me.chkRectificatives = New System.Windows.Forms.CheckBox()
        Me.grpRectificatives = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtColRecImpRecEq = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtColRecImportIVA = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtColRecBase = New System.Windows.Forms.TextBox()
        Me.txtColRecData = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtColRecTipus = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtColRecNumFac = New System.Windows.Forms.TextBox()
        Me.txtColRecSerie = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chkSuplerts = New System.Windows.Forms.CheckBox()
        Me.grpSuplerts = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnTriaSuplertsCCost0 = New System.Windows.Forms.Button()
        Me.txtDefSuplertsCCost0 = New System.Windows.Forms.TextBox()
        Me.btnTriaSuplertsCompte0 = New System.Windows.Forms.Button()
        Me.txtDefSuplertsCompte0 = New System.Windows.Forms.TextBox()
        Me.txtColSuplertsCompte0 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtColSuplertsCCost0 = New System.Windows.Forms.TextBox()
        Me.txtColSuplertsImport0 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.grpDadesFiscals = New System.Windows.Forms.GroupBox()
        Me.txtColCarrer = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtColPaís = New System.Windows.Forms.TextBox()
        Me.txtColCodiPostal = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtColPoblació = New System.Windows.Forms.TextBox()
        Me.grpBasic2 = New System.Windows.Forms.GroupBox()
        Me.txtColIBAN = New System.Windows.Forms.TextBox()
        Me.lblIBAN = New System.Windows.Forms.Label()
        Me.grpBàsic = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtColComentari = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtColPartida = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtColPressupost = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtColRefDocument = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtColDataAss = New System.Windows.Forms.TextBox()
        Me.txtColSèrie = New System.Windows.Forms.TextBox()
        Me.lblSèrie = New System.Windows.Forms.Label()
        Me.grpIva = New System.Windows.Forms.GroupBox()
        Me.lblRecEq = New System.Windows.Forms.Label()
        Me.chkRecEq = New System.Windows.Forms.CheckBox()
        Me.txtColIvaClave = New System.Windows.Forms.TextBox()
        Me.lblClave = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnTriaIvaCompte2 = New System.Windows.Forms.Button()
        Me.txtDefIvaCompte2 = New System.Windows.Forms.TextBox()
        Me.txtColIvaCompte2 = New System.Windows.Forms.TextBox()
        Me.txtColIvaQuota2 = New System.Windows.Forms.TextBox()
        Me.txtColIvaBase2 = New System.Windows.Forms.TextBox()
        Me.txtColIvaPerc2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnTriaIvaCompte1 = New System.Windows.Forms.Button()
        Me.txtDefIvaCompte1 = New System.Windows.Forms.TextBox()
        Me.btnTriaIvaCompte0 = New System.Windows.Forms.Button()
        Me.txtDefIvaCompte0 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpVenCom = New System.Windows.Forms.GroupBox()
        Me.btnTriaCCost2 = New System.Windows.Forms.Button()
        Me.txtDefCCost2 = New System.Windows.Forms.TextBox()
        Me.btnTriaVenComCompte2 = New System.Windows.Forms.Button()
        Me.txtDefVenComCompte2 = New System.Windows.Forms.TextBox()
        Me.txtColVenComCompte2 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtColCCost2 = New System.Windows.Forms.TextBox()
        Me.txtColVenComImport2 = New System.Windows.Forms.TextBox()
        Me.lblCCostPerDefecte = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnTriaCCost1 = New System.Windows.Forms.Button()
        Me.txtDefCCost1 = New System.Windows.Forms.TextBox()
        Me.btnTriaCCost0 = New System.Windows.Forms.Button()
        Me.txtDefCCost0 = New System.Windows.Forms.TextBox()
        Me.btnTriaVenComCompte1 = New System.Windows.Forms.Button()
        Me.txtDefVenComCompte1 = New System.Windows.Forms.TextBox()
        Me.btnTriaVenComCompte0 = New System.Windows.Forms.Button()
        Me.txtDefVenComCompte0 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnGuardarPlantilla = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pictVeureDocument = New System.Windows.Forms.PictureBox()
        Me.btnTriaArxiu = New System.Windows.Forms.Button()
        Me.txtArxiuExcelCamí = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboDiaris = New System.Windows.Forms.ComboBox()
        Me.grpTipusFactura = New System.Windows.Forms.GroupBox()
        Me.optEmeses = New System.Windows.Forms.RadioButton()
        Me.optRebudes = New System.Windows.Forms.RadioButton()
        Me.comboFulls = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblP4 = New System.Windows.Forms.Label()
        Me.lblP2 = New System.Windows.Forms.Label()
        Me.lblP3 = New System.Windows.Forms.Label()
        Me.lblP1 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtNomPlantilla = New System.Windows.Forms.TextBox()
        Me.optP4 = New System.Windows.Forms.RadioButton()
        Me.optP3 = New System.Windows.Forms.RadioButton()
        Me.optP2 = New System.Windows.Forms.RadioButton()
        Me.optP1 = New System.Windows.Forms.RadioButton()
        Me.grpFiles.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDadesFull.SuspendLayout()
        Me.grpDivisa.SuspendLayout()
        Me.grpRectificatives.SuspendLayout()
        Me.grpSuplerts.SuspendLayout()
        Me.grpDadesFiscals.SuspendLayout()
        Me.grpBasic2.SuspendLayout()
        Me.grpBàsic.SuspendLayout()
        Me.grpIva.SuspendLayout()
        Me.grpVenCom.SuspendLayout()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTipusFactura.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpFiles
        '
        Me.grpFiles.Controls.Add(Me.Label27)
        Me.grpFiles.Controls.Add(Me.chkTots)
        Me.grpFiles.Controls.Add(Me.txtFilaÚltim)
        Me.grpFiles.Controls.Add(Me.Label4)
        Me.grpFiles.Controls.Add(Me.Label5)
        Me.grpFiles.Controls.Add(Me.txtFilaPrimer)
        Me.grpFiles.ForeColor = System.Drawing.Color.SaddleBrown
        Me.grpFiles.Location = New System.Drawing.Point(5, 15)
        Me.grpFiles.Name = "grpFiles"
        Me.grpFiles.Size = New System.Drawing.Size(234, 37)
        Me.grpFiles.TabIndex = 0
        Me.grpFiles.TabStop = False
        Me.grpFiles.Tag = "Files  (1 ... n){ES}Filas  (1 ... n)"
        Me.grpFiles.Text = "Files  (1 ... n)"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(163, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 20)
        Me.Label27.TabIndex = 31
        Me.Label27.Tag = "Tots{ES}Todos"
        Me.Label27.Text = "Tots"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkTots
        '
        Me.chkTots.AutoSize = True
        Me.chkTots.Location = New System.Drawing.Point(202, 13)
        Me.chkTots.Name = "chkTots"
        Me.chkTots.Size = New System.Drawing.Size(15, 14)
        Me.chkTots.TabIndex = 30
        Me.chkTots.UseVisualStyleBackColor = True
        '
        'txtFilaÚltim
        '
        Me.txtFilaÚltim.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtFilaÚltim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilaÚltim.Location = New System.Drawing.Point(125, 13)
        Me.txtFilaÚltim.Name = "txtFilaÚltim"
        Me.txtFilaÚltim.Size = New System.Drawing.Size(32, 20)
        Me.txtFilaÚltim.TabIndex = 3
        Me.txtFilaÚltim.Text = "1"
        Me.txtFilaÚltim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label4.Location = New System.Drawing.Point(6, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Tag = "1r moviment{ES}1r movimento"
        Me.Label4.Text = "1r moviment"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label5.Location = New System.Drawing.Point(82, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Tag = "Últim moviment{ES}Último movimento"
        Me.Label5.Text = "Últim moviment"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFilaPrimer
        '
        Me.txtFilaPrimer.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtFilaPrimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilaPrimer.Location = New System.Drawing.Point(44, 13)
        Me.txtFilaPrimer.Name = "txtFilaPrimer"
        Me.txtFilaPrimer.Size = New System.Drawing.Size(32, 20)
        Me.txtFilaPrimer.TabIndex = 1
        Me.txtFilaPrimer.Text = "1"
        Me.txtFilaPrimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColNúmFra
        '
        Me.txtColNúmFra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColNúmFra.BackColor = System.Drawing.Color.LightCyan
        Me.txtColNúmFra.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColNúmFra.Location = New System.Drawing.Point(84, 9)
        Me.txtColNúmFra.MaxLength = 2
        Me.txtColNúmFra.Name = "txtColNúmFra"
        Me.txtColNúmFra.Size = New System.Drawing.Size(22, 20)
        Me.txtColNúmFra.TabIndex = 1
        Me.txtColNúmFra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnLlegir
        '
        Me.btnLlegir.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnLlegir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLlegir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLlegir.Location = New System.Drawing.Point(348, 45)
        Me.btnLlegir.Name = "btnLlegir"
        Me.btnLlegir.Size = New System.Drawing.Size(101, 40)
        Me.btnLlegir.TabIndex = 6
        Me.btnLlegir.Tag = "Llegir moviments Excel{ES}Leer movimentos Excel"
        Me.btnLlegir.Text = "Llegir moviments Excel"
        Me.btnLlegir.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 663)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1174, 22)
        Me.StatusStrip1.TabIndex = 12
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
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(2, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = ""
        Me.Label7.Text = "Núm.de factura"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColCCost0
        '
        Me.txtColCCost0.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCCost0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCCost0.Location = New System.Drawing.Point(226, 28)
        Me.txtColCCost0.MaxLength = 2
        Me.txtColCCost0.Name = "txtColCCost0"
        Me.txtColCCost0.Size = New System.Drawing.Size(22, 20)
        Me.txtColCCost0.TabIndex = 10
        Me.txtColCCost0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCCost
        '
        Me.lblCCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCost.ForeColor = System.Drawing.Color.Navy
        Me.lblCCost.Location = New System.Drawing.Point(210, 13)
        Me.lblCCost.Name = "lblCCost"
        Me.lblCCost.Size = New System.Drawing.Size(54, 13)
        Me.lblCCost.TabIndex = 3
        Me.lblCCost.Tag = "C. Cost{ES}C. Coste"
        Me.lblCCost.Text = "C. Cost"
        Me.lblCCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnGenerarAssentaments
        '
        Me.btnGenerarAssentaments.BackColor = System.Drawing.Color.GreenYellow
        Me.btnGenerarAssentaments.Location = New System.Drawing.Point(562, 45)
        Me.btnGenerarAssentaments.Name = "btnGenerarAssentaments"
        Me.btnGenerarAssentaments.Size = New System.Drawing.Size(101, 40)
        Me.btnGenerarAssentaments.TabIndex = 9
        Me.btnGenerarAssentaments.Tag = "Generar assentaments {ES}Generar asientos "
        Me.btnGenerarAssentaments.Text = "Generar assentaments "
        Me.btnGenerarAssentaments.UseVisualStyleBackColor = False
        '
        'txtColVenComCompte0
        '
        Me.txtColVenComCompte0.BackColor = System.Drawing.Color.LightCyan
        Me.txtColVenComCompte0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColVenComCompte0.Location = New System.Drawing.Point(18, 28)
        Me.txtColVenComCompte0.MaxLength = 2
        Me.txtColVenComCompte0.Name = "txtColVenComCompte0"
        Me.txtColVenComCompte0.Size = New System.Drawing.Size(22, 20)
        Me.txtColVenComCompte0.TabIndex = 6
        Me.txtColVenComCompte0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCompte
        '
        Me.lblCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompte.ForeColor = System.Drawing.Color.Navy
        Me.lblCompte.Location = New System.Drawing.Point(3, 13)
        Me.lblCompte.Name = "lblCompte"
        Me.lblCompte.Size = New System.Drawing.Size(46, 13)
        Me.lblCompte.TabIndex = 0
        Me.lblCompte.Tag = "Compte{ES}Cuenta"
        Me.lblCompte.Text = "Compte"
        Me.lblCompte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColVenComImport0
        '
        Me.txtColVenComImport0.BackColor = System.Drawing.Color.LightCyan
        Me.txtColVenComImport0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColVenComImport0.Location = New System.Drawing.Point(159, 28)
        Me.txtColVenComImport0.MaxLength = 2
        Me.txtColVenComImport0.Name = "txtColVenComImport0"
        Me.txtColVenComImport0.Size = New System.Drawing.Size(22, 20)
        Me.txtColVenComImport0.TabIndex = 9
        Me.txtColVenComImport0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColDescripció
        '
        Me.txtColDescripció.BackColor = System.Drawing.Color.LightCyan
        Me.txtColDescripció.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColDescripció.Location = New System.Drawing.Point(116, 12)
        Me.txtColDescripció.MaxLength = 2
        Me.txtColDescripció.Name = "txtColDescripció"
        Me.txtColDescripció.Size = New System.Drawing.Size(22, 20)
        Me.txtColDescripció.TabIndex = 1
        Me.txtColDescripció.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColDataFra
        '
        Me.txtColDataFra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColDataFra.BackColor = System.Drawing.Color.LightCyan
        Me.txtColDataFra.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColDataFra.Location = New System.Drawing.Point(161, 35)
        Me.txtColDataFra.MaxLength = 2
        Me.txtColDataFra.Name = "txtColDataFra"
        Me.txtColDataFra.Size = New System.Drawing.Size(22, 20)
        Me.txtColDataFra.TabIndex = 5
        Me.txtColDataFra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(21, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Tag = "Concepte{ES}Concepto"
        Me.Label8.Text = "Concepte"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(6, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(155, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Tag = "Data d'expedició factura{ES}Fecha de expedición factura"
        Me.Label9.Text = "Data d'expedició factura"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(4, 391)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowHeadersWidth = 22
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.Size = New System.Drawing.Size(1170, 268)
        Me.DGV1.TabIndex = 11
        '
        'txtColDataVencim
        '
        Me.txtColDataVencim.BackColor = System.Drawing.Color.LightCyan
        Me.txtColDataVencim.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColDataVencim.Location = New System.Drawing.Point(116, 54)
        Me.txtColDataVencim.MaxLength = 2
        Me.txtColDataVencim.Name = "txtColDataVencim"
        Me.txtColDataVencim.Size = New System.Drawing.Size(22, 20)
        Me.txtColDataVencim.TabIndex = 5
        Me.txtColDataVencim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDataVencim
        '
        Me.lblDataVencim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataVencim.ForeColor = System.Drawing.Color.Navy
        Me.lblDataVencim.Location = New System.Drawing.Point(11, 57)
        Me.lblDataVencim.Name = "lblDataVencim"
        Me.lblDataVencim.Size = New System.Drawing.Size(105, 13)
        Me.lblDataVencim.TabIndex = 4
        Me.lblDataVencim.Tag = "Venciment{ES}Vencimiento"
        Me.lblDataVencim.Text = "Venciment"
        Me.lblDataVencim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColIvaQuota1
        '
        Me.txtColIvaQuota1.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaQuota1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaQuota1.Location = New System.Drawing.Point(276, 55)
        Me.txtColIvaQuota1.MaxLength = 2
        Me.txtColIvaQuota1.Name = "txtColIvaQuota1"
        Me.txtColIvaQuota1.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaQuota1.TabIndex = 18
        Me.txtColIvaQuota1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColIvaQuota0
        '
        Me.txtColIvaQuota0.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaQuota0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaQuota0.Location = New System.Drawing.Point(276, 34)
        Me.txtColIvaQuota0.MaxLength = 2
        Me.txtColIvaQuota0.Name = "txtColIvaQuota0"
        Me.txtColIvaQuota0.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaQuota0.TabIndex = 11
        Me.txtColIvaQuota0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIvaQuota
        '
        Me.lblIvaQuota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIvaQuota.ForeColor = System.Drawing.Color.Navy
        Me.lblIvaQuota.Location = New System.Drawing.Point(261, 8)
        Me.lblIvaQuota.Name = "lblIvaQuota"
        Me.lblIvaQuota.Size = New System.Drawing.Size(52, 26)
        Me.lblIvaQuota.TabIndex = 4
        Me.lblIvaQuota.Tag = "Quota Iva{ES}Cuota Iva"
        Me.lblIvaQuota.Text = "Quota Iva"
        Me.lblIvaQuota.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColIvaPerc1
        '
        Me.txtColIvaPerc1.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaPerc1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaPerc1.Location = New System.Drawing.Point(216, 55)
        Me.txtColIvaPerc1.MaxLength = 2
        Me.txtColIvaPerc1.Name = "txtColIvaPerc1"
        Me.txtColIvaPerc1.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaPerc1.TabIndex = 17
        Me.txtColIvaPerc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColIvaBase1
        '
        Me.txtColIvaBase1.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaBase1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaBase1.Location = New System.Drawing.Point(151, 55)
        Me.txtColIvaBase1.MaxLength = 2
        Me.txtColIvaBase1.Name = "txtColIvaBase1"
        Me.txtColIvaBase1.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaBase1.TabIndex = 16
        Me.txtColIvaBase1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColIvaCompte1
        '
        Me.txtColIvaCompte1.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaCompte1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaCompte1.Location = New System.Drawing.Point(18, 55)
        Me.txtColIvaCompte1.MaxLength = 2
        Me.txtColIvaCompte1.Name = "txtColIvaCompte1"
        Me.txtColIvaCompte1.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaCompte1.TabIndex = 13
        Me.txtColIvaCompte1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColIvaBase0
        '
        Me.txtColIvaBase0.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaBase0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaBase0.Location = New System.Drawing.Point(151, 34)
        Me.txtColIvaBase0.MaxLength = 2
        Me.txtColIvaBase0.Name = "txtColIvaBase0"
        Me.txtColIvaBase0.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaBase0.TabIndex = 9
        Me.txtColIvaBase0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIvaBase
        '
        Me.lblIvaBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIvaBase.ForeColor = System.Drawing.Color.Navy
        Me.lblIvaBase.Location = New System.Drawing.Point(129, 8)
        Me.lblIvaBase.Name = "lblIvaBase"
        Me.lblIvaBase.Size = New System.Drawing.Size(64, 26)
        Me.lblIvaBase.TabIndex = 2
        Me.lblIvaBase.Tag = "Base imposable{ES}Base imponible"
        Me.lblIvaBase.Text = "Base imposable"
        Me.lblIvaBase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColIvaCompte0
        '
        Me.txtColIvaCompte0.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaCompte0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaCompte0.Location = New System.Drawing.Point(18, 34)
        Me.txtColIvaCompte0.MaxLength = 2
        Me.txtColIvaCompte0.Name = "txtColIvaCompte0"
        Me.txtColIvaCompte0.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaCompte0.TabIndex = 6
        Me.txtColIvaCompte0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColIvaPerc0
        '
        Me.txtColIvaPerc0.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaPerc0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaPerc0.Location = New System.Drawing.Point(216, 34)
        Me.txtColIvaPerc0.MaxLength = 2
        Me.txtColIvaPerc0.Name = "txtColIvaPerc0"
        Me.txtColIvaPerc0.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaPerc0.TabIndex = 10
        Me.txtColIvaPerc0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIvaPerc
        '
        Me.lblIvaPerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIvaPerc.ForeColor = System.Drawing.Color.Navy
        Me.lblIvaPerc.Location = New System.Drawing.Point(201, 8)
        Me.lblIvaPerc.Name = "lblIvaPerc"
        Me.lblIvaPerc.Size = New System.Drawing.Size(52, 26)
        Me.lblIvaPerc.TabIndex = 3
        Me.lblIvaPerc.Tag = "Tipus %Iva{ES}Tipo %Iva"
        Me.lblIvaPerc.Text = "Tipus %Iva"
        Me.lblIvaPerc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColVenComImport1
        '
        Me.txtColVenComImport1.BackColor = System.Drawing.Color.LightCyan
        Me.txtColVenComImport1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColVenComImport1.Location = New System.Drawing.Point(159, 48)
        Me.txtColVenComImport1.MaxLength = 2
        Me.txtColVenComImport1.Name = "txtColVenComImport1"
        Me.txtColVenComImport1.Size = New System.Drawing.Size(22, 20)
        Me.txtColVenComImport1.TabIndex = 17
        Me.txtColVenComImport1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColCCost1
        '
        Me.txtColCCost1.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCCost1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCCost1.Location = New System.Drawing.Point(226, 48)
        Me.txtColCCost1.MaxLength = 2
        Me.txtColCCost1.Name = "txtColCCost1"
        Me.txtColCCost1.Size = New System.Drawing.Size(22, 20)
        Me.txtColCCost1.TabIndex = 18
        Me.txtColCCost1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColVenComCompte1
        '
        Me.txtColVenComCompte1.BackColor = System.Drawing.Color.LightCyan
        Me.txtColVenComCompte1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColVenComCompte1.Location = New System.Drawing.Point(18, 48)
        Me.txtColVenComCompte1.MaxLength = 2
        Me.txtColVenComCompte1.Name = "txtColVenComCompte1"
        Me.txtColVenComCompte1.Size = New System.Drawing.Size(22, 20)
        Me.txtColVenComCompte1.TabIndex = 14
        Me.txtColVenComCompte1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColTotalFra
        '
        Me.txtColTotalFra.BackColor = System.Drawing.Color.LightCyan
        Me.txtColTotalFra.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColTotalFra.Location = New System.Drawing.Point(116, 33)
        Me.txtColTotalFra.MaxLength = 2
        Me.txtColTotalFra.Name = "txtColTotalFra"
        Me.txtColTotalFra.Size = New System.Drawing.Size(22, 20)
        Me.txtColTotalFra.TabIndex = 3
        Me.txtColTotalFra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(18, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(98, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Tag = "Import total factura{ES}Importe total factura"
        Me.Label12.Text = "Import total factura"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColCliProNif
        '
        Me.txtColCliProNif.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColCliProNif.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCliProNif.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCliProNif.Location = New System.Drawing.Point(161, 119)
        Me.txtColCliProNif.MaxLength = 2
        Me.txtColCliProNif.Name = "txtColCliProNif"
        Me.txtColCliProNif.Size = New System.Drawing.Size(22, 20)
        Me.txtColCliProNif.TabIndex = 13
        Me.txtColCliProNif.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCliProNif
        '
        Me.lblCliProNif.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCliProNif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliProNif.ForeColor = System.Drawing.Color.Navy
        Me.lblCliProNif.Location = New System.Drawing.Point(9, 122)
        Me.lblCliProNif.Name = "lblCliProNif"
        Me.lblCliProNif.Size = New System.Drawing.Size(152, 13)
        Me.lblCliProNif.TabIndex = 12
        Me.lblCliProNif.Tag = ""
        Me.lblCliProNif.Text = "NIF"
        Me.lblCliProNif.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColCliProNom
        '
        Me.txtColCliProNom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColCliProNom.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCliProNom.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCliProNom.Location = New System.Drawing.Point(161, 98)
        Me.txtColCliProNom.MaxLength = 2
        Me.txtColCliProNom.Name = "txtColCliProNom"
        Me.txtColCliProNom.Size = New System.Drawing.Size(22, 20)
        Me.txtColCliProNom.TabIndex = 11
        Me.txtColCliProNom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCliProNom
        '
        Me.lblCliProNom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCliProNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliProNom.ForeColor = System.Drawing.Color.Navy
        Me.lblCliProNom.Location = New System.Drawing.Point(9, 101)
        Me.lblCliProNom.Name = "lblCliProNom"
        Me.lblCliProNom.Size = New System.Drawing.Size(152, 13)
        Me.lblCliProNom.TabIndex = 10
        Me.lblCliProNom.Tag = ""
        Me.lblCliProNom.Text = "Nom CliPro"
        Me.lblCliProNom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColCliProCompte
        '
        Me.txtColCliProCompte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColCliProCompte.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCliProCompte.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCliProCompte.Location = New System.Drawing.Point(161, 77)
        Me.txtColCliProCompte.MaxLength = 2
        Me.txtColCliProCompte.Name = "txtColCliProCompte"
        Me.txtColCliProCompte.Size = New System.Drawing.Size(22, 20)
        Me.txtColCliProCompte.TabIndex = 9
        Me.txtColCliProCompte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCliProCompte
        '
        Me.lblCliProCompte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCliProCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliProCompte.ForeColor = System.Drawing.Color.Navy
        Me.lblCliProCompte.Location = New System.Drawing.Point(9, 80)
        Me.lblCliProCompte.Name = "lblCliProCompte"
        Me.lblCliProCompte.Size = New System.Drawing.Size(152, 13)
        Me.lblCliProCompte.TabIndex = 8
        Me.lblCliProCompte.Tag = ""
        Me.lblCliProCompte.Text = "Compte CliPro"
        Me.lblCliProCompte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVenComImport
        '
        Me.lblVenComImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVenComImport.ForeColor = System.Drawing.Color.Navy
        Me.lblVenComImport.Location = New System.Drawing.Point(137, 13)
        Me.lblVenComImport.Name = "lblVenComImport"
        Me.lblVenComImport.Size = New System.Drawing.Size(67, 13)
        Me.lblVenComImport.TabIndex = 2
        Me.lblVenComImport.Tag = "Import{ES}Importe"
        Me.lblVenComImport.Text = "Import"
        Me.lblVenComImport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpDadesFull
        '
        Me.grpDadesFull.Controls.Add(Me.chkCompletar)
        Me.grpDadesFull.Controls.Add(Me.grpDivisa)
        Me.grpDadesFull.Controls.Add(Me.chkDivisa)
        Me.grpDadesFull.Controls.Add(Me.chkRectificatives)
        Me.grpDadesFull.Controls.Add(Me.grpRectificatives)
        Me.grpDadesFull.Controls.Add(Me.chkSuplerts)
        Me.grpDadesFull.Controls.Add(Me.grpSuplerts)
        Me.grpDadesFull.Controls.Add(Me.grpDadesFiscals)
        Me.grpDadesFull.Controls.Add(Me.grpBasic2)
        Me.grpDadesFull.Controls.Add(Me.grpBàsic)
        Me.grpDadesFull.Controls.Add(Me.grpFiles)
        Me.grpDadesFull.Controls.Add(Me.grpIva)
        Me.grpDadesFull.Controls.Add(Me.grpVenCom)
        Me.grpDadesFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDadesFull.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.grpDadesFull.Location = New System.Drawing.Point(5, 96)
        Me.grpDadesFull.Name = "grpDadesFull"
        Me.grpDadesFull.Size = New System.Drawing.Size(1146, 289)
        Me.grpDadesFull.TabIndex = 10
        Me.grpDadesFull.TabStop = False
        Me.grpDadesFull.Tag = "Ubicació de dades al full Excel.  Columnes   ( A - ZZ ){ES}Ubicación de datos en " &
    "la hoja Excel.   Columnas   ( A - ZZ )"
        Me.grpDadesFull.Text = "Ubicació de dades al full Excel.  Columnes   ( A - ZZ )"
        '
        'chkCompletar
        '
        Me.chkCompletar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCompletar.Location = New System.Drawing.Point(207, 232)
        Me.chkCompletar.Name = "chkCompletar"
        Me.chkCompletar.Size = New System.Drawing.Size(425, 20)
        Me.chkCompletar.TabIndex = 34
        Me.chkCompletar.Tag = "Completar compte fins als dígits màxims de de comptabilitat?  (410 / 430){ES}¿Com" &
    "pletar cuenta hasta los dígitos máximos de la Contabilidad?  (410 / 430)"
        Me.chkCompletar.Text = "Completar compte fins als dígits màxims de de comptabilitat? (410 / 430)"
        Me.chkCompletar.UseVisualStyleBackColor = True
        '
        'grpDivisa
        '
        Me.grpDivisa.Controls.Add(Me.Label44)
        Me.grpDivisa.Controls.Add(Me.txtColDivisaCanvi)
        Me.grpDivisa.Controls.Add(Me.txtColDivisaMoneda)
        Me.grpDivisa.Controls.Add(Me.Label45)
        Me.grpDivisa.ForeColor = System.Drawing.Color.Navy
        Me.grpDivisa.Location = New System.Drawing.Point(964, 15)
        Me.grpDivisa.Name = "grpDivisa"
        Me.grpDivisa.Size = New System.Drawing.Size(175, 47)
        Me.grpDivisa.TabIndex = 30
        Me.grpDivisa.TabStop = False
        Me.grpDivisa.Tag = ""
        Me.grpDivisa.Text = "Divisa"
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Navy
        Me.Label44.Location = New System.Drawing.Point(109, 8)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(54, 13)
        Me.Label44.TabIndex = 3
        Me.Label44.Tag = "Canvi{ES}Cambio"
        Me.Label44.Text = "Canvi"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColDivisaCanvi
        '
        Me.txtColDivisaCanvi.BackColor = System.Drawing.Color.LightCyan
        Me.txtColDivisaCanvi.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColDivisaCanvi.Location = New System.Drawing.Point(125, 23)
        Me.txtColDivisaCanvi.MaxLength = 2
        Me.txtColDivisaCanvi.Name = "txtColDivisaCanvi"
        Me.txtColDivisaCanvi.Size = New System.Drawing.Size(22, 20)
        Me.txtColDivisaCanvi.TabIndex = 10
        Me.txtColDivisaCanvi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColDivisaMoneda
        '
        Me.txtColDivisaMoneda.BackColor = System.Drawing.Color.LightCyan
        Me.txtColDivisaMoneda.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColDivisaMoneda.Location = New System.Drawing.Point(58, 23)
        Me.txtColDivisaMoneda.MaxLength = 2
        Me.txtColDivisaMoneda.Name = "txtColDivisaMoneda"
        Me.txtColDivisaMoneda.Size = New System.Drawing.Size(22, 20)
        Me.txtColDivisaMoneda.TabIndex = 9
        Me.txtColDivisaMoneda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Navy
        Me.Label45.Location = New System.Drawing.Point(47, 8)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(51, 13)
        Me.Label45.TabIndex = 2
        Me.Label45.Tag = ""
        Me.Label45.Text = "Moneda"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDivisa
        '
        Me.chkDivisa.AutoSize = True
        Me.chkDivisa.Location = New System.Drawing.Point(905, 34)
        Me.chkDivisa.Name = "chkDivisa"
        Me.chkDivisa.Size = New System.Drawing.Size(55, 17)
        Me.chkDivisa.TabIndex = 33
        Me.chkDivisa.Tag = ""
        Me.chkDivisa.Text = "Divisa"
        Me.chkDivisa.UseVisualStyleBackColor = True
        '
        'chkRectificatives
        '
        Me.chkRectificatives.AutoSize = True
        Me.chkRectificatives.Location = New System.Drawing.Point(775, 135)
        Me.chkRectificatives.Name = "chkRectificatives"
        Me.chkRectificatives.Size = New System.Drawing.Size(90, 17)
        Me.chkRectificatives.TabIndex = 32
        Me.chkRectificatives.Tag = "Rectificatives{ES}Rectificativas"
        Me.chkRectificatives.Text = "Rectificatives"
        Me.chkRectificatives.UseVisualStyleBackColor = True
        '
        'grpRectificatives
        '
        Me.grpRectificatives.Controls.Add(Me.Label39)
        Me.grpRectificatives.Controls.Add(Me.txtColRecImpRecEq)
        Me.grpRectificatives.Controls.Add(Me.Label38)
        Me.grpRectificatives.Controls.Add(Me.txtColRecImportIVA)
        Me.grpRectificatives.Controls.Add(Me.Label32)
        Me.grpRectificatives.Controls.Add(Me.txtColRecBase)
        Me.grpRectificatives.Controls.Add(Me.txtColRecData)
        Me.grpRectificatives.Controls.Add(Me.Label33)
        Me.grpRectificatives.Controls.Add(Me.txtColRecTipus)
        Me.grpRectificatives.Controls.Add(Me.Label34)
        Me.grpRectificatives.Controls.Add(Me.Label35)
        Me.grpRectificatives.Controls.Add(Me.Label36)
        Me.grpRectificatives.Controls.Add(Me.txtColRecNumFac)
        Me.grpRectificatives.Controls.Add(Me.txtColRecSerie)
        Me.grpRectificatives.Controls.Add(Me.Label37)
        Me.grpRectificatives.ForeColor = System.Drawing.Color.Navy
        Me.grpRectificatives.Location = New System.Drawing.Point(775, 161)
        Me.grpRectificatives.Name = "grpRectificatives"
        Me.grpRectificatives.Size = New System.Drawing.Size(364, 54)
        Me.grpRectificatives.TabIndex = 31
        Me.grpRectificatives.TabStop = False
        Me.grpRectificatives.Tag = "Rectificatives{ES}Rectificativas"
        Me.grpRectificatives.Text = "Rectificatives"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Navy
        Me.Label39.Location = New System.Drawing.Point(286, 13)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(75, 13)
        Me.Label39.TabIndex = 19
        Me.Label39.Tag = ""
        Me.Label39.Text = "Imp. Rec. Eq."
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColRecImpRecEq
        '
        Me.txtColRecImpRecEq.BackColor = System.Drawing.Color.LightCyan
        Me.txtColRecImpRecEq.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColRecImpRecEq.Location = New System.Drawing.Point(311, 28)
        Me.txtColRecImpRecEq.MaxLength = 2
        Me.txtColRecImpRecEq.Name = "txtColRecImpRecEq"
        Me.txtColRecImpRecEq.Size = New System.Drawing.Size(22, 20)
        Me.txtColRecImpRecEq.TabIndex = 12
        Me.txtColRecImpRecEq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(235, 13)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(54, 13)
        Me.Label38.TabIndex = 17
        Me.Label38.Tag = ""
        Me.Label38.Text = "Imp. IVA"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColRecImportIVA
        '
        Me.txtColRecImportIVA.BackColor = System.Drawing.Color.LightCyan
        Me.txtColRecImportIVA.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColRecImportIVA.Location = New System.Drawing.Point(251, 28)
        Me.txtColRecImportIVA.MaxLength = 2
        Me.txtColRecImportIVA.Name = "txtColRecImportIVA"
        Me.txtColRecImportIVA.Size = New System.Drawing.Size(22, 20)
        Me.txtColRecImportIVA.TabIndex = 11
        Me.txtColRecImportIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Navy
        Me.Label32.Location = New System.Drawing.Point(193, 13)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(54, 13)
        Me.Label32.TabIndex = 15
        Me.Label32.Tag = ""
        Me.Label32.Text = "Base"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColRecBase
        '
        Me.txtColRecBase.BackColor = System.Drawing.Color.LightCyan
        Me.txtColRecBase.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColRecBase.Location = New System.Drawing.Point(207, 28)
        Me.txtColRecBase.MaxLength = 2
        Me.txtColRecBase.Name = "txtColRecBase"
        Me.txtColRecBase.Size = New System.Drawing.Size(22, 20)
        Me.txtColRecBase.TabIndex = 10
        Me.txtColRecBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColRecData
        '
        Me.txtColRecData.BackColor = System.Drawing.Color.LightCyan
        Me.txtColRecData.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColRecData.Location = New System.Drawing.Point(68, 28)
        Me.txtColRecData.MaxLength = 2
        Me.txtColRecData.Name = "txtColRecData"
        Me.txtColRecData.Size = New System.Drawing.Size(22, 20)
        Me.txtColRecData.TabIndex = 7
        Me.txtColRecData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Navy
        Me.Label33.Location = New System.Drawing.Point(43, 13)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(76, 13)
        Me.Label33.TabIndex = 13
        Me.Label33.Tag = ""
        Me.Label33.Text = "DataExpFact."
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColRecTipus
        '
        Me.txtColRecTipus.BackColor = System.Drawing.Color.LightCyan
        Me.txtColRecTipus.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColRecTipus.Location = New System.Drawing.Point(18, 28)
        Me.txtColRecTipus.MaxLength = 2
        Me.txtColRecTipus.Name = "txtColRecTipus"
        Me.txtColRecTipus.Size = New System.Drawing.Size(22, 20)
        Me.txtColRecTipus.TabIndex = 6
        Me.txtColRecTipus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Navy
        Me.Label34.Location = New System.Drawing.Point(3, 31)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(13, 13)
        Me.Label34.TabIndex = 5
        Me.Label34.Tag = ""
        Me.Label34.Text = "1"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Navy
        Me.Label35.Location = New System.Drawing.Point(3, 13)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(46, 13)
        Me.Label35.TabIndex = 0
        Me.Label35.Tag = "Tipus{ES}Tipo"
        Me.Label35.Text = "Tipus"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Navy
        Me.Label36.Location = New System.Drawing.Point(144, 13)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(54, 13)
        Me.Label36.TabIndex = 3
        Me.Label36.Tag = ""
        Me.Label36.Text = "Num.Fact."
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColRecNumFac
        '
        Me.txtColRecNumFac.BackColor = System.Drawing.Color.LightCyan
        Me.txtColRecNumFac.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColRecNumFac.Location = New System.Drawing.Point(159, 28)
        Me.txtColRecNumFac.MaxLength = 2
        Me.txtColRecNumFac.Name = "txtColRecNumFac"
        Me.txtColRecNumFac.Size = New System.Drawing.Size(22, 20)
        Me.txtColRecNumFac.TabIndex = 9
        Me.txtColRecNumFac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColRecSerie
        '
        Me.txtColRecSerie.BackColor = System.Drawing.Color.LightCyan
        Me.txtColRecSerie.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColRecSerie.Location = New System.Drawing.Point(119, 28)
        Me.txtColRecSerie.MaxLength = 2
        Me.txtColRecSerie.Name = "txtColRecSerie"
        Me.txtColRecSerie.Size = New System.Drawing.Size(22, 20)
        Me.txtColRecSerie.TabIndex = 8
        Me.txtColRecSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Navy
        Me.Label37.Location = New System.Drawing.Point(112, 13)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(38, 13)
        Me.Label37.TabIndex = 2
        Me.Label37.Tag = ""
        Me.Label37.Text = "Serie"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSuplerts
        '
        Me.chkSuplerts.AutoSize = True
        Me.chkSuplerts.Location = New System.Drawing.Point(775, 34)
        Me.chkSuplerts.Name = "chkSuplerts"
        Me.chkSuplerts.Size = New System.Drawing.Size(64, 17)
        Me.chkSuplerts.TabIndex = 30
        Me.chkSuplerts.Tag = "Suplerts{ES}Suplidos"
        Me.chkSuplerts.Text = "Suplerts"
        Me.chkSuplerts.UseVisualStyleBackColor = True
        '
        'grpSuplerts
        '
        Me.grpSuplerts.Controls.Add(Me.Label25)
        Me.grpSuplerts.Controls.Add(Me.Label26)
        Me.grpSuplerts.Controls.Add(Me.btnTriaSuplertsCCost0)
        Me.grpSuplerts.Controls.Add(Me.txtDefSuplertsCCost0)
        Me.grpSuplerts.Controls.Add(Me.btnTriaSuplertsCompte0)
        Me.grpSuplerts.Controls.Add(Me.txtDefSuplertsCompte0)
        Me.grpSuplerts.Controls.Add(Me.txtColSuplertsCompte0)
        Me.grpSuplerts.Controls.Add(Me.Label28)
        Me.grpSuplerts.Controls.Add(Me.Label29)
        Me.grpSuplerts.Controls.Add(Me.Label30)
        Me.grpSuplerts.Controls.Add(Me.txtColSuplertsCCost0)
        Me.grpSuplerts.Controls.Add(Me.txtColSuplertsImport0)
        Me.grpSuplerts.Controls.Add(Me.Label31)
        Me.grpSuplerts.ForeColor = System.Drawing.Color.Navy
        Me.grpSuplerts.Location = New System.Drawing.Point(775, 60)
        Me.grpSuplerts.Name = "grpSuplerts"
        Me.grpSuplerts.Size = New System.Drawing.Size(364, 54)
        Me.grpSuplerts.TabIndex = 29
        Me.grpSuplerts.TabStop = False
        Me.grpSuplerts.Tag = "Suplerts{ES}Suplidos"
        Me.grpSuplerts.Text = "Suplerts"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(258, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(85, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Tag = "( per defecte...){ES}( por defecto...)"
        Me.Label25.Text = "( per defecte...)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(46, 13)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(85, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Tag = "( per defecte...){ES}( por defecto...)"
        Me.Label26.Text = "( per defecte...)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTriaSuplertsCCost0
        '
        Me.btnTriaSuplertsCCost0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaSuplertsCCost0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaSuplertsCCost0.Image = CType(resources.GetObject("btnTriaSuplertsCCost0.Image"), System.Drawing.Image)
        Me.btnTriaSuplertsCCost0.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaSuplertsCCost0.Location = New System.Drawing.Point(324, 27)
        Me.btnTriaSuplertsCCost0.Name = "btnTriaSuplertsCCost0"
        Me.btnTriaSuplertsCCost0.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaSuplertsCCost0.TabIndex = 12
        Me.btnTriaSuplertsCCost0.UseVisualStyleBackColor = True
        '
        'txtDefSuplertsCCost0
        '
        Me.txtDefSuplertsCCost0.Location = New System.Drawing.Point(261, 28)
        Me.txtDefSuplertsCCost0.Name = "txtDefSuplertsCCost0"
        Me.txtDefSuplertsCCost0.Size = New System.Drawing.Size(63, 20)
        Me.txtDefSuplertsCCost0.TabIndex = 11
        '
        'btnTriaSuplertsCompte0
        '
        Me.btnTriaSuplertsCompte0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaSuplertsCompte0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaSuplertsCompte0.Image = CType(resources.GetObject("btnTriaSuplertsCompte0.Image"), System.Drawing.Image)
        Me.btnTriaSuplertsCompte0.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaSuplertsCompte0.Location = New System.Drawing.Point(109, 27)
        Me.btnTriaSuplertsCompte0.Name = "btnTriaSuplertsCompte0"
        Me.btnTriaSuplertsCompte0.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaSuplertsCompte0.TabIndex = 8
        Me.btnTriaSuplertsCompte0.UseVisualStyleBackColor = True
        '
        'txtDefSuplertsCompte0
        '
        Me.txtDefSuplertsCompte0.Location = New System.Drawing.Point(46, 28)
        Me.txtDefSuplertsCompte0.Name = "txtDefSuplertsCompte0"
        Me.txtDefSuplertsCompte0.Size = New System.Drawing.Size(63, 20)
        Me.txtDefSuplertsCompte0.TabIndex = 7
        '
        'txtColSuplertsCompte0
        '
        Me.txtColSuplertsCompte0.BackColor = System.Drawing.Color.LightCyan
        Me.txtColSuplertsCompte0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColSuplertsCompte0.Location = New System.Drawing.Point(18, 28)
        Me.txtColSuplertsCompte0.MaxLength = 2
        Me.txtColSuplertsCompte0.Name = "txtColSuplertsCompte0"
        Me.txtColSuplertsCompte0.Size = New System.Drawing.Size(22, 20)
        Me.txtColSuplertsCompte0.TabIndex = 6
        Me.txtColSuplertsCompte0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(3, 31)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(13, 13)
        Me.Label28.TabIndex = 5
        Me.Label28.Tag = ""
        Me.Label28.Text = "1"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(3, 13)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 13)
        Me.Label29.TabIndex = 0
        Me.Label29.Tag = "Compte{ES}Cuenta"
        Me.Label29.Text = "Compte"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(210, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(54, 13)
        Me.Label30.TabIndex = 3
        Me.Label30.Tag = "C. Cost{ES}C. Coste"
        Me.Label30.Text = "C. Cost"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtColSuplertsCCost0
        '
        Me.txtColSuplertsCCost0.BackColor = System.Drawing.Color.LightCyan
        Me.txtColSuplertsCCost0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColSuplertsCCost0.Location = New System.Drawing.Point(226, 28)
        Me.txtColSuplertsCCost0.MaxLength = 2
        Me.txtColSuplertsCCost0.Name = "txtColSuplertsCCost0"
        Me.txtColSuplertsCCost0.Size = New System.Drawing.Size(22, 20)
        Me.txtColSuplertsCCost0.TabIndex = 10
        Me.txtColSuplertsCCost0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColSuplertsImport0
        '
        Me.txtColSuplertsImport0.BackColor = System.Drawing.Color.LightCyan
        Me.txtColSuplertsImport0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColSuplertsImport0.Location = New System.Drawing.Point(159, 28)
        Me.txtColSuplertsImport0.MaxLength = 2
        Me.txtColSuplertsImport0.Name = "txtColSuplertsImport0"
        Me.txtColSuplertsImport0.Size = New System.Drawing.Size(22, 20)
        Me.txtColSuplertsImport0.TabIndex = 9
        Me.txtColSuplertsImport0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Navy
        Me.Label31.Location = New System.Drawing.Point(137, 13)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(67, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Tag = "Import{ES}Importe"
        Me.Label31.Text = "Import"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpDadesFiscals
        '
        Me.grpDadesFiscals.Controls.Add(Me.txtColCarrer)
        Me.grpDadesFiscals.Controls.Add(Me.Label19)
        Me.grpDadesFiscals.Controls.Add(Me.txtColPaís)
        Me.grpDadesFiscals.Controls.Add(Me.txtColCodiPostal)
        Me.grpDadesFiscals.Controls.Add(Me.Label20)
        Me.grpDadesFiscals.Controls.Add(Me.Label21)
        Me.grpDadesFiscals.Controls.Add(Me.Label22)
        Me.grpDadesFiscals.Controls.Add(Me.txtColPoblació)
        Me.grpDadesFiscals.ForeColor = System.Drawing.Color.Navy
        Me.grpDadesFiscals.Location = New System.Drawing.Point(198, 121)
        Me.grpDadesFiscals.Name = "grpDadesFiscals"
        Me.grpDadesFiscals.Size = New System.Drawing.Size(190, 95)
        Me.grpDadesFiscals.TabIndex = 3
        Me.grpDadesFiscals.TabStop = False
        Me.grpDadesFiscals.Tag = "Altres dades fiscals{ES}Otros datos fiscales"
        Me.grpDadesFiscals.Text = "Altres dades fiscals"
        '
        'txtColCarrer
        '
        Me.txtColCarrer.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCarrer.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCarrer.Location = New System.Drawing.Point(162, 9)
        Me.txtColCarrer.MaxLength = 2
        Me.txtColCarrer.Name = "txtColCarrer"
        Me.txtColCarrer.Size = New System.Drawing.Size(22, 20)
        Me.txtColCarrer.TabIndex = 1
        Me.txtColCarrer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(6, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(156, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Tag = "3020.115"
        Me.Label19.Text = "Codi postal"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColPaís
        '
        Me.txtColPaís.BackColor = System.Drawing.Color.LightCyan
        Me.txtColPaís.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColPaís.Location = New System.Drawing.Point(162, 72)
        Me.txtColPaís.MaxLength = 2
        Me.txtColPaís.Name = "txtColPaís"
        Me.txtColPaís.Size = New System.Drawing.Size(22, 20)
        Me.txtColPaís.TabIndex = 7
        Me.txtColPaís.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColCodiPostal
        '
        Me.txtColCodiPostal.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCodiPostal.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCodiPostal.Location = New System.Drawing.Point(162, 51)
        Me.txtColCodiPostal.MaxLength = 2
        Me.txtColCodiPostal.Name = "txtColCodiPostal"
        Me.txtColCodiPostal.Size = New System.Drawing.Size(22, 20)
        Me.txtColCodiPostal.TabIndex = 5
        Me.txtColCodiPostal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(6, 75)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(156, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Tag = ""
        Me.Label20.Text = "Cod.País ISO (ES, FR, DE, ...)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(6, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(156, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Tag = "3020.113"
        Me.Label21.Text = "Carrer"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(6, 33)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(156, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Tag = "3020.114"
        Me.Label22.Text = "Població"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColPoblació
        '
        Me.txtColPoblació.BackColor = System.Drawing.Color.LightCyan
        Me.txtColPoblació.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColPoblació.Location = New System.Drawing.Point(162, 30)
        Me.txtColPoblació.MaxLength = 2
        Me.txtColPoblació.Name = "txtColPoblació"
        Me.txtColPoblació.Size = New System.Drawing.Size(22, 20)
        Me.txtColPoblació.TabIndex = 3
        Me.txtColPoblació.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpBasic2
        '
        Me.grpBasic2.Controls.Add(Me.txtColDescripció)
        Me.grpBasic2.Controls.Add(Me.lblDataVencim)
        Me.grpBasic2.Controls.Add(Me.txtColIBAN)
        Me.grpBasic2.Controls.Add(Me.txtColDataVencim)
        Me.grpBasic2.Controls.Add(Me.lblIBAN)
        Me.grpBasic2.Controls.Add(Me.Label8)
        Me.grpBasic2.Controls.Add(Me.Label12)
        Me.grpBasic2.Controls.Add(Me.txtColTotalFra)
        Me.grpBasic2.Location = New System.Drawing.Point(245, 26)
        Me.grpBasic2.Name = "grpBasic2"
        Me.grpBasic2.Size = New System.Drawing.Size(143, 95)
        Me.grpBasic2.TabIndex = 2
        Me.grpBasic2.TabStop = False
        '
        'txtColIBAN
        '
        Me.txtColIBAN.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIBAN.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIBAN.Location = New System.Drawing.Point(116, 75)
        Me.txtColIBAN.MaxLength = 2
        Me.txtColIBAN.Name = "txtColIBAN"
        Me.txtColIBAN.Size = New System.Drawing.Size(22, 20)
        Me.txtColIBAN.TabIndex = 7
        Me.txtColIBAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIBAN
        '
        Me.lblIBAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIBAN.ForeColor = System.Drawing.Color.Navy
        Me.lblIBAN.Location = New System.Drawing.Point(21, 78)
        Me.lblIBAN.Name = "lblIBAN"
        Me.lblIBAN.Size = New System.Drawing.Size(95, 13)
        Me.lblIBAN.TabIndex = 6
        Me.lblIBAN.Tag = "IBAN{ES}IBAN"
        Me.lblIBAN.Text = "IBAN"
        Me.lblIBAN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBàsic
        '
        Me.grpBàsic.Controls.Add(Me.Label43)
        Me.grpBàsic.Controls.Add(Me.txtColComentari)
        Me.grpBàsic.Controls.Add(Me.Label42)
        Me.grpBàsic.Controls.Add(Me.txtColPartida)
        Me.grpBàsic.Controls.Add(Me.Label41)
        Me.grpBàsic.Controls.Add(Me.txtColPressupost)
        Me.grpBàsic.Controls.Add(Me.Label40)
        Me.grpBàsic.Controls.Add(Me.txtColRefDocument)
        Me.grpBàsic.Controls.Add(Me.Label23)
        Me.grpBàsic.Controls.Add(Me.txtColDataAss)
        Me.grpBàsic.Controls.Add(Me.txtColSèrie)
        Me.grpBàsic.Controls.Add(Me.lblSèrie)
        Me.grpBàsic.Controls.Add(Me.Label7)
        Me.grpBàsic.Controls.Add(Me.txtColCliProNif)
        Me.grpBàsic.Controls.Add(Me.Label9)
        Me.grpBàsic.Controls.Add(Me.lblCliProNif)
        Me.grpBàsic.Controls.Add(Me.txtColCliProNom)
        Me.grpBàsic.Controls.Add(Me.txtColDataFra)
        Me.grpBàsic.Controls.Add(Me.lblCliProNom)
        Me.grpBàsic.Controls.Add(Me.txtColCliProCompte)
        Me.grpBàsic.Controls.Add(Me.lblCliProCompte)
        Me.grpBàsic.Controls.Add(Me.txtColNúmFra)
        Me.grpBàsic.Location = New System.Drawing.Point(3, 50)
        Me.grpBàsic.Name = "grpBàsic"
        Me.grpBàsic.Size = New System.Drawing.Size(190, 233)
        Me.grpBàsic.TabIndex = 1
        Me.grpBàsic.TabStop = False
        '
        'Label43
        '
        Me.Label43.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Navy
        Me.Label43.Location = New System.Drawing.Point(79, 206)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(82, 13)
        Me.Label43.TabIndex = 20
        Me.Label43.Tag = "Comentari{ES}Comentario"
        Me.Label43.Text = "Comentari"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColComentari
        '
        Me.txtColComentari.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColComentari.BackColor = System.Drawing.Color.LightCyan
        Me.txtColComentari.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColComentari.Location = New System.Drawing.Point(161, 203)
        Me.txtColComentari.MaxLength = 2
        Me.txtColComentari.Name = "txtColComentari"
        Me.txtColComentari.Size = New System.Drawing.Size(22, 20)
        Me.txtColComentari.TabIndex = 21
        Me.txtColComentari.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Navy
        Me.Label42.Location = New System.Drawing.Point(79, 184)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(82, 13)
        Me.Label42.TabIndex = 18
        Me.Label42.Tag = ""
        Me.Label42.Text = "Partida"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColPartida
        '
        Me.txtColPartida.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColPartida.BackColor = System.Drawing.Color.LightCyan
        Me.txtColPartida.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColPartida.Location = New System.Drawing.Point(161, 182)
        Me.txtColPartida.MaxLength = 2
        Me.txtColPartida.Name = "txtColPartida"
        Me.txtColPartida.Size = New System.Drawing.Size(22, 20)
        Me.txtColPartida.TabIndex = 19
        Me.txtColPartida.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Navy
        Me.Label41.Location = New System.Drawing.Point(79, 163)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(82, 13)
        Me.Label41.TabIndex = 16
        Me.Label41.Tag = "Pressupost{ES}Presupuesto"
        Me.Label41.Text = "Pressupost"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColPressupost
        '
        Me.txtColPressupost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColPressupost.BackColor = System.Drawing.Color.LightCyan
        Me.txtColPressupost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColPressupost.Location = New System.Drawing.Point(161, 161)
        Me.txtColPressupost.MaxLength = 2
        Me.txtColPressupost.Name = "txtColPressupost"
        Me.txtColPressupost.Size = New System.Drawing.Size(22, 20)
        Me.txtColPressupost.TabIndex = 17
        Me.txtColPressupost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Navy
        Me.Label40.Location = New System.Drawing.Point(79, 142)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(82, 13)
        Me.Label40.TabIndex = 14
        Me.Label40.Tag = ""
        Me.Label40.Text = "Ref.Documento"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColRefDocument
        '
        Me.txtColRefDocument.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColRefDocument.BackColor = System.Drawing.Color.LightCyan
        Me.txtColRefDocument.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColRefDocument.Location = New System.Drawing.Point(161, 140)
        Me.txtColRefDocument.MaxLength = 2
        Me.txtColRefDocument.Name = "txtColRefDocument"
        Me.txtColRefDocument.Size = New System.Drawing.Size(22, 20)
        Me.txtColRefDocument.TabIndex = 15
        Me.txtColRefDocument.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(11, 58)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(150, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Tag = "Data d'assentament{ES}Fecha de asiento"
        Me.Label23.Text = "Data d'assentament"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColDataAss
        '
        Me.txtColDataAss.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColDataAss.BackColor = System.Drawing.Color.LightCyan
        Me.txtColDataAss.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColDataAss.Location = New System.Drawing.Point(161, 56)
        Me.txtColDataAss.MaxLength = 2
        Me.txtColDataAss.Name = "txtColDataAss"
        Me.txtColDataAss.Size = New System.Drawing.Size(22, 20)
        Me.txtColDataAss.TabIndex = 7
        Me.txtColDataAss.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColSèrie
        '
        Me.txtColSèrie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColSèrie.BackColor = System.Drawing.Color.LightCyan
        Me.txtColSèrie.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColSèrie.Location = New System.Drawing.Point(161, 9)
        Me.txtColSèrie.MaxLength = 2
        Me.txtColSèrie.Name = "txtColSèrie"
        Me.txtColSèrie.Size = New System.Drawing.Size(22, 20)
        Me.txtColSèrie.TabIndex = 3
        Me.txtColSèrie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSèrie
        '
        Me.lblSèrie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSèrie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSèrie.ForeColor = System.Drawing.Color.Navy
        Me.lblSèrie.Location = New System.Drawing.Point(107, 13)
        Me.lblSèrie.Name = "lblSèrie"
        Me.lblSèrie.Size = New System.Drawing.Size(54, 13)
        Me.lblSèrie.TabIndex = 2
        Me.lblSèrie.Tag = "Sèrie{ES}Serie"
        Me.lblSèrie.Text = "Sèrie"
        Me.lblSèrie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpIva
        '
        Me.grpIva.Controls.Add(Me.lblRecEq)
        Me.grpIva.Controls.Add(Me.chkRecEq)
        Me.grpIva.Controls.Add(Me.txtColIvaClave)
        Me.grpIva.Controls.Add(Me.lblClave)
        Me.grpIva.Controls.Add(Me.Label17)
        Me.grpIva.Controls.Add(Me.btnTriaIvaCompte2)
        Me.grpIva.Controls.Add(Me.txtDefIvaCompte2)
        Me.grpIva.Controls.Add(Me.txtColIvaCompte2)
        Me.grpIva.Controls.Add(Me.txtColIvaQuota2)
        Me.grpIva.Controls.Add(Me.txtColIvaBase2)
        Me.grpIva.Controls.Add(Me.txtColIvaPerc2)
        Me.grpIva.Controls.Add(Me.Label14)
        Me.grpIva.Controls.Add(Me.btnTriaIvaCompte1)
        Me.grpIva.Controls.Add(Me.txtDefIvaCompte1)
        Me.grpIva.Controls.Add(Me.btnTriaIvaCompte0)
        Me.grpIva.Controls.Add(Me.txtDefIvaCompte0)
        Me.grpIva.Controls.Add(Me.Label6)
        Me.grpIva.Controls.Add(Me.Label13)
        Me.grpIva.Controls.Add(Me.Label2)
        Me.grpIva.Controls.Add(Me.txtColIvaCompte0)
        Me.grpIva.Controls.Add(Me.txtColIvaCompte1)
        Me.grpIva.Controls.Add(Me.txtColIvaQuota1)
        Me.grpIva.Controls.Add(Me.lblIvaBase)
        Me.grpIva.Controls.Add(Me.txtColIvaQuota0)
        Me.grpIva.Controls.Add(Me.txtColIvaBase0)
        Me.grpIva.Controls.Add(Me.lblIvaQuota)
        Me.grpIva.Controls.Add(Me.txtColIvaBase1)
        Me.grpIva.Controls.Add(Me.txtColIvaPerc1)
        Me.grpIva.Controls.Add(Me.lblIvaPerc)
        Me.grpIva.Controls.Add(Me.txtColIvaPerc0)
        Me.grpIva.ForeColor = System.Drawing.Color.Navy
        Me.grpIva.Location = New System.Drawing.Point(394, 115)
        Me.grpIva.Name = "grpIva"
        Me.grpIva.Size = New System.Drawing.Size(373, 101)
        Me.grpIva.TabIndex = 5
        Me.grpIva.TabStop = False
        Me.grpIva.Text = "Iva"
        '
        'lblRecEq
        '
        Me.lblRecEq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecEq.ForeColor = System.Drawing.Color.Navy
        Me.lblRecEq.Location = New System.Drawing.Point(318, 60)
        Me.lblRecEq.Name = "lblRecEq"
        Me.lblRecEq.Size = New System.Drawing.Size(49, 20)
        Me.lblRecEq.TabIndex = 29
        Me.lblRecEq.Tag = ""
        Me.lblRecEq.Text = "Rec. Eq."
        Me.lblRecEq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkRecEq
        '
        Me.chkRecEq.AutoSize = True
        Me.chkRecEq.Location = New System.Drawing.Point(333, 81)
        Me.chkRecEq.Name = "chkRecEq"
        Me.chkRecEq.Size = New System.Drawing.Size(15, 14)
        Me.chkRecEq.TabIndex = 28
        Me.chkRecEq.UseVisualStyleBackColor = True
        '
        'txtColIvaClave
        '
        Me.txtColIvaClave.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaClave.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaClave.Location = New System.Drawing.Point(333, 34)
        Me.txtColIvaClave.MaxLength = 2
        Me.txtColIvaClave.Name = "txtColIvaClave"
        Me.txtColIvaClave.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaClave.TabIndex = 27
        Me.txtColIvaClave.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblClave
        '
        Me.lblClave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClave.ForeColor = System.Drawing.Color.Navy
        Me.lblClave.Location = New System.Drawing.Point(321, 8)
        Me.lblClave.Name = "lblClave"
        Me.lblClave.Size = New System.Drawing.Size(49, 26)
        Me.lblClave.TabIndex = 26
        Me.lblClave.Tag = "Clave Oper.{ES}Clave Oper."
        Me.lblClave.Text = "Clave Oper."
        Me.lblClave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(3, 79)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Tag = ""
        Me.Label17.Text = "3"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaIvaCompte2
        '
        Me.btnTriaIvaCompte2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaIvaCompte2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaIvaCompte2.Image = CType(resources.GetObject("btnTriaIvaCompte2.Image"), System.Drawing.Image)
        Me.btnTriaIvaCompte2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaIvaCompte2.Location = New System.Drawing.Point(109, 77)
        Me.btnTriaIvaCompte2.Name = "btnTriaIvaCompte2"
        Me.btnTriaIvaCompte2.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaIvaCompte2.TabIndex = 22
        Me.btnTriaIvaCompte2.UseVisualStyleBackColor = True
        '
        'txtDefIvaCompte2
        '
        Me.txtDefIvaCompte2.Location = New System.Drawing.Point(46, 76)
        Me.txtDefIvaCompte2.Name = "txtDefIvaCompte2"
        Me.txtDefIvaCompte2.Size = New System.Drawing.Size(63, 20)
        Me.txtDefIvaCompte2.TabIndex = 21
        '
        'txtColIvaCompte2
        '
        Me.txtColIvaCompte2.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaCompte2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaCompte2.Location = New System.Drawing.Point(18, 76)
        Me.txtColIvaCompte2.MaxLength = 2
        Me.txtColIvaCompte2.Name = "txtColIvaCompte2"
        Me.txtColIvaCompte2.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaCompte2.TabIndex = 20
        Me.txtColIvaCompte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColIvaQuota2
        '
        Me.txtColIvaQuota2.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaQuota2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaQuota2.Location = New System.Drawing.Point(276, 76)
        Me.txtColIvaQuota2.MaxLength = 2
        Me.txtColIvaQuota2.Name = "txtColIvaQuota2"
        Me.txtColIvaQuota2.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaQuota2.TabIndex = 25
        Me.txtColIvaQuota2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColIvaBase2
        '
        Me.txtColIvaBase2.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaBase2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaBase2.Location = New System.Drawing.Point(151, 76)
        Me.txtColIvaBase2.MaxLength = 2
        Me.txtColIvaBase2.Name = "txtColIvaBase2"
        Me.txtColIvaBase2.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaBase2.TabIndex = 23
        Me.txtColIvaBase2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColIvaPerc2
        '
        Me.txtColIvaPerc2.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIvaPerc2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIvaPerc2.Location = New System.Drawing.Point(216, 76)
        Me.txtColIvaPerc2.MaxLength = 2
        Me.txtColIvaPerc2.Name = "txtColIvaPerc2"
        Me.txtColIvaPerc2.Size = New System.Drawing.Size(22, 20)
        Me.txtColIvaPerc2.TabIndex = 24
        Me.txtColIvaPerc2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(46, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Tag = "( per defecte...){ES}( por defecto...)"
        Me.Label14.Text = "( per defecte...)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTriaIvaCompte1
        '
        Me.btnTriaIvaCompte1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaIvaCompte1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaIvaCompte1.Image = CType(resources.GetObject("btnTriaIvaCompte1.Image"), System.Drawing.Image)
        Me.btnTriaIvaCompte1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaIvaCompte1.Location = New System.Drawing.Point(109, 56)
        Me.btnTriaIvaCompte1.Name = "btnTriaIvaCompte1"
        Me.btnTriaIvaCompte1.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaIvaCompte1.TabIndex = 15
        Me.btnTriaIvaCompte1.UseVisualStyleBackColor = True
        '
        'txtDefIvaCompte1
        '
        Me.txtDefIvaCompte1.Location = New System.Drawing.Point(46, 55)
        Me.txtDefIvaCompte1.Name = "txtDefIvaCompte1"
        Me.txtDefIvaCompte1.Size = New System.Drawing.Size(63, 20)
        Me.txtDefIvaCompte1.TabIndex = 14
        '
        'btnTriaIvaCompte0
        '
        Me.btnTriaIvaCompte0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaIvaCompte0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaIvaCompte0.Image = CType(resources.GetObject("btnTriaIvaCompte0.Image"), System.Drawing.Image)
        Me.btnTriaIvaCompte0.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaIvaCompte0.Location = New System.Drawing.Point(109, 35)
        Me.btnTriaIvaCompte0.Name = "btnTriaIvaCompte0"
        Me.btnTriaIvaCompte0.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaIvaCompte0.TabIndex = 8
        Me.btnTriaIvaCompte0.UseVisualStyleBackColor = True
        '
        'txtDefIvaCompte0
        '
        Me.txtDefIvaCompte0.Location = New System.Drawing.Point(46, 34)
        Me.txtDefIvaCompte0.Name = "txtDefIvaCompte0"
        Me.txtDefIvaCompte0.Size = New System.Drawing.Size(63, 20)
        Me.txtDefIvaCompte0.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(3, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Tag = ""
        Me.Label6.Text = "2"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(3, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Tag = ""
        Me.Label13.Text = "1"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(3, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Tag = "Compte{ES}Cuenta"
        Me.Label2.Text = "Compte"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpVenCom
        '
        Me.grpVenCom.Controls.Add(Me.btnTriaCCost2)
        Me.grpVenCom.Controls.Add(Me.txtDefCCost2)
        Me.grpVenCom.Controls.Add(Me.btnTriaVenComCompte2)
        Me.grpVenCom.Controls.Add(Me.txtDefVenComCompte2)
        Me.grpVenCom.Controls.Add(Me.txtColVenComCompte2)
        Me.grpVenCom.Controls.Add(Me.Label18)
        Me.grpVenCom.Controls.Add(Me.txtColCCost2)
        Me.grpVenCom.Controls.Add(Me.txtColVenComImport2)
        Me.grpVenCom.Controls.Add(Me.lblCCostPerDefecte)
        Me.grpVenCom.Controls.Add(Me.Label15)
        Me.grpVenCom.Controls.Add(Me.btnTriaCCost1)
        Me.grpVenCom.Controls.Add(Me.txtDefCCost1)
        Me.grpVenCom.Controls.Add(Me.btnTriaCCost0)
        Me.grpVenCom.Controls.Add(Me.txtDefCCost0)
        Me.grpVenCom.Controls.Add(Me.btnTriaVenComCompte1)
        Me.grpVenCom.Controls.Add(Me.txtDefVenComCompte1)
        Me.grpVenCom.Controls.Add(Me.btnTriaVenComCompte0)
        Me.grpVenCom.Controls.Add(Me.txtDefVenComCompte0)
        Me.grpVenCom.Controls.Add(Me.txtColVenComCompte0)
        Me.grpVenCom.Controls.Add(Me.txtColVenComCompte1)
        Me.grpVenCom.Controls.Add(Me.Label10)
        Me.grpVenCom.Controls.Add(Me.Label11)
        Me.grpVenCom.Controls.Add(Me.lblCompte)
        Me.grpVenCom.Controls.Add(Me.lblCCost)
        Me.grpVenCom.Controls.Add(Me.txtColCCost0)
        Me.grpVenCom.Controls.Add(Me.txtColCCost1)
        Me.grpVenCom.Controls.Add(Me.txtColVenComImport0)
        Me.grpVenCom.Controls.Add(Me.lblVenComImport)
        Me.grpVenCom.Controls.Add(Me.txtColVenComImport1)
        Me.grpVenCom.ForeColor = System.Drawing.Color.Navy
        Me.grpVenCom.Location = New System.Drawing.Point(394, 22)
        Me.grpVenCom.Name = "grpVenCom"
        Me.grpVenCom.Size = New System.Drawing.Size(356, 91)
        Me.grpVenCom.TabIndex = 4
        Me.grpVenCom.TabStop = False
        Me.grpVenCom.Tag = "Vendes/Compres{ES}Ventas/Compras"
        Me.grpVenCom.Text = "Vendes/Compres"
        '
        'btnTriaCCost2
        '
        Me.btnTriaCCost2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCCost2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCCost2.Image = CType(resources.GetObject("btnTriaCCost2.Image"), System.Drawing.Image)
        Me.btnTriaCCost2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaCCost2.Location = New System.Drawing.Point(324, 68)
        Me.btnTriaCCost2.Name = "btnTriaCCost2"
        Me.btnTriaCCost2.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaCCost2.TabIndex = 28
        Me.btnTriaCCost2.UseVisualStyleBackColor = True
        '
        'txtDefCCost2
        '
        Me.txtDefCCost2.Location = New System.Drawing.Point(261, 68)
        Me.txtDefCCost2.Name = "txtDefCCost2"
        Me.txtDefCCost2.Size = New System.Drawing.Size(63, 20)
        Me.txtDefCCost2.TabIndex = 27
        '
        'btnTriaVenComCompte2
        '
        Me.btnTriaVenComCompte2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaVenComCompte2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaVenComCompte2.Image = CType(resources.GetObject("btnTriaVenComCompte2.Image"), System.Drawing.Image)
        Me.btnTriaVenComCompte2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaVenComCompte2.Location = New System.Drawing.Point(109, 68)
        Me.btnTriaVenComCompte2.Name = "btnTriaVenComCompte2"
        Me.btnTriaVenComCompte2.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaVenComCompte2.TabIndex = 24
        Me.btnTriaVenComCompte2.UseVisualStyleBackColor = True
        '
        'txtDefVenComCompte2
        '
        Me.txtDefVenComCompte2.Location = New System.Drawing.Point(46, 68)
        Me.txtDefVenComCompte2.Name = "txtDefVenComCompte2"
        Me.txtDefVenComCompte2.Size = New System.Drawing.Size(63, 20)
        Me.txtDefVenComCompte2.TabIndex = 23
        '
        'txtColVenComCompte2
        '
        Me.txtColVenComCompte2.BackColor = System.Drawing.Color.LightCyan
        Me.txtColVenComCompte2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColVenComCompte2.Location = New System.Drawing.Point(18, 68)
        Me.txtColVenComCompte2.MaxLength = 2
        Me.txtColVenComCompte2.Name = "txtColVenComCompte2"
        Me.txtColVenComCompte2.Size = New System.Drawing.Size(22, 20)
        Me.txtColVenComCompte2.TabIndex = 22
        Me.txtColVenComCompte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(3, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Tag = ""
        Me.Label18.Text = "3"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColCCost2
        '
        Me.txtColCCost2.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCCost2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCCost2.Location = New System.Drawing.Point(226, 68)
        Me.txtColCCost2.MaxLength = 2
        Me.txtColCCost2.Name = "txtColCCost2"
        Me.txtColCCost2.Size = New System.Drawing.Size(22, 20)
        Me.txtColCCost2.TabIndex = 26
        Me.txtColCCost2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColVenComImport2
        '
        Me.txtColVenComImport2.BackColor = System.Drawing.Color.LightCyan
        Me.txtColVenComImport2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColVenComImport2.Location = New System.Drawing.Point(159, 68)
        Me.txtColVenComImport2.MaxLength = 2
        Me.txtColVenComImport2.Name = "txtColVenComImport2"
        Me.txtColVenComImport2.Size = New System.Drawing.Size(22, 20)
        Me.txtColVenComImport2.TabIndex = 25
        Me.txtColVenComImport2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCCostPerDefecte
        '
        Me.lblCCostPerDefecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCostPerDefecte.ForeColor = System.Drawing.Color.Navy
        Me.lblCCostPerDefecte.Location = New System.Drawing.Point(258, 13)
        Me.lblCCostPerDefecte.Name = "lblCCostPerDefecte"
        Me.lblCCostPerDefecte.Size = New System.Drawing.Size(85, 13)
        Me.lblCCostPerDefecte.TabIndex = 4
        Me.lblCCostPerDefecte.Tag = "( per defecte...){ES}( por defecto...)"
        Me.lblCCostPerDefecte.Text = "( per defecte...)"
        Me.lblCCostPerDefecte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(46, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Tag = "( per defecte...){ES}( por defecto...)"
        Me.Label15.Text = "( per defecte...)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTriaCCost1
        '
        Me.btnTriaCCost1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCCost1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCCost1.Image = CType(resources.GetObject("btnTriaCCost1.Image"), System.Drawing.Image)
        Me.btnTriaCCost1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaCCost1.Location = New System.Drawing.Point(324, 47)
        Me.btnTriaCCost1.Name = "btnTriaCCost1"
        Me.btnTriaCCost1.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaCCost1.TabIndex = 20
        Me.btnTriaCCost1.UseVisualStyleBackColor = True
        '
        'txtDefCCost1
        '
        Me.txtDefCCost1.Location = New System.Drawing.Point(261, 48)
        Me.txtDefCCost1.Name = "txtDefCCost1"
        Me.txtDefCCost1.Size = New System.Drawing.Size(63, 20)
        Me.txtDefCCost1.TabIndex = 19
        '
        'btnTriaCCost0
        '
        Me.btnTriaCCost0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCCost0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCCost0.Image = CType(resources.GetObject("btnTriaCCost0.Image"), System.Drawing.Image)
        Me.btnTriaCCost0.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaCCost0.Location = New System.Drawing.Point(324, 27)
        Me.btnTriaCCost0.Name = "btnTriaCCost0"
        Me.btnTriaCCost0.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaCCost0.TabIndex = 12
        Me.btnTriaCCost0.UseVisualStyleBackColor = True
        '
        'txtDefCCost0
        '
        Me.txtDefCCost0.Location = New System.Drawing.Point(261, 28)
        Me.txtDefCCost0.Name = "txtDefCCost0"
        Me.txtDefCCost0.Size = New System.Drawing.Size(63, 20)
        Me.txtDefCCost0.TabIndex = 11
        '
        'btnTriaVenComCompte1
        '
        Me.btnTriaVenComCompte1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaVenComCompte1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaVenComCompte1.Image = CType(resources.GetObject("btnTriaVenComCompte1.Image"), System.Drawing.Image)
        Me.btnTriaVenComCompte1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaVenComCompte1.Location = New System.Drawing.Point(109, 47)
        Me.btnTriaVenComCompte1.Name = "btnTriaVenComCompte1"
        Me.btnTriaVenComCompte1.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaVenComCompte1.TabIndex = 16
        Me.btnTriaVenComCompte1.UseVisualStyleBackColor = True
        '
        'txtDefVenComCompte1
        '
        Me.txtDefVenComCompte1.Location = New System.Drawing.Point(46, 48)
        Me.txtDefVenComCompte1.Name = "txtDefVenComCompte1"
        Me.txtDefVenComCompte1.Size = New System.Drawing.Size(63, 20)
        Me.txtDefVenComCompte1.TabIndex = 15
        '
        'btnTriaVenComCompte0
        '
        Me.btnTriaVenComCompte0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaVenComCompte0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaVenComCompte0.Image = CType(resources.GetObject("btnTriaVenComCompte0.Image"), System.Drawing.Image)
        Me.btnTriaVenComCompte0.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaVenComCompte0.Location = New System.Drawing.Point(109, 27)
        Me.btnTriaVenComCompte0.Name = "btnTriaVenComCompte0"
        Me.btnTriaVenComCompte0.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaVenComCompte0.TabIndex = 8
        Me.btnTriaVenComCompte0.UseVisualStyleBackColor = True
        '
        'txtDefVenComCompte0
        '
        Me.txtDefVenComCompte0.Location = New System.Drawing.Point(46, 28)
        Me.txtDefVenComCompte0.Name = "txtDefVenComCompte0"
        Me.txtDefVenComCompte0.Size = New System.Drawing.Size(63, 20)
        Me.txtDefVenComCompte0.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(3, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Tag = ""
        Me.Label10.Text = "2"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(3, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Tag = ""
        Me.Label11.Text = "1"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGuardarPlantilla
        '
        Me.btnGuardarPlantilla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardarPlantilla.Location = New System.Drawing.Point(307, 45)
        Me.btnGuardarPlantilla.Name = "btnGuardarPlantilla"
        Me.btnGuardarPlantilla.Size = New System.Drawing.Size(105, 23)
        Me.btnGuardarPlantilla.TabIndex = 31
        Me.btnGuardarPlantilla.Text = "Guardar Plantilla"
        Me.btnGuardarPlantilla.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(448, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Tag = "Diari destinació{ES}Diario destino"
        Me.Label3.Text = "Diari destinació"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pictVeureDocument
        '
        Me.pictVeureDocument.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictVeureDocument.Image = CType(resources.GetObject("pictVeureDocument.Image"), System.Drawing.Image)
        Me.pictVeureDocument.Location = New System.Drawing.Point(151, 2)
        Me.pictVeureDocument.Name = "pictVeureDocument"
        Me.pictVeureDocument.Size = New System.Drawing.Size(25, 22)
        Me.pictVeureDocument.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVeureDocument.TabIndex = 142
        Me.pictVeureDocument.TabStop = False
        '
        'btnTriaArxiu
        '
        Me.btnTriaArxiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiu.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiu.Location = New System.Drawing.Point(127, 2)
        Me.btnTriaArxiu.Name = "btnTriaArxiu"
        Me.btnTriaArxiu.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiu.TabIndex = 1
        Me.btnTriaArxiu.Tag = ""
        Me.btnTriaArxiu.UseVisualStyleBackColor = True
        '
        'txtArxiuExcelCamí
        '
        Me.txtArxiuExcelCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArxiuExcelCamí.Location = New System.Drawing.Point(179, 2)
        Me.txtArxiuExcelCamí.Name = "txtArxiuExcelCamí"
        Me.txtArxiuExcelCamí.ReadOnly = True
        Me.txtArxiuExcelCamí.Size = New System.Drawing.Size(974, 20)
        Me.txtArxiuExcelCamí.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "Arxiu excel a importar{ES}Fichero excel a importar"
        Me.Label1.Text = "Arxiu excel a importar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboDiaris
        '
        Me.comboDiaris.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(538, 22)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(155, 22)
        Me.comboDiaris.TabIndex = 8
        '
        'grpTipusFactura
        '
        Me.grpTipusFactura.Controls.Add(Me.optEmeses)
        Me.grpTipusFactura.Controls.Add(Me.optRebudes)
        Me.grpTipusFactura.Location = New System.Drawing.Point(12, 28)
        Me.grpTipusFactura.Name = "grpTipusFactura"
        Me.grpTipusFactura.Size = New System.Drawing.Size(164, 57)
        Me.grpTipusFactura.TabIndex = 3
        Me.grpTipusFactura.TabStop = False
        Me.grpTipusFactura.Tag = "Tipus de factura :{ES}Tipo de factura"
        Me.grpTipusFactura.Text = "Tipus de factura :"
        '
        'optEmeses
        '
        Me.optEmeses.AutoSize = True
        Me.optEmeses.Location = New System.Drawing.Point(7, 34)
        Me.optEmeses.Name = "optEmeses"
        Me.optEmeses.Size = New System.Drawing.Size(102, 17)
        Me.optEmeses.TabIndex = 1
        Me.optEmeses.TabStop = True
        Me.optEmeses.Tag = "Emeses (Clients){ES}Emitidas  (Clients)"
        Me.optEmeses.Text = "Emeses (Clients)"
        Me.optEmeses.UseVisualStyleBackColor = True
        '
        'optRebudes
        '
        Me.optRebudes.AutoSize = True
        Me.optRebudes.Location = New System.Drawing.Point(7, 15)
        Me.optRebudes.Name = "optRebudes"
        Me.optRebudes.Size = New System.Drawing.Size(129, 17)
        Me.optRebudes.TabIndex = 0
        Me.optRebudes.TabStop = True
        Me.optRebudes.Tag = "Rebudes (Proveïdors){ES}Recibidas (Proveedores)"
        Me.optRebudes.Text = "Rebudes (Proveïdors)"
        Me.optRebudes.UseVisualStyleBackColor = True
        '
        'comboFulls
        '
        Me.comboFulls.FormattingEnabled = True
        Me.comboFulls.Location = New System.Drawing.Point(179, 39)
        Me.comboFulls.Name = "comboFulls"
        Me.comboFulls.Size = New System.Drawing.Size(163, 21)
        Me.comboFulls.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(176, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(166, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Tag = "Full Excel{ES}Hoja Excel"
        Me.Label16.Text = "Full Excel"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblP4)
        Me.GroupBox1.Controls.Add(Me.lblP2)
        Me.GroupBox1.Controls.Add(Me.lblP3)
        Me.GroupBox1.Controls.Add(Me.lblP1)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtNomPlantilla)
        Me.GroupBox1.Controls.Add(Me.btnGuardarPlantilla)
        Me.GroupBox1.Controls.Add(Me.optP4)
        Me.GroupBox1.Controls.Add(Me.optP3)
        Me.GroupBox1.Controls.Add(Me.optP2)
        Me.GroupBox1.Controls.Add(Me.optP1)
        Me.GroupBox1.Location = New System.Drawing.Point(732, 22)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(419, 71)
        Me.GroupBox1.TabIndex = 143
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = ""
        Me.GroupBox1.Text = "Plantilla:"
        '
        'lblP4
        '
        Me.lblP4.Font = New System.Drawing.Font("Microsoft Tai Le", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP4.ForeColor = System.Drawing.Color.Navy
        Me.lblP4.Location = New System.Drawing.Point(191, 51)
        Me.lblP4.Name = "lblP4"
        Me.lblP4.Size = New System.Drawing.Size(105, 14)
        Me.lblP4.TabIndex = 37
        Me.lblP4.Tag = "Import{ES}Importe"
        Me.lblP4.Text = "-"
        Me.lblP4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblP2
        '
        Me.lblP2.Font = New System.Drawing.Font("Microsoft Tai Le", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP2.ForeColor = System.Drawing.Color.Navy
        Me.lblP2.Location = New System.Drawing.Point(42, 50)
        Me.lblP2.Name = "lblP2"
        Me.lblP2.Size = New System.Drawing.Size(105, 14)
        Me.lblP2.TabIndex = 36
        Me.lblP2.Tag = "Import{ES}Importe"
        Me.lblP2.Text = "-"
        Me.lblP2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblP3
        '
        Me.lblP3.Font = New System.Drawing.Font("Microsoft Tai Le", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP3.ForeColor = System.Drawing.Color.Navy
        Me.lblP3.Location = New System.Drawing.Point(191, 32)
        Me.lblP3.Name = "lblP3"
        Me.lblP3.Size = New System.Drawing.Size(105, 14)
        Me.lblP3.TabIndex = 35
        Me.lblP3.Tag = "Import{ES}Importe"
        Me.lblP3.Text = "-"
        Me.lblP3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblP1
        '
        Me.lblP1.Font = New System.Drawing.Font("Microsoft Tai Le", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP1.ForeColor = System.Drawing.Color.Navy
        Me.lblP1.Location = New System.Drawing.Point(42, 31)
        Me.lblP1.Name = "lblP1"
        Me.lblP1.Size = New System.Drawing.Size(105, 14)
        Me.lblP1.TabIndex = 34
        Me.lblP1.Tag = "Import{ES}Importe"
        Me.lblP1.Text = "-"
        Me.lblP1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(304, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(82, 13)
        Me.Label24.TabIndex = 33
        Me.Label24.Tag = "Nom plantilla{ES}Nombre Plantilla"
        Me.Label24.Text = "Nom plantilla"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNomPlantilla
        '
        Me.txtNomPlantilla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNomPlantilla.Font = New System.Drawing.Font("Microsoft Tai Le", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomPlantilla.Location = New System.Drawing.Point(307, 24)
        Me.txtNomPlantilla.MaxLength = 15
        Me.txtNomPlantilla.Name = "txtNomPlantilla"
        Me.txtNomPlantilla.Size = New System.Drawing.Size(105, 19)
        Me.txtNomPlantilla.TabIndex = 32
        Me.txtNomPlantilla.TabStop = False
        '
        'optP4
        '
        Me.optP4.AutoSize = True
        Me.optP4.Location = New System.Drawing.Point(153, 48)
        Me.optP4.Name = "optP4"
        Me.optP4.Size = New System.Drawing.Size(38, 17)
        Me.optP4.TabIndex = 3
        Me.optP4.Tag = ""
        Me.optP4.Text = "P4"
        Me.optP4.UseVisualStyleBackColor = True
        '
        'optP3
        '
        Me.optP3.AutoSize = True
        Me.optP3.Location = New System.Drawing.Point(153, 29)
        Me.optP3.Name = "optP3"
        Me.optP3.Size = New System.Drawing.Size(38, 17)
        Me.optP3.TabIndex = 2
        Me.optP3.Tag = ""
        Me.optP3.Text = "P3"
        Me.optP3.UseVisualStyleBackColor = True
        '
        'optP2
        '
        Me.optP2.AutoSize = True
        Me.optP2.Location = New System.Drawing.Point(7, 48)
        Me.optP2.Name = "optP2"
        Me.optP2.Size = New System.Drawing.Size(38, 17)
        Me.optP2.TabIndex = 1
        Me.optP2.Tag = ""
        Me.optP2.Text = "P2"
        Me.optP2.UseVisualStyleBackColor = True
        '
        'optP1
        '
        Me.optP1.AutoSize = True
        Me.optP1.Location = New System.Drawing.Point(7, 29)
        Me.optP1.Name = "optP1"
        Me.optP1.Size = New System.Drawing.Size(38, 17)
        Me.optP1.TabIndex = 0
        Me.optP1.Tag = ""
        Me.optP1.Text = "P1"
        Me.optP1.UseVisualStyleBackColor = True
        '
        'frmImportarExcelFactures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1174, 685)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.comboFulls)
        Me.Controls.Add(Me.grpTipusFactura)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnLlegir)
        Me.Controls.Add(Me.btnGenerarAssentaments)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.grpDadesFull)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pictVeureDocument)
        Me.Controls.Add(Me.btnTriaArxiu)
        Me.Controls.Add(Me.txtArxiuExcelCamí)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.comboDiaris)
        Me.MinimumSize = New System.Drawing.Size(1190, 600)
        Me.Name = "frmImportarExcelFactures"
        Me.Tag = "Importació de Factures (emeses/rebudes) en Excel{ES}Importación de Facturas " &
    "(emitidas/recibidas) en Excel"
        Me.Text = "Importació de Factures (emeses/rebudes) en Excel"
        Me.grpFiles.ResumeLayout(False)
        Me.grpFiles.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDadesFull.ResumeLayout(False)
        Me.grpDadesFull.PerformLayout()
        Me.grpDivisa.ResumeLayout(False)
        Me.grpDivisa.PerformLayout()
        Me.grpRectificatives.ResumeLayout(False)
        Me.grpRectificatives.PerformLayout()
        Me.grpSuplerts.ResumeLayout(False)
        Me.grpSuplerts.PerformLayout()
        Me.grpDadesFiscals.ResumeLayout(False)
        Me.grpDadesFiscals.PerformLayout()
        Me.grpBasic2.ResumeLayout(False)
        Me.grpBasic2.PerformLayout()
        Me.grpBàsic.ResumeLayout(False)
        Me.grpBàsic.PerformLayout()
        Me.grpIva.ResumeLayout(False)
        Me.grpIva.PerformLayout()
        Me.grpVenCom.ResumeLayout(False)
        Me.grpVenCom.PerformLayout()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTipusFactura.ResumeLayout(False)
        Me.grpTipusFactura.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
