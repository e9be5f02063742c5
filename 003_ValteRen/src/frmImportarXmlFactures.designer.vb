Partial Class frmImportarXmlFactures
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarXmlFactures))
        Me.grpTipusFactura = New System.Windows.Forms.GroupBox()
        Me.optEmeses = New System.Windows.Forms.RadioButton()
        Me.optRebudes = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnLlegirXML = New System.Windows.Forms.Button()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.grpDadesFull = New System.Windows.Forms.GroupBox()
        Me.grpDescompte = New System.Windows.Forms.GroupBox()
        Me.btnSeleccionaDescompteCompte = New System.Windows.Forms.Button()
        Me.txtSeleccionaDescompteCompte = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtTagDescompteQuantitat = New System.Windows.Forms.TextBox()
        Me.txtTagDescomptePerc = New System.Windows.Forms.TextBox()
        Me.txtTagDescompteRaó = New System.Windows.Forms.TextBox()
        Me.grpRecEquiv = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnSeleccionaRecEqCompte = New System.Windows.Forms.Button()
        Me.txtSeleccionaRecEqCompte = New System.Windows.Forms.TextBox()
        Me.txtTagRecEqPerc0 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtTagRecEqQuota0 = New System.Windows.Forms.TextBox()
        Me.grpDivisa = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtTagDivisaCanvi = New System.Windows.Forms.TextBox()
        Me.txtTagDivisaMoneda = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkRectificatives = New System.Windows.Forms.CheckBox()
        Me.chkDivisa = New System.Windows.Forms.CheckBox()
        Me.grpRectificatives = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtTagRecImpRecEq = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtTagRecImportIVA = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtTagRecBase = New System.Windows.Forms.TextBox()
        Me.txtTagRecData = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtTagRecTipus = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtTagRecNumFac = New System.Windows.Forms.TextBox()
        Me.txtTagRecSerie = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chkSuplerts = New System.Windows.Forms.CheckBox()
        Me.grpSuplerts = New System.Windows.Forms.GroupBox()
        Me.btnTriaSuplertsCCost0 = New System.Windows.Forms.Button()
        Me.txtDefSuplertsCCost0 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtTagSuplertsImport0 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.grpDadesFiscals = New System.Windows.Forms.GroupBox()
        Me.txtTagCarrer = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTagPaís = New System.Windows.Forms.TextBox()
        Me.txtTagCodiPostal = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTagPoblació = New System.Windows.Forms.TextBox()
        Me.grpBasic2 = New System.Windows.Forms.GroupBox()
        Me.txtTagDescripció = New System.Windows.Forms.TextBox()
        Me.lblDataVencim = New System.Windows.Forms.Label()
        Me.txtTagIBAN = New System.Windows.Forms.TextBox()
        Me.txtTagDataVencim = New System.Windows.Forms.TextBox()
        Me.lblIBAN = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTagTotalFra = New System.Windows.Forms.TextBox()
        Me.grpBàsic = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtTagDataAss = New System.Windows.Forms.TextBox()
        Me.txtTagSèrie = New System.Windows.Forms.TextBox()
        Me.lblSèrie = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTagCliProNif = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCliProNif = New System.Windows.Forms.Label()
        Me.txtTagCliProNom = New System.Windows.Forms.TextBox()
        Me.txtTagDataFra = New System.Windows.Forms.TextBox()
        Me.lblCliProNom = New System.Windows.Forms.Label()
        Me.txtTagNúmFra = New System.Windows.Forms.TextBox()
        Me.grpIva = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnSeleccionaIvaCompte7 = New System.Windows.Forms.Button()
        Me.txtSeleccionaIvaCompte7 = New System.Windows.Forms.TextBox()
        Me.numIvaPerc6 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.numIvaPerc5 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.numIvaPerc4 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numIvaPerc3 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numIvaPerc2 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numIvaPerc1 = New System.Windows.Forms.NumericUpDown()
        Me.btnSeleccionaIvaCompte5 = New System.Windows.Forms.Button()
        Me.txtSeleccionaIvaCompte5 = New System.Windows.Forms.TextBox()
        Me.btnSeleccionaIvaCompte6 = New System.Windows.Forms.Button()
        Me.txtSeleccionaIvaCompte6 = New System.Windows.Forms.TextBox()
        Me.btnSeleccionaIvaCompte4 = New System.Windows.Forms.Button()
        Me.txtSeleccionaIvaCompte4 = New System.Windows.Forms.TextBox()
        Me.btnSeleccionaIvaCompte3 = New System.Windows.Forms.Button()
        Me.txtSeleccionaIvaCompte3 = New System.Windows.Forms.TextBox()
        Me.btnSeleccionaIvaCompte2 = New System.Windows.Forms.Button()
        Me.btnSeleccionaIvaCompte1 = New System.Windows.Forms.Button()
        Me.txtSeleccionaIvaCompte2 = New System.Windows.Forms.TextBox()
        Me.txtSeleccionaIvaCompte1 = New System.Windows.Forms.TextBox()
        Me.txtTagIvaClave = New System.Windows.Forms.TextBox()
        Me.lblClave = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblIvaBase = New System.Windows.Forms.Label()
        Me.txtTagIvaQuota = New System.Windows.Forms.TextBox()
        Me.txtTagIvaBase = New System.Windows.Forms.TextBox()
        Me.lblIvaQuota = New System.Windows.Forms.Label()
        Me.lblIvaPerc = New System.Windows.Forms.Label()
        Me.txtTagIvaPerc = New System.Windows.Forms.TextBox()
        Me.grpVenCom = New System.Windows.Forms.GroupBox()
        Me.btnTriaVenComCompte0 = New System.Windows.Forms.Button()
        Me.txtDefVenComCompte0 = New System.Windows.Forms.TextBox()
        Me.lblCompte = New System.Windows.Forms.Label()
        Me.btnTriaCCost0 = New System.Windows.Forms.Button()
        Me.txtDefCCost0 = New System.Windows.Forms.TextBox()
        Me.lblCCost = New System.Windows.Forms.Label()
        Me.txtTagVenComImport0 = New System.Windows.Forms.TextBox()
        Me.lblVenComImport = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pictVeureDocument = New System.Windows.Forms.PictureBox()
        Me.btnTriaArxiu = New System.Windows.Forms.Button()
        Me.txtArxiuXmlCamí = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboDiaris = New System.Windows.Forms.ComboBox()
        Me.btnGenerarAssentaments = New System.Windows.Forms.Button()
        Me.grpTipusFactura.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDadesFull.SuspendLayout()
        Me.grpDescompte.SuspendLayout()
        Me.grpRecEquiv.SuspendLayout()
        Me.grpDivisa.SuspendLayout()
        Me.grpRectificatives.SuspendLayout()
        Me.grpSuplerts.SuspendLayout()
        Me.grpDadesFiscals.SuspendLayout()
        Me.grpBasic2.SuspendLayout()
        Me.grpBàsic.SuspendLayout()
        Me.grpIva.SuspendLayout()
        CType(Me.numIvaPerc6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIvaPerc5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIvaPerc4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIvaPerc3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIvaPerc2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIvaPerc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVenCom.SuspendLayout()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpTipusFactura
        '
        Me.grpTipusFactura.Controls.Add(Me.optEmeses)
        Me.grpTipusFactura.Controls.Add(Me.optRebudes)
        Me.grpTipusFactura.Location = New System.Drawing.Point(12, 27)
        Me.grpTipusFactura.Name = "grpTipusFactura"
        Me.grpTipusFactura.Size = New System.Drawing.Size(164, 57)
        Me.grpTipusFactura.TabIndex = 147
        Me.grpTipusFactura.TabStop = False
        Me.grpTipusFactura.Tag = "Tipus de factura :{ES}Tipo de factura"
        Me.grpTipusFactura.Text = "Tipus de factura :"
        '
        'optEmeses
        '
        Me.optEmeses.AutoSize = True
        Me.optEmeses.Enabled = False
        Me.optEmeses.Location = New System.Drawing.Point(7, 34)
        Me.optEmeses.Name = "optEmeses"
        Me.optEmeses.Size = New System.Drawing.Size(102, 17)
        Me.optEmeses.TabIndex = 1
        Me.optEmeses.TabStop = True
        Me.optEmeses.Tag = "Emeses (Clients){ES}Emitidas  (Clientes)"
        Me.optEmeses.Text = "Emeses (Clients)"
        Me.optEmeses.UseVisualStyleBackColor = True
        '
        'optRebudes
        '
        Me.optRebudes.AutoSize = True
        Me.optRebudes.Checked = True
        Me.optRebudes.Location = New System.Drawing.Point(7, 15)
        Me.optRebudes.Name = "optRebudes"
        Me.optRebudes.Size = New System.Drawing.Size(129, 17)
        Me.optRebudes.TabIndex = 0
        Me.optRebudes.TabStop = True
        Me.optRebudes.Tag = "Rebudes (Proveïdors){ES}Recibidas (Proveedores)"
        Me.optRebudes.Text = "Rebudes (Proveïdors)"
        Me.optRebudes.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 637)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1444, 22)
        Me.StatusStrip1.TabIndex = 156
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
        'btnLlegirXML
        '
        Me.btnLlegirXML.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnLlegirXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLlegirXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLlegirXML.Location = New System.Drawing.Point(191, 38)
        Me.btnLlegirXML.Name = "btnLlegirXML"
        Me.btnLlegirXML.Size = New System.Drawing.Size(101, 40)
        Me.btnLlegirXML.TabIndex = 150
        Me.btnLlegirXML.Tag = "Llegir moviments XML{ES}Leer movimentos XML"
        Me.btnLlegirXML.Text = "Llegir moviments XML"
        Me.btnLlegirXML.UseVisualStyleBackColor = False
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(4, 460)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowHeadersWidth = 22
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.Size = New System.Drawing.Size(1440, 172)
        Me.DGV1.TabIndex = 155
        '
        'grpDadesFull
        '
        Me.grpDadesFull.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.grpDadesFull.Controls.Add(Me.grpDescompte)
        Me.grpDadesFull.Controls.Add(Me.grpRecEquiv)
        Me.grpDadesFull.Controls.Add(Me.grpDivisa)
        Me.grpDadesFull.Controls.Add(Me.chkRectificatives)
        Me.grpDadesFull.Controls.Add(Me.chkDivisa)
        Me.grpDadesFull.Controls.Add(Me.grpRectificatives)
        Me.grpDadesFull.Controls.Add(Me.chkSuplerts)
        Me.grpDadesFull.Controls.Add(Me.grpSuplerts)
        Me.grpDadesFull.Controls.Add(Me.grpDadesFiscals)
        Me.grpDadesFull.Controls.Add(Me.grpBasic2)
        Me.grpDadesFull.Controls.Add(Me.grpBàsic)
        Me.grpDadesFull.Controls.Add(Me.grpIva)
        Me.grpDadesFull.Controls.Add(Me.grpVenCom)
        Me.grpDadesFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDadesFull.ForeColor = System.Drawing.Color.DimGray
        Me.grpDadesFull.Location = New System.Drawing.Point(5, 95)
        Me.grpDadesFull.Name = "grpDadesFull"
        Me.grpDadesFull.Size = New System.Drawing.Size(1435, 364)
        Me.grpDadesFull.TabIndex = 154
        Me.grpDadesFull.TabStop = False
        Me.grpDadesFull.Tag = "Nom etiquetes XML{ES}Nombre etiquetas XML"
        Me.grpDadesFull.Text = "Nom etiquetes XML"
        '
        'grpDescompte
        '
        Me.grpDescompte.Controls.Add(Me.btnSeleccionaDescompteCompte)
        Me.grpDescompte.Controls.Add(Me.txtSeleccionaDescompteCompte)
        Me.grpDescompte.Controls.Add(Me.Label2)
        Me.grpDescompte.Controls.Add(Me.Label26)
        Me.grpDescompte.Controls.Add(Me.Label25)
        Me.grpDescompte.Controls.Add(Me.Label24)
        Me.grpDescompte.Controls.Add(Me.txtTagDescompteQuantitat)
        Me.grpDescompte.Controls.Add(Me.txtTagDescomptePerc)
        Me.grpDescompte.Controls.Add(Me.txtTagDescompteRaó)
        Me.grpDescompte.ForeColor = System.Drawing.Color.Navy
        Me.grpDescompte.Location = New System.Drawing.Point(419, 79)
        Me.grpDescompte.Name = "grpDescompte"
        Me.grpDescompte.Size = New System.Drawing.Size(314, 72)
        Me.grpDescompte.TabIndex = 37
        Me.grpDescompte.TabStop = False
        Me.grpDescompte.Tag = "Descompte{ES}Descuento"
        Me.grpDescompte.Text = "Descompte"
        '
        'btnSeleccionaDescompteCompte
        '
        Me.btnSeleccionaDescompteCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSeleccionaDescompteCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionaDescompteCompte.Image = CType(resources.GetObject("btnSeleccionaDescompteCompte.Image"), System.Drawing.Image)
        Me.btnSeleccionaDescompteCompte.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionaDescompteCompte.Location = New System.Drawing.Point(211, 45)
        Me.btnSeleccionaDescompteCompte.Name = "btnSeleccionaDescompteCompte"
        Me.btnSeleccionaDescompteCompte.Size = New System.Drawing.Size(22, 20)
        Me.btnSeleccionaDescompteCompte.TabIndex = 34
        Me.btnSeleccionaDescompteCompte.UseVisualStyleBackColor = True
        '
        'txtSeleccionaDescompteCompte
        '
        Me.txtSeleccionaDescompteCompte.Location = New System.Drawing.Point(148, 46)
        Me.txtSeleccionaDescompteCompte.Name = "txtSeleccionaDescompteCompte"
        Me.txtSeleccionaDescompteCompte.Size = New System.Drawing.Size(63, 20)
        Me.txtSeleccionaDescompteCompte.TabIndex = 33
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(145, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Tag = "Compte{ES}Cuenta"
        Me.Label2.Text = "Compte"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(73, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 26)
        Me.Label26.TabIndex = 30
        Me.Label26.Tag = "% Descompte{ES}% Descuento"
        Me.Label26.Text = "% Descompte"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(236, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 26)
        Me.Label25.TabIndex = 29
        Me.Label25.Tag = "Quantitat Decompte{ES}Cantidad Descuento"
        Me.Label25.Text = "Quantitat Decompte"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(3, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 26)
        Me.Label24.TabIndex = 28
        Me.Label24.Tag = "Raó de Descompte{ES}Razón de Descuento"
        Me.Label24.Text = "Raó de Descompte"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagDescompteQuantitat
        '
        Me.txtTagDescompteQuantitat.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagDescompteQuantitat.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagDescompteQuantitat.Location = New System.Drawing.Point(239, 46)
        Me.txtTagDescompteQuantitat.MaxLength = 50
        Me.txtTagDescompteQuantitat.Name = "txtTagDescompteQuantitat"
        Me.txtTagDescompteQuantitat.Size = New System.Drawing.Size(65, 20)
        Me.txtTagDescompteQuantitat.TabIndex = 13
        Me.txtTagDescompteQuantitat.Text = "DiscountAmount"
        Me.txtTagDescompteQuantitat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagDescomptePerc
        '
        Me.txtTagDescomptePerc.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagDescomptePerc.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagDescomptePerc.Location = New System.Drawing.Point(77, 46)
        Me.txtTagDescomptePerc.MaxLength = 50
        Me.txtTagDescomptePerc.Name = "txtTagDescomptePerc"
        Me.txtTagDescomptePerc.Size = New System.Drawing.Size(65, 20)
        Me.txtTagDescomptePerc.TabIndex = 11
        Me.txtTagDescomptePerc.Text = "DiscountRate"
        Me.txtTagDescomptePerc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagDescompteRaó
        '
        Me.txtTagDescompteRaó.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagDescompteRaó.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagDescompteRaó.Location = New System.Drawing.Point(6, 46)
        Me.txtTagDescompteRaó.MaxLength = 50
        Me.txtTagDescompteRaó.Name = "txtTagDescompteRaó"
        Me.txtTagDescompteRaó.Size = New System.Drawing.Size(65, 20)
        Me.txtTagDescompteRaó.TabIndex = 9
        Me.txtTagDescompteRaó.Text = "DiscountReason"
        Me.txtTagDescompteRaó.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpRecEquiv
        '
        Me.grpRecEquiv.Controls.Add(Me.Label10)
        Me.grpRecEquiv.Controls.Add(Me.btnSeleccionaRecEqCompte)
        Me.grpRecEquiv.Controls.Add(Me.txtSeleccionaRecEqCompte)
        Me.grpRecEquiv.Controls.Add(Me.txtTagRecEqPerc0)
        Me.grpRecEquiv.Controls.Add(Me.Label42)
        Me.grpRecEquiv.Controls.Add(Me.Label43)
        Me.grpRecEquiv.Controls.Add(Me.txtTagRecEqQuota0)
        Me.grpRecEquiv.ForeColor = System.Drawing.Color.Navy
        Me.grpRecEquiv.Location = New System.Drawing.Point(419, 238)
        Me.grpRecEquiv.Name = "grpRecEquiv"
        Me.grpRecEquiv.Size = New System.Drawing.Size(238, 73)
        Me.grpRecEquiv.TabIndex = 34
        Me.grpRecEquiv.TabStop = False
        Me.grpRecEquiv.Tag = ""
        Me.grpRecEquiv.Text = "Rec. Eq."
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(74, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 41
        Me.Label10.Tag = "Compte{ES}Cuenta"
        Me.Label10.Text = "Compte"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSeleccionaRecEqCompte
        '
        Me.btnSeleccionaRecEqCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSeleccionaRecEqCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionaRecEqCompte.Image = CType(resources.GetObject("btnSeleccionaRecEqCompte.Image"), System.Drawing.Image)
        Me.btnSeleccionaRecEqCompte.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionaRecEqCompte.Location = New System.Drawing.Point(138, 45)
        Me.btnSeleccionaRecEqCompte.Name = "btnSeleccionaRecEqCompte"
        Me.btnSeleccionaRecEqCompte.Size = New System.Drawing.Size(22, 20)
        Me.btnSeleccionaRecEqCompte.TabIndex = 40
        Me.btnSeleccionaRecEqCompte.UseVisualStyleBackColor = True
        '
        'txtSeleccionaRecEqCompte
        '
        Me.txtSeleccionaRecEqCompte.Location = New System.Drawing.Point(75, 46)
        Me.txtSeleccionaRecEqCompte.Name = "txtSeleccionaRecEqCompte"
        Me.txtSeleccionaRecEqCompte.Size = New System.Drawing.Size(63, 20)
        Me.txtSeleccionaRecEqCompte.TabIndex = 39
        '
        'txtTagRecEqPerc0
        '
        Me.txtTagRecEqPerc0.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagRecEqPerc0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagRecEqPerc0.Location = New System.Drawing.Point(3, 46)
        Me.txtTagRecEqPerc0.MaxLength = 50
        Me.txtTagRecEqPerc0.Name = "txtTagRecEqPerc0"
        Me.txtTagRecEqPerc0.Size = New System.Drawing.Size(65, 20)
        Me.txtTagRecEqPerc0.TabIndex = 34
        Me.txtTagRecEqPerc0.Text = "EquivalenceSurcharge"
        Me.txtTagRecEqPerc0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Navy
        Me.Label42.Location = New System.Drawing.Point(168, 17)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 26)
        Me.Label42.TabIndex = 29
        Me.Label42.Tag = "Quota Rec. Eq.{ES}Cuota  Rec. Eq."
        Me.Label42.Text = "Quota Rec. Eq."
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Navy
        Me.Label43.Location = New System.Drawing.Point(3, 17)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(65, 26)
        Me.Label43.TabIndex = 28
        Me.Label43.Tag = "Tipus %Rec. Eq.{ES}Tipo %Rec. Eq."
        Me.Label43.Text = "Tipus %Rec. Eq."
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagRecEqQuota0
        '
        Me.txtTagRecEqQuota0.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagRecEqQuota0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagRecEqQuota0.Location = New System.Drawing.Point(166, 46)
        Me.txtTagRecEqQuota0.MaxLength = 50
        Me.txtTagRecEqQuota0.Name = "txtTagRecEqQuota0"
        Me.txtTagRecEqQuota0.Size = New System.Drawing.Size(65, 20)
        Me.txtTagRecEqQuota0.TabIndex = 9
        Me.txtTagRecEqQuota0.Text = "TotalAmount"
        Me.txtTagRecEqQuota0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpDivisa
        '
        Me.grpDivisa.Controls.Add(Me.Label44)
        Me.grpDivisa.Controls.Add(Me.txtTagDivisaCanvi)
        Me.grpDivisa.Controls.Add(Me.txtTagDivisaMoneda)
        Me.grpDivisa.Controls.Add(Me.Label45)
        Me.grpDivisa.Enabled = False
        Me.grpDivisa.ForeColor = System.Drawing.Color.Navy
        Me.grpDivisa.Location = New System.Drawing.Point(1001, 60)
        Me.grpDivisa.Name = "grpDivisa"
        Me.grpDivisa.Size = New System.Drawing.Size(338, 54)
        Me.grpDivisa.TabIndex = 30
        Me.grpDivisa.TabStop = False
        Me.grpDivisa.Tag = ""
        Me.grpDivisa.Text = "Divisa"
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Navy
        Me.Label44.Location = New System.Drawing.Point(136, 15)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(54, 13)
        Me.Label44.TabIndex = 3
        Me.Label44.Tag = "Canvi{ES}Cambio"
        Me.Label44.Text = "Canvi"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagDivisaCanvi
        '
        Me.txtTagDivisaCanvi.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagDivisaCanvi.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagDivisaCanvi.Location = New System.Drawing.Point(152, 30)
        Me.txtTagDivisaCanvi.MaxLength = 50
        Me.txtTagDivisaCanvi.Name = "txtTagDivisaCanvi"
        Me.txtTagDivisaCanvi.Size = New System.Drawing.Size(130, 20)
        Me.txtTagDivisaCanvi.TabIndex = 10
        Me.txtTagDivisaCanvi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagDivisaMoneda
        '
        Me.txtTagDivisaMoneda.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagDivisaMoneda.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagDivisaMoneda.Location = New System.Drawing.Point(18, 30)
        Me.txtTagDivisaMoneda.MaxLength = 50
        Me.txtTagDivisaMoneda.Name = "txtTagDivisaMoneda"
        Me.txtTagDivisaMoneda.Size = New System.Drawing.Size(117, 20)
        Me.txtTagDivisaMoneda.TabIndex = 9
        Me.txtTagDivisaMoneda.Text = "InvoiceCurrencyCode"
        Me.txtTagDivisaMoneda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Navy
        Me.Label45.Location = New System.Drawing.Point(7, 15)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(51, 13)
        Me.Label45.TabIndex = 2
        Me.Label45.Tag = ""
        Me.Label45.Text = "Moneda"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkRectificatives
        '
        Me.chkRectificatives.AutoSize = True
        Me.chkRectificatives.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRectificatives.Location = New System.Drawing.Point(809, 254)
        Me.chkRectificatives.Name = "chkRectificatives"
        Me.chkRectificatives.Size = New System.Drawing.Size(90, 17)
        Me.chkRectificatives.TabIndex = 32
        Me.chkRectificatives.Tag = "Rectificatives{ES}Rectificativas"
        Me.chkRectificatives.Text = "Rectificatives"
        Me.chkRectificatives.UseVisualStyleBackColor = True
        '
        'chkDivisa
        '
        Me.chkDivisa.AutoSize = True
        Me.chkDivisa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDivisa.Location = New System.Drawing.Point(1002, 34)
        Me.chkDivisa.Name = "chkDivisa"
        Me.chkDivisa.Size = New System.Drawing.Size(55, 17)
        Me.chkDivisa.TabIndex = 33
        Me.chkDivisa.Tag = ""
        Me.chkDivisa.Text = "Divisa"
        Me.chkDivisa.UseVisualStyleBackColor = True
        '
        'grpRectificatives
        '
        Me.grpRectificatives.Controls.Add(Me.Label39)
        Me.grpRectificatives.Controls.Add(Me.txtTagRecImpRecEq)
        Me.grpRectificatives.Controls.Add(Me.Label38)
        Me.grpRectificatives.Controls.Add(Me.txtTagRecImportIVA)
        Me.grpRectificatives.Controls.Add(Me.Label32)
        Me.grpRectificatives.Controls.Add(Me.txtTagRecBase)
        Me.grpRectificatives.Controls.Add(Me.txtTagRecData)
        Me.grpRectificatives.Controls.Add(Me.Label33)
        Me.grpRectificatives.Controls.Add(Me.txtTagRecTipus)
        Me.grpRectificatives.Controls.Add(Me.Label34)
        Me.grpRectificatives.Controls.Add(Me.Label35)
        Me.grpRectificatives.Controls.Add(Me.Label36)
        Me.grpRectificatives.Controls.Add(Me.txtTagRecNumFac)
        Me.grpRectificatives.Controls.Add(Me.txtTagRecSerie)
        Me.grpRectificatives.Controls.Add(Me.Label37)
        Me.grpRectificatives.Enabled = False
        Me.grpRectificatives.ForeColor = System.Drawing.Color.Navy
        Me.grpRectificatives.Location = New System.Drawing.Point(809, 283)
        Me.grpRectificatives.Name = "grpRectificatives"
        Me.grpRectificatives.Size = New System.Drawing.Size(618, 76)
        Me.grpRectificatives.TabIndex = 31
        Me.grpRectificatives.TabStop = False
        Me.grpRectificatives.Tag = "Rectificatives{ES}Rectificativas"
        Me.grpRectificatives.Text = "Rectificatives"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Navy
        Me.Label39.Location = New System.Drawing.Point(537, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(76, 13)
        Me.Label39.TabIndex = 19
        Me.Label39.Tag = ""
        Me.Label39.Text = "Imp. Rec. Eq."
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagRecImpRecEq
        '
        Me.txtTagRecImpRecEq.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagRecImpRecEq.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagRecImpRecEq.Location = New System.Drawing.Point(540, 41)
        Me.txtTagRecImpRecEq.MaxLength = 10
        Me.txtTagRecImpRecEq.Name = "txtTagRecImpRecEq"
        Me.txtTagRecImpRecEq.Size = New System.Drawing.Size(74, 20)
        Me.txtTagRecImpRecEq.TabIndex = 12
        Me.txtTagRecImpRecEq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(444, 25)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(89, 13)
        Me.Label38.TabIndex = 17
        Me.Label38.Tag = ""
        Me.Label38.Text = "Imp. IVA"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagRecImportIVA
        '
        Me.txtTagRecImportIVA.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagRecImportIVA.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagRecImportIVA.Location = New System.Drawing.Point(459, 41)
        Me.txtTagRecImportIVA.MaxLength = 10
        Me.txtTagRecImportIVA.Name = "txtTagRecImportIVA"
        Me.txtTagRecImportIVA.Size = New System.Drawing.Size(74, 20)
        Me.txtTagRecImportIVA.TabIndex = 11
        Me.txtTagRecImportIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Navy
        Me.Label32.Location = New System.Drawing.Point(365, 26)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(48, 13)
        Me.Label32.TabIndex = 15
        Me.Label32.Tag = ""
        Me.Label32.Text = "Base"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagRecBase
        '
        Me.txtTagRecBase.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagRecBase.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagRecBase.Location = New System.Drawing.Point(368, 42)
        Me.txtTagRecBase.MaxLength = 50
        Me.txtTagRecBase.Name = "txtTagRecBase"
        Me.txtTagRecBase.Size = New System.Drawing.Size(85, 20)
        Me.txtTagRecBase.TabIndex = 10
        Me.txtTagRecBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagRecData
        '
        Me.txtTagRecData.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagRecData.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagRecData.Location = New System.Drawing.Point(114, 42)
        Me.txtTagRecData.MaxLength = 50
        Me.txtTagRecData.Name = "txtTagRecData"
        Me.txtTagRecData.Size = New System.Drawing.Size(77, 20)
        Me.txtTagRecData.TabIndex = 7
        Me.txtTagRecData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Navy
        Me.Label33.Location = New System.Drawing.Point(107, 27)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 13)
        Me.Label33.TabIndex = 13
        Me.Label33.Tag = ""
        Me.Label33.Text = "DataExpFact."
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagRecTipus
        '
        Me.txtTagRecTipus.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagRecTipus.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagRecTipus.Location = New System.Drawing.Point(28, 42)
        Me.txtTagRecTipus.MaxLength = 50
        Me.txtTagRecTipus.Name = "txtTagRecTipus"
        Me.txtTagRecTipus.Size = New System.Drawing.Size(77, 20)
        Me.txtTagRecTipus.TabIndex = 6
        Me.txtTagRecTipus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Navy
        Me.Label34.Location = New System.Drawing.Point(9, 37)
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
        Me.Label35.Location = New System.Drawing.Point(16, 28)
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
        Me.Label36.Location = New System.Drawing.Point(270, 27)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(104, 13)
        Me.Label36.TabIndex = 3
        Me.Label36.Tag = ""
        Me.Label36.Text = "Num.Fact."
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagRecNumFac
        '
        Me.txtTagRecNumFac.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagRecNumFac.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagRecNumFac.Location = New System.Drawing.Point(283, 42)
        Me.txtTagRecNumFac.MaxLength = 50
        Me.txtTagRecNumFac.Name = "txtTagRecNumFac"
        Me.txtTagRecNumFac.Size = New System.Drawing.Size(79, 20)
        Me.txtTagRecNumFac.TabIndex = 9
        Me.txtTagRecNumFac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagRecSerie
        '
        Me.txtTagRecSerie.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagRecSerie.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagRecSerie.Location = New System.Drawing.Point(199, 42)
        Me.txtTagRecSerie.MaxLength = 50
        Me.txtTagRecSerie.Name = "txtTagRecSerie"
        Me.txtTagRecSerie.Size = New System.Drawing.Size(78, 20)
        Me.txtTagRecSerie.TabIndex = 8
        Me.txtTagRecSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Navy
        Me.Label37.Location = New System.Drawing.Point(192, 27)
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
        Me.chkSuplerts.ForeColor = System.Drawing.SystemColors.ControlText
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
        Me.grpSuplerts.Controls.Add(Me.btnTriaSuplertsCCost0)
        Me.grpSuplerts.Controls.Add(Me.txtDefSuplertsCCost0)
        Me.grpSuplerts.Controls.Add(Me.Label28)
        Me.grpSuplerts.Controls.Add(Me.Label30)
        Me.grpSuplerts.Controls.Add(Me.txtTagSuplertsImport0)
        Me.grpSuplerts.Controls.Add(Me.Label31)
        Me.grpSuplerts.Enabled = False
        Me.grpSuplerts.ForeColor = System.Drawing.Color.Navy
        Me.grpSuplerts.Location = New System.Drawing.Point(775, 60)
        Me.grpSuplerts.Name = "grpSuplerts"
        Me.grpSuplerts.Size = New System.Drawing.Size(219, 54)
        Me.grpSuplerts.TabIndex = 29
        Me.grpSuplerts.TabStop = False
        Me.grpSuplerts.Tag = "Suplerts{ES}Suplidos"
        Me.grpSuplerts.Text = "Suplerts"
        '
        'btnTriaSuplertsCCost0
        '
        Me.btnTriaSuplertsCCost0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaSuplertsCCost0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaSuplertsCCost0.Image = CType(resources.GetObject("btnTriaSuplertsCCost0.Image"), System.Drawing.Image)
        Me.btnTriaSuplertsCCost0.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaSuplertsCCost0.Location = New System.Drawing.Point(193, 28)
        Me.btnTriaSuplertsCCost0.Name = "btnTriaSuplertsCCost0"
        Me.btnTriaSuplertsCCost0.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaSuplertsCCost0.TabIndex = 12
        Me.btnTriaSuplertsCCost0.UseVisualStyleBackColor = True
        '
        'txtDefSuplertsCCost0
        '
        Me.txtDefSuplertsCCost0.Location = New System.Drawing.Point(130, 29)
        Me.txtDefSuplertsCCost0.Name = "txtDefSuplertsCCost0"
        Me.txtDefSuplertsCCost0.Size = New System.Drawing.Size(63, 20)
        Me.txtDefSuplertsCCost0.TabIndex = 11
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
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(114, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(54, 13)
        Me.Label30.TabIndex = 3
        Me.Label30.Tag = "C. Cost{ES}C. Coste"
        Me.Label30.Text = "C. Cost"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagSuplertsImport0
        '
        Me.txtTagSuplertsImport0.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagSuplertsImport0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagSuplertsImport0.Location = New System.Drawing.Point(28, 30)
        Me.txtTagSuplertsImport0.MaxLength = 50
        Me.txtTagSuplertsImport0.Name = "txtTagSuplertsImport0"
        Me.txtTagSuplertsImport0.Size = New System.Drawing.Size(70, 20)
        Me.txtTagSuplertsImport0.TabIndex = 9
        Me.txtTagSuplertsImport0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Navy
        Me.Label31.Location = New System.Drawing.Point(6, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(67, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Tag = "Import{ES}Importe"
        Me.Label31.Text = "Import"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpDadesFiscals
        '
        Me.grpDadesFiscals.Controls.Add(Me.txtTagCarrer)
        Me.grpDadesFiscals.Controls.Add(Me.Label19)
        Me.grpDadesFiscals.Controls.Add(Me.txtTagPaís)
        Me.grpDadesFiscals.Controls.Add(Me.txtTagCodiPostal)
        Me.grpDadesFiscals.Controls.Add(Me.Label20)
        Me.grpDadesFiscals.Controls.Add(Me.Label21)
        Me.grpDadesFiscals.Controls.Add(Me.Label22)
        Me.grpDadesFiscals.Controls.Add(Me.txtTagPoblació)
        Me.grpDadesFiscals.ForeColor = System.Drawing.Color.Navy
        Me.grpDadesFiscals.Location = New System.Drawing.Point(224, 119)
        Me.grpDadesFiscals.Name = "grpDadesFiscals"
        Me.grpDadesFiscals.Size = New System.Drawing.Size(192, 113)
        Me.grpDadesFiscals.TabIndex = 3
        Me.grpDadesFiscals.TabStop = False
        Me.grpDadesFiscals.Tag = "Altres dades fiscals{ES}Otros datos fiscales"
        Me.grpDadesFiscals.Text = "Altres dades fiscals"
        '
        'txtTagCarrer
        '
        Me.txtTagCarrer.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagCarrer.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagCarrer.Location = New System.Drawing.Point(94, 16)
        Me.txtTagCarrer.MaxLength = 50
        Me.txtTagCarrer.Name = "txtTagCarrer"
        Me.txtTagCarrer.Size = New System.Drawing.Size(87, 20)
        Me.txtTagCarrer.TabIndex = 1
        Me.txtTagCarrer.Text = "Address"
        Me.txtTagCarrer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(3, 61)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(85, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Tag = "3020.115"
        Me.Label19.Text = "Codi postal"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTagPaís
        '
        Me.txtTagPaís.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagPaís.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagPaís.Location = New System.Drawing.Point(94, 79)
        Me.txtTagPaís.MaxLength = 50
        Me.txtTagPaís.Name = "txtTagPaís"
        Me.txtTagPaís.Size = New System.Drawing.Size(87, 20)
        Me.txtTagPaís.TabIndex = 7
        Me.txtTagPaís.Text = "CountryCode"
        Me.txtTagPaís.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagCodiPostal
        '
        Me.txtTagCodiPostal.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagCodiPostal.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagCodiPostal.Location = New System.Drawing.Point(94, 58)
        Me.txtTagCodiPostal.MaxLength = 50
        Me.txtTagCodiPostal.Name = "txtTagCodiPostal"
        Me.txtTagCodiPostal.Size = New System.Drawing.Size(87, 20)
        Me.txtTagCodiPostal.TabIndex = 5
        Me.txtTagCodiPostal.Text = "PostCode"
        Me.txtTagCodiPostal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(3, 82)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Tag = ""
        Me.Label20.Text = "Cod.País ISO (ES, FR, DE, ...)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(3, 19)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(85, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Tag = "3020.113"
        Me.Label21.Text = "Carrer"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(3, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Tag = "3020.114"
        Me.Label22.Text = "Població"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTagPoblació
        '
        Me.txtTagPoblació.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagPoblació.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagPoblació.Location = New System.Drawing.Point(94, 37)
        Me.txtTagPoblació.MaxLength = 50
        Me.txtTagPoblació.Name = "txtTagPoblació"
        Me.txtTagPoblació.Size = New System.Drawing.Size(87, 20)
        Me.txtTagPoblació.TabIndex = 3
        Me.txtTagPoblació.Text = "Town"
        Me.txtTagPoblació.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpBasic2
        '
        Me.grpBasic2.Controls.Add(Me.txtTagDescripció)
        Me.grpBasic2.Controls.Add(Me.lblDataVencim)
        Me.grpBasic2.Controls.Add(Me.txtTagIBAN)
        Me.grpBasic2.Controls.Add(Me.txtTagDataVencim)
        Me.grpBasic2.Controls.Add(Me.lblIBAN)
        Me.grpBasic2.Controls.Add(Me.Label8)
        Me.grpBasic2.Controls.Add(Me.Label12)
        Me.grpBasic2.Controls.Add(Me.txtTagTotalFra)
        Me.grpBasic2.Location = New System.Drawing.Point(224, 14)
        Me.grpBasic2.Name = "grpBasic2"
        Me.grpBasic2.Size = New System.Drawing.Size(189, 95)
        Me.grpBasic2.TabIndex = 2
        Me.grpBasic2.TabStop = False
        '
        'txtTagDescripció
        '
        Me.txtTagDescripció.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagDescripció.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagDescripció.Location = New System.Drawing.Point(73, 8)
        Me.txtTagDescripció.MaxLength = 50
        Me.txtTagDescripció.Name = "txtTagDescripció"
        Me.txtTagDescripció.Size = New System.Drawing.Size(108, 20)
        Me.txtTagDescripció.TabIndex = 1
        Me.txtTagDescripció.Text = "ItemDescription"
        Me.txtTagDescripció.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDataVencim
        '
        Me.lblDataVencim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataVencim.ForeColor = System.Drawing.Color.Navy
        Me.lblDataVencim.Location = New System.Drawing.Point(7, 53)
        Me.lblDataVencim.Name = "lblDataVencim"
        Me.lblDataVencim.Size = New System.Drawing.Size(60, 13)
        Me.lblDataVencim.TabIndex = 4
        Me.lblDataVencim.Tag = "Data de venciment{ES}Fecha de vencimiento"
        Me.lblDataVencim.Text = "Data venc."
        Me.lblDataVencim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTagIBAN
        '
        Me.txtTagIBAN.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagIBAN.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagIBAN.Location = New System.Drawing.Point(73, 71)
        Me.txtTagIBAN.MaxLength = 50
        Me.txtTagIBAN.Name = "txtTagIBAN"
        Me.txtTagIBAN.Size = New System.Drawing.Size(108, 20)
        Me.txtTagIBAN.TabIndex = 7
        Me.txtTagIBAN.Text = "IBAN"
        Me.txtTagIBAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagDataVencim
        '
        Me.txtTagDataVencim.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagDataVencim.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagDataVencim.Location = New System.Drawing.Point(73, 50)
        Me.txtTagDataVencim.MaxLength = 50
        Me.txtTagDataVencim.Name = "txtTagDataVencim"
        Me.txtTagDataVencim.Size = New System.Drawing.Size(108, 20)
        Me.txtTagDataVencim.TabIndex = 5
        Me.txtTagDataVencim.Text = "TransactionDate"
        Me.txtTagDataVencim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIBAN
        '
        Me.lblIBAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIBAN.ForeColor = System.Drawing.Color.Navy
        Me.lblIBAN.Location = New System.Drawing.Point(7, 74)
        Me.lblIBAN.Name = "lblIBAN"
        Me.lblIBAN.Size = New System.Drawing.Size(60, 13)
        Me.lblIBAN.TabIndex = 6
        Me.lblIBAN.Tag = "IBAN{ES}IBAN"
        Me.lblIBAN.Text = "IBAN"
        Me.lblIBAN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(4, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Tag = "Concepte{ES}Concepto"
        Me.Label8.Text = "Concepte"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(7, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Tag = "Import total factura{ES}Importe total factura"
        Me.Label12.Text = "Import total factura"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTagTotalFra
        '
        Me.txtTagTotalFra.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagTotalFra.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagTotalFra.Location = New System.Drawing.Point(73, 29)
        Me.txtTagTotalFra.MaxLength = 50
        Me.txtTagTotalFra.Name = "txtTagTotalFra"
        Me.txtTagTotalFra.Size = New System.Drawing.Size(108, 20)
        Me.txtTagTotalFra.TabIndex = 3
        Me.txtTagTotalFra.Text = "InvoiceTotal"
        Me.txtTagTotalFra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpBàsic
        '
        Me.grpBàsic.Controls.Add(Me.Label23)
        Me.grpBàsic.Controls.Add(Me.txtTagDataAss)
        Me.grpBàsic.Controls.Add(Me.txtTagSèrie)
        Me.grpBàsic.Controls.Add(Me.lblSèrie)
        Me.grpBàsic.Controls.Add(Me.Label7)
        Me.grpBàsic.Controls.Add(Me.txtTagCliProNif)
        Me.grpBàsic.Controls.Add(Me.Label9)
        Me.grpBàsic.Controls.Add(Me.lblCliProNif)
        Me.grpBàsic.Controls.Add(Me.txtTagCliProNom)
        Me.grpBàsic.Controls.Add(Me.txtTagDataFra)
        Me.grpBàsic.Controls.Add(Me.lblCliProNom)
        Me.grpBàsic.Controls.Add(Me.txtTagNúmFra)
        Me.grpBàsic.Location = New System.Drawing.Point(3, 14)
        Me.grpBàsic.Name = "grpBàsic"
        Me.grpBàsic.Size = New System.Drawing.Size(215, 149)
        Me.grpBàsic.TabIndex = 1
        Me.grpBàsic.TabStop = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(6, 81)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(114, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Tag = "Data d'assentament{ES}Fecha de asiento"
        Me.Label23.Text = "Data d'assentament"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTagDataAss
        '
        Me.txtTagDataAss.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTagDataAss.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagDataAss.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagDataAss.Location = New System.Drawing.Point(125, 78)
        Me.txtTagDataAss.MaxLength = 50
        Me.txtTagDataAss.Name = "txtTagDataAss"
        Me.txtTagDataAss.Size = New System.Drawing.Size(84, 20)
        Me.txtTagDataAss.TabIndex = 7
        Me.txtTagDataAss.Text = "IssueDate"
        Me.txtTagDataAss.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagSèrie
        '
        Me.txtTagSèrie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTagSèrie.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagSèrie.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagSèrie.Location = New System.Drawing.Point(125, 34)
        Me.txtTagSèrie.MaxLength = 50
        Me.txtTagSèrie.Name = "txtTagSèrie"
        Me.txtTagSèrie.Size = New System.Drawing.Size(84, 20)
        Me.txtTagSèrie.TabIndex = 3
        Me.txtTagSèrie.Text = "InvoiceSeriesCode"
        Me.txtTagSèrie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSèrie
        '
        Me.lblSèrie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSèrie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSèrie.ForeColor = System.Drawing.Color.Navy
        Me.lblSèrie.Location = New System.Drawing.Point(81, 37)
        Me.lblSèrie.Name = "lblSèrie"
        Me.lblSèrie.Size = New System.Drawing.Size(37, 13)
        Me.lblSèrie.TabIndex = 2
        Me.lblSèrie.Tag = "Sèrie{ES}Serie"
        Me.lblSèrie.Text = "Sèrie"
        Me.lblSèrie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(36, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = ""
        Me.Label7.Text = "Núm.de factura"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTagCliProNif
        '
        Me.txtTagCliProNif.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTagCliProNif.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagCliProNif.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagCliProNif.Location = New System.Drawing.Point(125, 122)
        Me.txtTagCliProNif.MaxLength = 50
        Me.txtTagCliProNif.Name = "txtTagCliProNif"
        Me.txtTagCliProNif.Size = New System.Drawing.Size(84, 20)
        Me.txtTagCliProNif.TabIndex = 13
        Me.txtTagCliProNif.Text = "TaxIdentificationNumber"
        Me.txtTagCliProNif.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(5, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Tag = "Data exp. factura{ES}Fecha exp. factura"
        Me.Label9.Text = "Data d'expedició factura"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCliProNif
        '
        Me.lblCliProNif.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCliProNif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliProNif.ForeColor = System.Drawing.Color.Navy
        Me.lblCliProNif.Location = New System.Drawing.Point(35, 126)
        Me.lblCliProNif.Name = "lblCliProNif"
        Me.lblCliProNif.Size = New System.Drawing.Size(83, 13)
        Me.lblCliProNif.TabIndex = 12
        Me.lblCliProNif.Tag = ""
        Me.lblCliProNif.Text = "NIF"
        Me.lblCliProNif.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTagCliProNom
        '
        Me.txtTagCliProNom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTagCliProNom.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagCliProNom.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagCliProNom.Location = New System.Drawing.Point(125, 100)
        Me.txtTagCliProNom.MaxLength = 50
        Me.txtTagCliProNom.Name = "txtTagCliProNom"
        Me.txtTagCliProNom.Size = New System.Drawing.Size(84, 20)
        Me.txtTagCliProNom.TabIndex = 11
        Me.txtTagCliProNom.Text = "CorporateName"
        Me.txtTagCliProNom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagDataFra
        '
        Me.txtTagDataFra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTagDataFra.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagDataFra.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagDataFra.Location = New System.Drawing.Point(125, 56)
        Me.txtTagDataFra.MaxLength = 50
        Me.txtTagDataFra.Name = "txtTagDataFra"
        Me.txtTagDataFra.Size = New System.Drawing.Size(84, 20)
        Me.txtTagDataFra.TabIndex = 5
        Me.txtTagDataFra.Text = "TransactionDate"
        Me.txtTagDataFra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCliProNom
        '
        Me.lblCliProNom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCliProNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliProNom.ForeColor = System.Drawing.Color.Navy
        Me.lblCliProNom.Location = New System.Drawing.Point(35, 103)
        Me.lblCliProNom.Name = "lblCliProNom"
        Me.lblCliProNom.Size = New System.Drawing.Size(83, 13)
        Me.lblCliProNom.TabIndex = 10
        Me.lblCliProNom.Tag = ""
        Me.lblCliProNom.Text = "Nom CliPro"
        Me.lblCliProNom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTagNúmFra
        '
        Me.txtTagNúmFra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTagNúmFra.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagNúmFra.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagNúmFra.Location = New System.Drawing.Point(125, 12)
        Me.txtTagNúmFra.MaxLength = 50
        Me.txtTagNúmFra.Name = "txtTagNúmFra"
        Me.txtTagNúmFra.Size = New System.Drawing.Size(84, 20)
        Me.txtTagNúmFra.TabIndex = 1
        Me.txtTagNúmFra.Text = "BatchIdentifier"
        Me.txtTagNúmFra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpIva
        '
        Me.grpIva.Controls.Add(Me.Label41)
        Me.grpIva.Controls.Add(Me.Label40)
        Me.grpIva.Controls.Add(Me.Label29)
        Me.grpIva.Controls.Add(Me.Label27)
        Me.grpIva.Controls.Add(Me.Label18)
        Me.grpIva.Controls.Add(Me.Label17)
        Me.grpIva.Controls.Add(Me.Label16)
        Me.grpIva.Controls.Add(Me.btnSeleccionaIvaCompte7)
        Me.grpIva.Controls.Add(Me.txtSeleccionaIvaCompte7)
        Me.grpIva.Controls.Add(Me.numIvaPerc6)
        Me.grpIva.Controls.Add(Me.Label14)
        Me.grpIva.Controls.Add(Me.numIvaPerc5)
        Me.grpIva.Controls.Add(Me.Label11)
        Me.grpIva.Controls.Add(Me.numIvaPerc4)
        Me.grpIva.Controls.Add(Me.Label6)
        Me.grpIva.Controls.Add(Me.numIvaPerc3)
        Me.grpIva.Controls.Add(Me.Label5)
        Me.grpIva.Controls.Add(Me.numIvaPerc2)
        Me.grpIva.Controls.Add(Me.Label4)
        Me.grpIva.Controls.Add(Me.numIvaPerc1)
        Me.grpIva.Controls.Add(Me.btnSeleccionaIvaCompte5)
        Me.grpIva.Controls.Add(Me.txtSeleccionaIvaCompte5)
        Me.grpIva.Controls.Add(Me.btnSeleccionaIvaCompte6)
        Me.grpIva.Controls.Add(Me.txtSeleccionaIvaCompte6)
        Me.grpIva.Controls.Add(Me.btnSeleccionaIvaCompte4)
        Me.grpIva.Controls.Add(Me.txtSeleccionaIvaCompte4)
        Me.grpIva.Controls.Add(Me.btnSeleccionaIvaCompte3)
        Me.grpIva.Controls.Add(Me.txtSeleccionaIvaCompte3)
        Me.grpIva.Controls.Add(Me.btnSeleccionaIvaCompte2)
        Me.grpIva.Controls.Add(Me.btnSeleccionaIvaCompte1)
        Me.grpIva.Controls.Add(Me.txtSeleccionaIvaCompte2)
        Me.grpIva.Controls.Add(Me.txtSeleccionaIvaCompte1)
        Me.grpIva.Controls.Add(Me.txtTagIvaClave)
        Me.grpIva.Controls.Add(Me.lblClave)
        Me.grpIva.Controls.Add(Me.Label13)
        Me.grpIva.Controls.Add(Me.lblIvaBase)
        Me.grpIva.Controls.Add(Me.txtTagIvaQuota)
        Me.grpIva.Controls.Add(Me.txtTagIvaBase)
        Me.grpIva.Controls.Add(Me.lblIvaQuota)
        Me.grpIva.Controls.Add(Me.lblIvaPerc)
        Me.grpIva.Controls.Add(Me.txtTagIvaPerc)
        Me.grpIva.ForeColor = System.Drawing.Color.Navy
        Me.grpIva.Location = New System.Drawing.Point(419, 159)
        Me.grpIva.Name = "grpIva"
        Me.grpIva.Size = New System.Drawing.Size(926, 73)
        Me.grpIva.TabIndex = 5
        Me.grpIva.TabStop = False
        Me.grpIva.Text = "Iva"
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Navy
        Me.Label41.Location = New System.Drawing.Point(765, 23)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(88, 13)
        Me.Label41.TabIndex = 179
        Me.Label41.Tag = "Compte Genreal{ES}Cuenta General"
        Me.Label41.Text = "Compte General"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Navy
        Me.Label40.Location = New System.Drawing.Point(675, 12)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(65, 13)
        Me.Label40.TabIndex = 178
        Me.Label40.Tag = "Compte 6{ES}Cuenta 6"
        Me.Label40.Text = "Compte 6"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(583, 12)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 13)
        Me.Label29.TabIndex = 177
        Me.Label29.Tag = "Compte 5{ES}Cuenta 5"
        Me.Label29.Text = "Compte 5"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(494, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 13)
        Me.Label27.TabIndex = 176
        Me.Label27.Tag = "Compte 4{ES}Cuenta 4"
        Me.Label27.Text = "Compte 4"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(402, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 175
        Me.Label18.Tag = "Compte 3{ES}Cuenta 3"
        Me.Label18.Text = "Compte 3"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(311, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 13)
        Me.Label17.TabIndex = 174
        Me.Label17.Tag = "Compte 2{ES}Cuenta 2"
        Me.Label17.Text = "Compte 2"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(220, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 13)
        Me.Label16.TabIndex = 173
        Me.Label16.Tag = "Compte 1{ES}Cuenta 1"
        Me.Label16.Text = "Compte 1"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSeleccionaIvaCompte7
        '
        Me.btnSeleccionaIvaCompte7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSeleccionaIvaCompte7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionaIvaCompte7.Image = CType(resources.GetObject("btnSeleccionaIvaCompte7.Image"), System.Drawing.Image)
        Me.btnSeleccionaIvaCompte7.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionaIvaCompte7.Location = New System.Drawing.Point(831, 39)
        Me.btnSeleccionaIvaCompte7.Name = "btnSeleccionaIvaCompte7"
        Me.btnSeleccionaIvaCompte7.Size = New System.Drawing.Size(22, 20)
        Me.btnSeleccionaIvaCompte7.TabIndex = 170
        Me.btnSeleccionaIvaCompte7.UseVisualStyleBackColor = True
        '
        'txtSeleccionaIvaCompte7
        '
        Me.txtSeleccionaIvaCompte7.Location = New System.Drawing.Point(768, 39)
        Me.txtSeleccionaIvaCompte7.Name = "txtSeleccionaIvaCompte7"
        Me.txtSeleccionaIvaCompte7.Size = New System.Drawing.Size(63, 20)
        Me.txtSeleccionaIvaCompte7.TabIndex = 169
        '
        'numIvaPerc6
        '
        Me.numIvaPerc6.DecimalPlaces = 2
        Me.numIvaPerc6.Location = New System.Drawing.Point(677, 28)
        Me.numIvaPerc6.Name = "numIvaPerc6"
        Me.numIvaPerc6.Size = New System.Drawing.Size(63, 20)
        Me.numIvaPerc6.TabIndex = 168
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(746, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 13)
        Me.Label14.TabIndex = 167
        Me.Label14.Tag = ""
        Me.Label14.Text = "%"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numIvaPerc5
        '
        Me.numIvaPerc5.DecimalPlaces = 2
        Me.numIvaPerc5.Location = New System.Drawing.Point(586, 28)
        Me.numIvaPerc5.Name = "numIvaPerc5"
        Me.numIvaPerc5.Size = New System.Drawing.Size(63, 20)
        Me.numIvaPerc5.TabIndex = 166
        Me.numIvaPerc5.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(655, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 165
        Me.Label11.Tag = ""
        Me.Label11.Text = "%"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numIvaPerc4
        '
        Me.numIvaPerc4.DecimalPlaces = 2
        Me.numIvaPerc4.Location = New System.Drawing.Point(497, 28)
        Me.numIvaPerc4.Name = "numIvaPerc4"
        Me.numIvaPerc4.Size = New System.Drawing.Size(63, 20)
        Me.numIvaPerc4.TabIndex = 164
        Me.numIvaPerc4.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(566, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 163
        Me.Label6.Tag = ""
        Me.Label6.Text = "%"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numIvaPerc3
        '
        Me.numIvaPerc3.DecimalPlaces = 2
        Me.numIvaPerc3.Location = New System.Drawing.Point(404, 28)
        Me.numIvaPerc3.Name = "numIvaPerc3"
        Me.numIvaPerc3.Size = New System.Drawing.Size(63, 20)
        Me.numIvaPerc3.TabIndex = 162
        Me.numIvaPerc3.Value = New Decimal(New Integer() {750, 0, 0, 131072})
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(473, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 161
        Me.Label5.Tag = ""
        Me.Label5.Text = "%"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numIvaPerc2
        '
        Me.numIvaPerc2.DecimalPlaces = 2
        Me.numIvaPerc2.Location = New System.Drawing.Point(313, 28)
        Me.numIvaPerc2.Name = "numIvaPerc2"
        Me.numIvaPerc2.Size = New System.Drawing.Size(63, 20)
        Me.numIvaPerc2.TabIndex = 55
        Me.numIvaPerc2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(382, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 54
        Me.Label4.Tag = ""
        Me.Label4.Text = "%"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numIvaPerc1
        '
        Me.numIvaPerc1.DecimalPlaces = 2
        Me.numIvaPerc1.Location = New System.Drawing.Point(222, 28)
        Me.numIvaPerc1.Name = "numIvaPerc1"
        Me.numIvaPerc1.Size = New System.Drawing.Size(63, 20)
        Me.numIvaPerc1.TabIndex = 53
        Me.numIvaPerc1.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'btnSeleccionaIvaCompte5
        '
        Me.btnSeleccionaIvaCompte5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSeleccionaIvaCompte5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionaIvaCompte5.Image = CType(resources.GetObject("btnSeleccionaIvaCompte5.Image"), System.Drawing.Image)
        Me.btnSeleccionaIvaCompte5.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionaIvaCompte5.Location = New System.Drawing.Point(649, 49)
        Me.btnSeleccionaIvaCompte5.Name = "btnSeleccionaIvaCompte5"
        Me.btnSeleccionaIvaCompte5.Size = New System.Drawing.Size(22, 20)
        Me.btnSeleccionaIvaCompte5.TabIndex = 52
        Me.btnSeleccionaIvaCompte5.UseVisualStyleBackColor = True
        '
        'txtSeleccionaIvaCompte5
        '
        Me.txtSeleccionaIvaCompte5.Location = New System.Drawing.Point(586, 49)
        Me.txtSeleccionaIvaCompte5.Name = "txtSeleccionaIvaCompte5"
        Me.txtSeleccionaIvaCompte5.Size = New System.Drawing.Size(63, 20)
        Me.txtSeleccionaIvaCompte5.TabIndex = 51
        '
        'btnSeleccionaIvaCompte6
        '
        Me.btnSeleccionaIvaCompte6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSeleccionaIvaCompte6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionaIvaCompte6.Image = CType(resources.GetObject("btnSeleccionaIvaCompte6.Image"), System.Drawing.Image)
        Me.btnSeleccionaIvaCompte6.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionaIvaCompte6.Location = New System.Drawing.Point(740, 49)
        Me.btnSeleccionaIvaCompte6.Name = "btnSeleccionaIvaCompte6"
        Me.btnSeleccionaIvaCompte6.Size = New System.Drawing.Size(22, 20)
        Me.btnSeleccionaIvaCompte6.TabIndex = 49
        Me.btnSeleccionaIvaCompte6.UseVisualStyleBackColor = True
        '
        'txtSeleccionaIvaCompte6
        '
        Me.txtSeleccionaIvaCompte6.Location = New System.Drawing.Point(677, 49)
        Me.txtSeleccionaIvaCompte6.Name = "txtSeleccionaIvaCompte6"
        Me.txtSeleccionaIvaCompte6.Size = New System.Drawing.Size(63, 20)
        Me.txtSeleccionaIvaCompte6.TabIndex = 48
        '
        'btnSeleccionaIvaCompte4
        '
        Me.btnSeleccionaIvaCompte4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSeleccionaIvaCompte4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionaIvaCompte4.Image = CType(resources.GetObject("btnSeleccionaIvaCompte4.Image"), System.Drawing.Image)
        Me.btnSeleccionaIvaCompte4.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionaIvaCompte4.Location = New System.Drawing.Point(558, 49)
        Me.btnSeleccionaIvaCompte4.Name = "btnSeleccionaIvaCompte4"
        Me.btnSeleccionaIvaCompte4.Size = New System.Drawing.Size(22, 20)
        Me.btnSeleccionaIvaCompte4.TabIndex = 41
        Me.btnSeleccionaIvaCompte4.UseVisualStyleBackColor = True
        '
        'txtSeleccionaIvaCompte4
        '
        Me.txtSeleccionaIvaCompte4.Location = New System.Drawing.Point(495, 49)
        Me.txtSeleccionaIvaCompte4.Name = "txtSeleccionaIvaCompte4"
        Me.txtSeleccionaIvaCompte4.Size = New System.Drawing.Size(63, 20)
        Me.txtSeleccionaIvaCompte4.TabIndex = 40
        '
        'btnSeleccionaIvaCompte3
        '
        Me.btnSeleccionaIvaCompte3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSeleccionaIvaCompte3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionaIvaCompte3.Image = CType(resources.GetObject("btnSeleccionaIvaCompte3.Image"), System.Drawing.Image)
        Me.btnSeleccionaIvaCompte3.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionaIvaCompte3.Location = New System.Drawing.Point(467, 49)
        Me.btnSeleccionaIvaCompte3.Name = "btnSeleccionaIvaCompte3"
        Me.btnSeleccionaIvaCompte3.Size = New System.Drawing.Size(22, 20)
        Me.btnSeleccionaIvaCompte3.TabIndex = 39
        Me.btnSeleccionaIvaCompte3.UseVisualStyleBackColor = True
        '
        'txtSeleccionaIvaCompte3
        '
        Me.txtSeleccionaIvaCompte3.Location = New System.Drawing.Point(404, 49)
        Me.txtSeleccionaIvaCompte3.Name = "txtSeleccionaIvaCompte3"
        Me.txtSeleccionaIvaCompte3.Size = New System.Drawing.Size(63, 20)
        Me.txtSeleccionaIvaCompte3.TabIndex = 38
        '
        'btnSeleccionaIvaCompte2
        '
        Me.btnSeleccionaIvaCompte2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSeleccionaIvaCompte2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionaIvaCompte2.Image = CType(resources.GetObject("btnSeleccionaIvaCompte2.Image"), System.Drawing.Image)
        Me.btnSeleccionaIvaCompte2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionaIvaCompte2.Location = New System.Drawing.Point(376, 49)
        Me.btnSeleccionaIvaCompte2.Name = "btnSeleccionaIvaCompte2"
        Me.btnSeleccionaIvaCompte2.Size = New System.Drawing.Size(22, 20)
        Me.btnSeleccionaIvaCompte2.TabIndex = 37
        Me.btnSeleccionaIvaCompte2.UseVisualStyleBackColor = True
        '
        'btnSeleccionaIvaCompte1
        '
        Me.btnSeleccionaIvaCompte1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSeleccionaIvaCompte1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionaIvaCompte1.Image = CType(resources.GetObject("btnSeleccionaIvaCompte1.Image"), System.Drawing.Image)
        Me.btnSeleccionaIvaCompte1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionaIvaCompte1.Location = New System.Drawing.Point(285, 49)
        Me.btnSeleccionaIvaCompte1.Name = "btnSeleccionaIvaCompte1"
        Me.btnSeleccionaIvaCompte1.Size = New System.Drawing.Size(22, 20)
        Me.btnSeleccionaIvaCompte1.TabIndex = 38
        Me.btnSeleccionaIvaCompte1.UseVisualStyleBackColor = True
        '
        'txtSeleccionaIvaCompte2
        '
        Me.txtSeleccionaIvaCompte2.Location = New System.Drawing.Point(313, 49)
        Me.txtSeleccionaIvaCompte2.Name = "txtSeleccionaIvaCompte2"
        Me.txtSeleccionaIvaCompte2.Size = New System.Drawing.Size(63, 20)
        Me.txtSeleccionaIvaCompte2.TabIndex = 36
        '
        'txtSeleccionaIvaCompte1
        '
        Me.txtSeleccionaIvaCompte1.Location = New System.Drawing.Point(222, 49)
        Me.txtSeleccionaIvaCompte1.Name = "txtSeleccionaIvaCompte1"
        Me.txtSeleccionaIvaCompte1.Size = New System.Drawing.Size(63, 20)
        Me.txtSeleccionaIvaCompte1.TabIndex = 37
        '
        'txtTagIvaClave
        '
        Me.txtTagIvaClave.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagIvaClave.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagIvaClave.Location = New System.Drawing.Point(872, 39)
        Me.txtTagIvaClave.MaxLength = 50
        Me.txtTagIvaClave.Name = "txtTagIvaClave"
        Me.txtTagIvaClave.Size = New System.Drawing.Size(51, 20)
        Me.txtTagIvaClave.TabIndex = 27
        Me.txtTagIvaClave.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblClave
        '
        Me.lblClave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClave.ForeColor = System.Drawing.Color.Navy
        Me.lblClave.Location = New System.Drawing.Point(860, 13)
        Me.lblClave.Name = "lblClave"
        Me.lblClave.Size = New System.Drawing.Size(49, 26)
        Me.lblClave.TabIndex = 26
        Me.lblClave.Tag = "Clave Oper.{ES}Clave Oper."
        Me.lblClave.Text = "Clave Oper."
        Me.lblClave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(291, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Tag = ""
        Me.Label13.Text = "%"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIvaBase
        '
        Me.lblIvaBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIvaBase.ForeColor = System.Drawing.Color.Navy
        Me.lblIvaBase.Location = New System.Drawing.Point(5, 20)
        Me.lblIvaBase.Name = "lblIvaBase"
        Me.lblIvaBase.Size = New System.Drawing.Size(64, 26)
        Me.lblIvaBase.TabIndex = 2
        Me.lblIvaBase.Tag = "Base imposable{ES}Base imponible"
        Me.lblIvaBase.Text = "Base imposable"
        Me.lblIvaBase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagIvaQuota
        '
        Me.txtTagIvaQuota.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagIvaQuota.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagIvaQuota.Location = New System.Drawing.Point(138, 49)
        Me.txtTagIvaQuota.MaxLength = 50
        Me.txtTagIvaQuota.Name = "txtTagIvaQuota"
        Me.txtTagIvaQuota.Size = New System.Drawing.Size(51, 20)
        Me.txtTagIvaQuota.TabIndex = 11
        Me.txtTagIvaQuota.Text = "TotalAmount"
        Me.txtTagIvaQuota.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagIvaBase
        '
        Me.txtTagIvaBase.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagIvaBase.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagIvaBase.Location = New System.Drawing.Point(13, 49)
        Me.txtTagIvaBase.MaxLength = 50
        Me.txtTagIvaBase.Name = "txtTagIvaBase"
        Me.txtTagIvaBase.Size = New System.Drawing.Size(51, 20)
        Me.txtTagIvaBase.TabIndex = 9
        Me.txtTagIvaBase.Text = "TotalAmount"
        Me.txtTagIvaBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIvaQuota
        '
        Me.lblIvaQuota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIvaQuota.ForeColor = System.Drawing.Color.Navy
        Me.lblIvaQuota.Location = New System.Drawing.Point(123, 23)
        Me.lblIvaQuota.Name = "lblIvaQuota"
        Me.lblIvaQuota.Size = New System.Drawing.Size(52, 26)
        Me.lblIvaQuota.TabIndex = 4
        Me.lblIvaQuota.Tag = "Quota Iva{ES}Cuota Iva"
        Me.lblIvaQuota.Text = "Quota Iva"
        Me.lblIvaQuota.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIvaPerc
        '
        Me.lblIvaPerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIvaPerc.ForeColor = System.Drawing.Color.Navy
        Me.lblIvaPerc.Location = New System.Drawing.Point(61, 23)
        Me.lblIvaPerc.Name = "lblIvaPerc"
        Me.lblIvaPerc.Size = New System.Drawing.Size(52, 26)
        Me.lblIvaPerc.TabIndex = 3
        Me.lblIvaPerc.Tag = "Tipus %Iva{ES}Tipo %Iva"
        Me.lblIvaPerc.Text = "Tipus %Iva"
        Me.lblIvaPerc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagIvaPerc
        '
        Me.txtTagIvaPerc.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagIvaPerc.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagIvaPerc.Location = New System.Drawing.Point(76, 49)
        Me.txtTagIvaPerc.MaxLength = 50
        Me.txtTagIvaPerc.Name = "txtTagIvaPerc"
        Me.txtTagIvaPerc.Size = New System.Drawing.Size(51, 20)
        Me.txtTagIvaPerc.TabIndex = 10
        Me.txtTagIvaPerc.Text = "TaxRate"
        Me.txtTagIvaPerc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpVenCom
        '
        Me.grpVenCom.Controls.Add(Me.btnTriaVenComCompte0)
        Me.grpVenCom.Controls.Add(Me.txtDefVenComCompte0)
        Me.grpVenCom.Controls.Add(Me.lblCompte)
        Me.grpVenCom.Controls.Add(Me.btnTriaCCost0)
        Me.grpVenCom.Controls.Add(Me.txtDefCCost0)
        Me.grpVenCom.Controls.Add(Me.lblCCost)
        Me.grpVenCom.Controls.Add(Me.txtTagVenComImport0)
        Me.grpVenCom.Controls.Add(Me.lblVenComImport)
        Me.grpVenCom.ForeColor = System.Drawing.Color.Navy
        Me.grpVenCom.Location = New System.Drawing.Point(419, 15)
        Me.grpVenCom.Name = "grpVenCom"
        Me.grpVenCom.Size = New System.Drawing.Size(314, 58)
        Me.grpVenCom.TabIndex = 4
        Me.grpVenCom.TabStop = False
        Me.grpVenCom.Tag = "Vendes/Compres{ES}Ventas/Compras"
        Me.grpVenCom.Text = "Vendes/Compres"
        '
        'btnTriaVenComCompte0
        '
        Me.btnTriaVenComCompte0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaVenComCompte0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaVenComCompte0.Image = CType(resources.GetObject("btnTriaVenComCompte0.Image"), System.Drawing.Image)
        Me.btnTriaVenComCompte0.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaVenComCompte0.Location = New System.Drawing.Point(69, 31)
        Me.btnTriaVenComCompte0.Name = "btnTriaVenComCompte0"
        Me.btnTriaVenComCompte0.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaVenComCompte0.TabIndex = 31
        Me.btnTriaVenComCompte0.UseVisualStyleBackColor = True
        '
        'txtDefVenComCompte0
        '
        Me.txtDefVenComCompte0.Location = New System.Drawing.Point(6, 32)
        Me.txtDefVenComCompte0.Name = "txtDefVenComCompte0"
        Me.txtDefVenComCompte0.Size = New System.Drawing.Size(63, 20)
        Me.txtDefVenComCompte0.TabIndex = 30
        '
        'lblCompte
        '
        Me.lblCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompte.ForeColor = System.Drawing.Color.Navy
        Me.lblCompte.Location = New System.Drawing.Point(3, 17)
        Me.lblCompte.Name = "lblCompte"
        Me.lblCompte.Size = New System.Drawing.Size(46, 13)
        Me.lblCompte.TabIndex = 29
        Me.lblCompte.Tag = "Compte{ES}Cuenta"
        Me.lblCompte.Text = "Compte"
        Me.lblCompte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTriaCCost0
        '
        Me.btnTriaCCost0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCCost0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCCost0.Image = CType(resources.GetObject("btnTriaCCost0.Image"), System.Drawing.Image)
        Me.btnTriaCCost0.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaCCost0.Location = New System.Drawing.Point(244, 31)
        Me.btnTriaCCost0.Name = "btnTriaCCost0"
        Me.btnTriaCCost0.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaCCost0.TabIndex = 12
        Me.btnTriaCCost0.UseVisualStyleBackColor = True
        '
        'txtDefCCost0
        '
        Me.txtDefCCost0.Location = New System.Drawing.Point(181, 32)
        Me.txtDefCCost0.Name = "txtDefCCost0"
        Me.txtDefCCost0.Size = New System.Drawing.Size(63, 20)
        Me.txtDefCCost0.TabIndex = 11
        '
        'lblCCost
        '
        Me.lblCCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCost.ForeColor = System.Drawing.Color.Navy
        Me.lblCCost.Location = New System.Drawing.Point(167, 16)
        Me.lblCCost.Name = "lblCCost"
        Me.lblCCost.Size = New System.Drawing.Size(54, 13)
        Me.lblCCost.TabIndex = 3
        Me.lblCCost.Tag = "C. Cost{ES}C. Coste"
        Me.lblCCost.Text = "C. Cost"
        Me.lblCCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTagVenComImport0
        '
        Me.txtTagVenComImport0.BackColor = System.Drawing.Color.LightCyan
        Me.txtTagVenComImport0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagVenComImport0.Location = New System.Drawing.Point(104, 32)
        Me.txtTagVenComImport0.MaxLength = 50
        Me.txtTagVenComImport0.Name = "txtTagVenComImport0"
        Me.txtTagVenComImport0.Size = New System.Drawing.Size(59, 20)
        Me.txtTagVenComImport0.TabIndex = 9
        Me.txtTagVenComImport0.Text = "TotalGrossAmount"
        Me.txtTagVenComImport0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblVenComImport
        '
        Me.lblVenComImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVenComImport.ForeColor = System.Drawing.Color.Navy
        Me.lblVenComImport.Location = New System.Drawing.Point(82, 17)
        Me.lblVenComImport.Name = "lblVenComImport"
        Me.lblVenComImport.Size = New System.Drawing.Size(67, 13)
        Me.lblVenComImport.TabIndex = 2
        Me.lblVenComImport.Tag = "Import{ES}Importe"
        Me.lblVenComImport.Text = "Import"
        Me.lblVenComImport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(427, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 151
        Me.Label3.Tag = "Diari destinació{ES}Diario destino"
        Me.Label3.Text = "Diari destinació"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pictVeureDocument
        '
        Me.pictVeureDocument.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictVeureDocument.Image = CType(resources.GetObject("pictVeureDocument.Image"), System.Drawing.Image)
        Me.pictVeureDocument.Location = New System.Drawing.Point(151, 1)
        Me.pictVeureDocument.Name = "pictVeureDocument"
        Me.pictVeureDocument.Size = New System.Drawing.Size(25, 22)
        Me.pictVeureDocument.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVeureDocument.TabIndex = 157
        Me.pictVeureDocument.TabStop = False
        '
        'btnTriaArxiu
        '
        Me.btnTriaArxiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiu.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiu.Location = New System.Drawing.Point(127, 1)
        Me.btnTriaArxiu.Name = "btnTriaArxiu"
        Me.btnTriaArxiu.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiu.TabIndex = 145
        Me.btnTriaArxiu.Tag = ""
        Me.btnTriaArxiu.UseVisualStyleBackColor = True
        '
        'txtArxiuXmlCamí
        '
        Me.txtArxiuXmlCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArxiuXmlCamí.Location = New System.Drawing.Point(179, 1)
        Me.txtArxiuXmlCamí.Name = "txtArxiuXmlCamí"
        Me.txtArxiuXmlCamí.ReadOnly = True
        Me.txtArxiuXmlCamí.Size = New System.Drawing.Size(1244, 20)
        Me.txtArxiuXmlCamí.TabIndex = 146
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 144
        Me.Label1.Tag = "Arxiu excel a importar{ES}Fichero excel a importar"
        Me.Label1.Text = "Arxiu excel a importar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboDiaris
        '
        Me.comboDiaris.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(517, 35)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(155, 22)
        Me.comboDiaris.TabIndex = 152
        '
        'btnGenerarAssentaments
        '
        Me.btnGenerarAssentaments.BackColor = System.Drawing.Color.Chartreuse
        Me.btnGenerarAssentaments.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnGenerarAssentaments.Location = New System.Drawing.Point(309, 38)
        Me.btnGenerarAssentaments.Name = "btnGenerarAssentaments"
        Me.btnGenerarAssentaments.Size = New System.Drawing.Size(101, 40)
        Me.btnGenerarAssentaments.TabIndex = 160
        Me.btnGenerarAssentaments.Tag = "Generar assentaments {ES}Generar asientos "
        Me.btnGenerarAssentaments.Text = "Generar assentaments "
        Me.btnGenerarAssentaments.UseVisualStyleBackColor = False
        '
        'frmImportarXmlFactures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1444, 659)
        Me.Controls.Add(Me.btnGenerarAssentaments)
        Me.Controls.Add(Me.grpTipusFactura)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnLlegirXML)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.grpDadesFull)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pictVeureDocument)
        Me.Controls.Add(Me.btnTriaArxiu)
        Me.Controls.Add(Me.txtArxiuXmlCamí)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.comboDiaris)
        Me.MinimumSize = New System.Drawing.Size(1460, 698)
        Me.Name = "frmImportarXmlFactures"
        Me.Text = "frmImportarXmlFactures"
        Me.grpTipusFactura.ResumeLayout(False)
        Me.grpTipusFactura.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDadesFull.ResumeLayout(False)
        Me.grpDadesFull.PerformLayout()
        Me.grpDescompte.ResumeLayout(False)
        Me.grpDescompte.PerformLayout()
        Me.grpRecEquiv.ResumeLayout(False)
        Me.grpRecEquiv.PerformLayout()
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
        CType(Me.numIvaPerc6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIvaPerc5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIvaPerc4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIvaPerc3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIvaPerc2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIvaPerc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVenCom.ResumeLayout(False)
        Me.grpVenCom.PerformLayout()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
