Partial Class frmCCCobrament
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCCobrament))
        Me.grpClient = New System.Windows.Forms.GroupBox
        Me.txtAsdDescripcióClient = New System.Windows.Forms.TextBox
        Me.lbl1 = New System.Windows.Forms.Label
        Me.lblClientNom = New System.Windows.Forms.Label
        Me.btnTriaClient = New System.Windows.Forms.Button
        Me.txtCobrCapClient = New System.Windows.Forms.TextBox
        Me.grpCaixa = New System.Windows.Forms.GroupBox
        Me.txtAsdDescripcióCaixa = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCaixaNom = New System.Windows.Forms.Label
        Me.btnTriaCaixa = New System.Windows.Forms.Button
        Me.txtCobrCapCaixa = New System.Windows.Forms.TextBox
        Me.dtpCobrCapData = New System.Windows.Forms.DateTimePicker
        Me.txtCobrCapId = New System.Windows.Forms.TextBox
        Me.lblData = New System.Windows.Forms.Label
        Me.lblNúmero = New System.Windows.Forms.Label
        Me.btnTriaDivisa = New System.Windows.Forms.Button
        Me.txtCobrCapDivisa = New System.Windows.Forms.TextBox
        Me.txtCobrCapImportDivisa = New System.Windows.Forms.TextBox
        Me.lblImpDivisa = New System.Windows.Forms.Label
        Me.lblMonedaActual = New System.Windows.Forms.Label
        Me.txtCobrCapImport = New System.Windows.Forms.TextBox
        Me.lblImport = New System.Windows.Forms.Label
        Me.grpTipus = New System.Windows.Forms.GroupBox
        Me.optTPV = New System.Windows.Forms.RadioButton
        Me.optRebutCobrament = New System.Windows.Forms.RadioButton
        Me.optPagaré = New System.Windows.Forms.RadioButton
        Me.optXec = New System.Windows.Forms.RadioButton
        Me.optTransferència = New System.Windows.Forms.RadioButton
        Me.optEfectiu = New System.Windows.Forms.RadioButton
        Me.grpXec = New System.Windows.Forms.GroupBox
        Me.txtXecDataValor = New System.Windows.Forms.TextBox
        Me.btnGuardarXec = New System.Windows.Forms.Button
        Me.txtXecObservacions = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtXecBanc = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtXecNúmero = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtXecId = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnConsultarAssentament = New System.Windows.Forms.Button
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.btnComptabilitzar = New System.Windows.Forms.Button
        Me.btnNouCobrament = New System.Windows.Forms.Button
        Me.btnEliminarCobrament = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.dgv1 = New System.Windows.Forms.DataGridView
        Me.dgv2 = New System.Windows.Forms.DataGridView
        Me.btnEliminarEfectePagar = New System.Windows.Forms.Button
        Me.btnNouEfectePagar = New System.Windows.Forms.Button
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtTotalDiv = New System.Windows.Forms.TextBox
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button
        Me.btnNouEfecte = New System.Windows.Forms.Button
        Me.btnParcial = New System.Windows.Forms.Button
        Me.btnEliminarEfecte = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblPendentDeComptabilitzar = New System.Windows.Forms.Label
        Me.grpClient.SuspendLayout()
        Me.grpCaixa.SuspendLayout()
        Me.grpTipus.SuspendLayout()
        Me.grpXec.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpClient
        '
        Me.grpClient.Controls.Add(Me.txtAsdDescripcióClient)
        Me.grpClient.Controls.Add(Me.lbl1)
        Me.grpClient.Controls.Add(Me.lblClientNom)
        Me.grpClient.Controls.Add(Me.btnTriaClient)
        Me.grpClient.Controls.Add(Me.txtCobrCapClient)
        Me.grpClient.ForeColor = System.Drawing.Color.Navy
        Me.grpClient.Location = New System.Drawing.Point(3, 5)
        Me.grpClient.Name = "grpClient"
        Me.grpClient.Size = New System.Drawing.Size(312, 83)
        Me.grpClient.TabIndex = 0
        Me.grpClient.TabStop = False
        Me.grpClient.Tag = "42"
        Me.grpClient.Text = "Client"
        '
        'txtAsdDescripcióClient
        '
        Me.txtAsdDescripcióClient.Location = New System.Drawing.Point(6, 57)
        Me.txtAsdDescripcióClient.MaxLength = 35
        Me.txtAsdDescripcióClient.Name = "txtAsdDescripcióClient"
        Me.txtAsdDescripcióClient.Size = New System.Drawing.Size(300, 20)
        Me.txtAsdDescripcióClient.TabIndex = 4
        '
        'lbl1
        '
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.Navy
        Me.lbl1.Location = New System.Drawing.Point(5, 41)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(154, 13)
        Me.lbl1.TabIndex = 3
        Me.lbl1.Tag = "Descripció de l'assentament{ES}Descripción del asiento"
        Me.lbl1.Text = "Descripció de l'assentament"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblClientNom
        '
        Me.lblClientNom.AutoSize = True
        Me.lblClientNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClientNom.ForeColor = System.Drawing.Color.Navy
        Me.lblClientNom.Location = New System.Drawing.Point(94, 18)
        Me.lblClientNom.Name = "lblClientNom"
        Me.lblClientNom.Size = New System.Drawing.Size(13, 13)
        Me.lblClientNom.TabIndex = 2
        Me.lblClientNom.Tag = ""
        Me.lblClientNom.Text = "_"
        '
        'btnTriaClient
        '
        Me.btnTriaClient.AutoSize = True
        Me.btnTriaClient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaClient.Image = CType(resources.GetObject("btnTriaClient.Image"), System.Drawing.Image)
        Me.btnTriaClient.Location = New System.Drawing.Point(69, 14)
        Me.btnTriaClient.Name = "btnTriaClient"
        Me.btnTriaClient.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaClient.TabIndex = 1
        Me.btnTriaClient.TabStop = False
        Me.btnTriaClient.UseVisualStyleBackColor = True
        '
        'txtCobrCapClient
        '
        Me.txtCobrCapClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobrCapClient.Location = New System.Drawing.Point(6, 15)
        Me.txtCobrCapClient.MaxLength = 9
        Me.txtCobrCapClient.Name = "txtCobrCapClient"
        Me.txtCobrCapClient.Size = New System.Drawing.Size(63, 20)
        Me.txtCobrCapClient.TabIndex = 0
        '
        'grpCaixa
        '
        Me.grpCaixa.Controls.Add(Me.txtAsdDescripcióCaixa)
        Me.grpCaixa.Controls.Add(Me.Label1)
        Me.grpCaixa.Controls.Add(Me.lblCaixaNom)
        Me.grpCaixa.Controls.Add(Me.btnTriaCaixa)
        Me.grpCaixa.Controls.Add(Me.txtCobrCapCaixa)
        Me.grpCaixa.ForeColor = System.Drawing.Color.Navy
        Me.grpCaixa.Location = New System.Drawing.Point(3, 109)
        Me.grpCaixa.Name = "grpCaixa"
        Me.grpCaixa.Size = New System.Drawing.Size(312, 83)
        Me.grpCaixa.TabIndex = 1
        Me.grpCaixa.TabStop = False
        Me.grpCaixa.Tag = "Caixa{ES}Caja"
        Me.grpCaixa.Text = "Caixa"
        '
        'txtAsdDescripcióCaixa
        '
        Me.txtAsdDescripcióCaixa.Location = New System.Drawing.Point(6, 57)
        Me.txtAsdDescripcióCaixa.MaxLength = 35
        Me.txtAsdDescripcióCaixa.Name = "txtAsdDescripcióCaixa"
        Me.txtAsdDescripcióCaixa.Size = New System.Drawing.Size(300, 20)
        Me.txtAsdDescripcióCaixa.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(5, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Tag = "Descripció de l'assentament{ES}Descripción del asiento"
        Me.Label1.Text = "Descripció de l'assentament"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCaixaNom
        '
        Me.lblCaixaNom.AutoSize = True
        Me.lblCaixaNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaixaNom.ForeColor = System.Drawing.Color.Navy
        Me.lblCaixaNom.Location = New System.Drawing.Point(94, 18)
        Me.lblCaixaNom.Name = "lblCaixaNom"
        Me.lblCaixaNom.Size = New System.Drawing.Size(13, 13)
        Me.lblCaixaNom.TabIndex = 2
        Me.lblCaixaNom.Tag = ""
        Me.lblCaixaNom.Text = "_"
        '
        'btnTriaCaixa
        '
        Me.btnTriaCaixa.AutoSize = True
        Me.btnTriaCaixa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCaixa.Image = CType(resources.GetObject("btnTriaCaixa.Image"), System.Drawing.Image)
        Me.btnTriaCaixa.Location = New System.Drawing.Point(69, 14)
        Me.btnTriaCaixa.Name = "btnTriaCaixa"
        Me.btnTriaCaixa.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCaixa.TabIndex = 1
        Me.btnTriaCaixa.TabStop = False
        Me.btnTriaCaixa.UseVisualStyleBackColor = True
        '
        'txtCobrCapCaixa
        '
        Me.txtCobrCapCaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobrCapCaixa.Location = New System.Drawing.Point(6, 15)
        Me.txtCobrCapCaixa.MaxLength = 9
        Me.txtCobrCapCaixa.Name = "txtCobrCapCaixa"
        Me.txtCobrCapCaixa.Size = New System.Drawing.Size(63, 20)
        Me.txtCobrCapCaixa.TabIndex = 0
        '
        'dtpCobrCapData
        '
        Me.dtpCobrCapData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCobrCapData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCobrCapData.Location = New System.Drawing.Point(631, 13)
        Me.dtpCobrCapData.Name = "dtpCobrCapData"
        Me.dtpCobrCapData.Size = New System.Drawing.Size(101, 20)
        Me.dtpCobrCapData.TabIndex = 7
        '
        'txtCobrCapId
        '
        Me.txtCobrCapId.Enabled = False
        Me.txtCobrCapId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobrCapId.Location = New System.Drawing.Point(355, 7)
        Me.txtCobrCapId.Name = "txtCobrCapId"
        Me.txtCobrCapId.ReadOnly = True
        Me.txtCobrCapId.Size = New System.Drawing.Size(64, 20)
        Me.txtCobrCapId.TabIndex = 3
        Me.txtCobrCapId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Navy
        Me.lblData.Location = New System.Drawing.Point(585, 13)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(43, 18)
        Me.lblData.TabIndex = 6
        Me.lblData.Tag = "Data{ES}Fecha"
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNúmero
        '
        Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNúmero.ForeColor = System.Drawing.Color.Navy
        Me.lblNúmero.Location = New System.Drawing.Point(321, 7)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(33, 18)
        Me.lblNúmero.TabIndex = 2
        Me.lblNúmero.Tag = ""
        Me.lblNúmero.Text = "Núm."
        Me.lblNúmero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaDivisa
        '
        Me.btnTriaDivisa.AutoSize = True
        Me.btnTriaDivisa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaDivisa.Image = CType(resources.GetObject("btnTriaDivisa.Image"), System.Drawing.Image)
        Me.btnTriaDivisa.Location = New System.Drawing.Point(762, 67)
        Me.btnTriaDivisa.Name = "btnTriaDivisa"
        Me.btnTriaDivisa.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaDivisa.TabIndex = 14
        Me.btnTriaDivisa.TabStop = False
        Me.btnTriaDivisa.UseVisualStyleBackColor = True
        '
        'txtCobrCapDivisa
        '
        Me.txtCobrCapDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobrCapDivisa.Location = New System.Drawing.Point(725, 68)
        Me.txtCobrCapDivisa.Name = "txtCobrCapDivisa"
        Me.txtCobrCapDivisa.Size = New System.Drawing.Size(35, 20)
        Me.txtCobrCapDivisa.TabIndex = 13
        '
        'txtCobrCapImportDivisa
        '
        Me.txtCobrCapImportDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobrCapImportDivisa.Location = New System.Drawing.Point(631, 68)
        Me.txtCobrCapImportDivisa.Name = "txtCobrCapImportDivisa"
        Me.txtCobrCapImportDivisa.Size = New System.Drawing.Size(92, 20)
        Me.txtCobrCapImportDivisa.TabIndex = 12
        Me.txtCobrCapImportDivisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImpDivisa
        '
        Me.lblImpDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpDivisa.ForeColor = System.Drawing.Color.Navy
        Me.lblImpDivisa.Location = New System.Drawing.Point(560, 68)
        Me.lblImpDivisa.Name = "lblImpDivisa"
        Me.lblImpDivisa.Size = New System.Drawing.Size(68, 18)
        Me.lblImpDivisa.TabIndex = 11
        Me.lblImpDivisa.Tag = ""
        Me.lblImpDivisa.Text = "Imp. Divisa"
        Me.lblImpDivisa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonedaActual
        '
        Me.lblMonedaActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonedaActual.ForeColor = System.Drawing.Color.Navy
        Me.lblMonedaActual.Location = New System.Drawing.Point(726, 46)
        Me.lblMonedaActual.Name = "lblMonedaActual"
        Me.lblMonedaActual.Size = New System.Drawing.Size(24, 18)
        Me.lblMonedaActual.TabIndex = 10
        Me.lblMonedaActual.Tag = ""
        Me.lblMonedaActual.Text = "€"
        Me.lblMonedaActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCobrCapImport
        '
        Me.txtCobrCapImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobrCapImport.Location = New System.Drawing.Point(631, 46)
        Me.txtCobrCapImport.Name = "txtCobrCapImport"
        Me.txtCobrCapImport.Size = New System.Drawing.Size(92, 20)
        Me.txtCobrCapImport.TabIndex = 9
        Me.txtCobrCapImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImport
        '
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Navy
        Me.lblImport.Location = New System.Drawing.Point(580, 46)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(48, 18)
        Me.lblImport.TabIndex = 8
        Me.lblImport.Tag = "Import{ES}Importe"
        Me.lblImport.Text = "Import"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpTipus
        '
        Me.grpTipus.Controls.Add(Me.optTPV)
        Me.grpTipus.Controls.Add(Me.optRebutCobrament)
        Me.grpTipus.Controls.Add(Me.optPagaré)
        Me.grpTipus.Controls.Add(Me.optXec)
        Me.grpTipus.Controls.Add(Me.optTransferència)
        Me.grpTipus.Controls.Add(Me.optEfectiu)
        Me.grpTipus.ForeColor = System.Drawing.Color.Navy
        Me.grpTipus.Location = New System.Drawing.Point(425, 1)
        Me.grpTipus.Name = "grpTipus"
        Me.grpTipus.Size = New System.Drawing.Size(142, 106)
        Me.grpTipus.TabIndex = 4
        Me.grpTipus.TabStop = False
        Me.grpTipus.Tag = ""
        '
        'optTPV
        '
        Me.optTPV.AutoSize = True
        Me.optTPV.Location = New System.Drawing.Point(6, 85)
        Me.optTPV.Name = "optTPV"
        Me.optTPV.Size = New System.Drawing.Size(46, 17)
        Me.optTPV.TabIndex = 5
        Me.optTPV.Tag = "TPV{ES}TPV"
        Me.optTPV.Text = "TPV"
        Me.optTPV.UseVisualStyleBackColor = True
        '
        'optRebutCobrament
        '
        Me.optRebutCobrament.AutoSize = True
        Me.optRebutCobrament.Enabled = False
        Me.optRebutCobrament.Location = New System.Drawing.Point(6, 68)
        Me.optRebutCobrament.Name = "optRebutCobrament"
        Me.optRebutCobrament.Size = New System.Drawing.Size(109, 17)
        Me.optRebutCobrament.TabIndex = 4
        Me.optRebutCobrament.Tag = "Rebut enviat al c.{ES}Recibo enviado al c."
        Me.optRebutCobrament.Text = "Rebut enviat al c."
        Me.optRebutCobrament.UseVisualStyleBackColor = True
        '
        'optPagaré
        '
        Me.optPagaré.AutoSize = True
        Me.optPagaré.Location = New System.Drawing.Point(6, 53)
        Me.optPagaré.Name = "optPagaré"
        Me.optPagaré.Size = New System.Drawing.Size(59, 17)
        Me.optPagaré.TabIndex = 3
        Me.optPagaré.Tag = ""
        Me.optPagaré.Text = "Pagaré"
        Me.optPagaré.UseVisualStyleBackColor = True
        '
        'optXec
        '
        Me.optXec.AutoSize = True
        Me.optXec.Location = New System.Drawing.Point(6, 38)
        Me.optXec.Name = "optXec"
        Me.optXec.Size = New System.Drawing.Size(44, 17)
        Me.optXec.TabIndex = 2
        Me.optXec.Tag = "Xec{ES}Cheque"
        Me.optXec.Text = "Xec"
        Me.optXec.UseVisualStyleBackColor = True
        '
        'optTransferència
        '
        Me.optTransferència.AutoSize = True
        Me.optTransferència.Location = New System.Drawing.Point(6, 23)
        Me.optTransferència.Name = "optTransferència"
        Me.optTransferència.Size = New System.Drawing.Size(90, 17)
        Me.optTransferència.TabIndex = 1
        Me.optTransferència.Tag = "Transferència{ES}Transferencia"
        Me.optTransferència.Text = "Transferència"
        Me.optTransferència.UseVisualStyleBackColor = True
        '
        'optEfectiu
        '
        Me.optEfectiu.AutoSize = True
        Me.optEfectiu.Checked = True
        Me.optEfectiu.Location = New System.Drawing.Point(6, 7)
        Me.optEfectiu.Name = "optEfectiu"
        Me.optEfectiu.Size = New System.Drawing.Size(58, 17)
        Me.optEfectiu.TabIndex = 0
        Me.optEfectiu.TabStop = True
        Me.optEfectiu.Tag = "Efectiu{ES}Efectivo"
        Me.optEfectiu.Text = "Efectiu"
        Me.optEfectiu.UseVisualStyleBackColor = True
        '
        'grpXec
        '
        Me.grpXec.Controls.Add(Me.txtXecDataValor)
        Me.grpXec.Controls.Add(Me.btnGuardarXec)
        Me.grpXec.Controls.Add(Me.txtXecObservacions)
        Me.grpXec.Controls.Add(Me.Label8)
        Me.grpXec.Controls.Add(Me.txtXecBanc)
        Me.grpXec.Controls.Add(Me.Label7)
        Me.grpXec.Controls.Add(Me.txtXecNúmero)
        Me.grpXec.Controls.Add(Me.Label6)
        Me.grpXec.Controls.Add(Me.Label5)
        Me.grpXec.Controls.Add(Me.txtXecId)
        Me.grpXec.Controls.Add(Me.Label4)
        Me.grpXec.ForeColor = System.Drawing.Color.Navy
        Me.grpXec.Location = New System.Drawing.Point(324, 109)
        Me.grpXec.Name = "grpXec"
        Me.grpXec.Size = New System.Drawing.Size(455, 83)
        Me.grpXec.TabIndex = 15
        Me.grpXec.TabStop = False
        Me.grpXec.Tag = "Xec / Pagaré{ES}Cheque / Pagaré"
        Me.grpXec.Text = "Xec / Pagaré"
        '
        'txtXecDataValor
        '
        Me.txtXecDataValor.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecDataValor.Location = New System.Drawing.Point(171, 57)
        Me.txtXecDataValor.MaxLength = 10
        Me.txtXecDataValor.Name = "txtXecDataValor"
        Me.txtXecDataValor.Size = New System.Drawing.Size(84, 20)
        Me.txtXecDataValor.TabIndex = 7
        Me.txtXecDataValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGuardarXec
        '
        Me.btnGuardarXec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGuardarXec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGuardarXec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardarXec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnGuardarXec.Location = New System.Drawing.Point(6, 37)
        Me.btnGuardarXec.Name = "btnGuardarXec"
        Me.btnGuardarXec.Size = New System.Drawing.Size(142, 40)
        Me.btnGuardarXec.TabIndex = 10
        Me.btnGuardarXec.TabStop = False
        Me.btnGuardarXec.Tag = "Guardar el xec sense comptabilitzar el cobr{ES}Guardar el cheque sin contabilizar " & _
            "el cobro"
        Me.btnGuardarXec.Text = "Guardar el xec sense comptabilitzar el cobr"
        Me.btnGuardarXec.UseVisualStyleBackColor = False
        '
        'txtXecObservacions
        '
        Me.txtXecObservacions.Location = New System.Drawing.Point(264, 57)
        Me.txtXecObservacions.MaxLength = 25
        Me.txtXecObservacions.Name = "txtXecObservacions"
        Me.txtXecObservacions.Size = New System.Drawing.Size(184, 20)
        Me.txtXecObservacions.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(261, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(154, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Tag = "82"
        Me.Label8.Text = "Observacions"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtXecBanc
        '
        Me.txtXecBanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecBanc.Location = New System.Drawing.Point(361, 11)
        Me.txtXecBanc.MaxLength = 10
        Me.txtXecBanc.Name = "txtXecBanc"
        Me.txtXecBanc.Size = New System.Drawing.Size(87, 20)
        Me.txtXecBanc.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(318, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 18)
        Me.Label7.TabIndex = 4
        Me.Label7.Tag = "81"
        Me.Label7.Text = "Banc"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtXecNúmero
        '
        Me.txtXecNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecNúmero.Location = New System.Drawing.Point(225, 11)
        Me.txtXecNúmero.MaxLength = 8
        Me.txtXecNúmero.Name = "txtXecNúmero"
        Me.txtXecNúmero.Size = New System.Drawing.Size(66, 20)
        Me.txtXecNúmero.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(173, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 18)
        Me.Label6.TabIndex = 2
        Me.Label6.Tag = ""
        Me.Label6.Text = "Número"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(154, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 14)
        Me.Label5.TabIndex = 6
        Me.Label5.Tag = "Data de valor{ES}Fecha de valor"
        Me.Label5.Text = "Data de valor"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'txtXecId
        '
        Me.txtXecId.Enabled = False
        Me.txtXecId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecId.Location = New System.Drawing.Point(109, 11)
        Me.txtXecId.Name = "txtXecId"
        Me.txtXecId.ReadOnly = True
        Me.txtXecId.Size = New System.Drawing.Size(58, 20)
        Me.txtXecId.TabIndex = 1
        Me.txtXecId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(77, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Tag = ""
        Me.Label4.Text = "Id"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(392, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Tag = "Tipus{ES}Tipo"
        Me.Label3.Text = "Tipus"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnConsultarAssentament
        '
        Me.btnConsultarAssentament.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnConsultarAssentament.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultarAssentament.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnConsultarAssentament.Location = New System.Drawing.Point(413, 192)
        Me.btnConsultarAssentament.Name = "btnConsultarAssentament"
        Me.btnConsultarAssentament.Size = New System.Drawing.Size(89, 40)
        Me.btnConsultarAssentament.TabIndex = 19
        Me.btnConsultarAssentament.TabStop = False
        Me.btnConsultarAssentament.Tag = "Consultar assentament{ES}Consultar asiento"
        Me.btnConsultarAssentament.Text = "Consultar assentament"
        Me.btnConsultarAssentament.UseVisualStyleBackColor = False
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnImprimir.Location = New System.Drawing.Point(324, 192)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(83, 40)
        Me.btnImprimir.TabIndex = 18
        Me.btnImprimir.Tag = ""
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'btnComptabilitzar
        '
        Me.btnComptabilitzar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnComptabilitzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComptabilitzar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnComptabilitzar.Location = New System.Drawing.Point(3, 192)
        Me.btnComptabilitzar.Name = "btnComptabilitzar"
        Me.btnComptabilitzar.Size = New System.Drawing.Size(89, 40)
        Me.btnComptabilitzar.TabIndex = 16
        Me.btnComptabilitzar.TabStop = False
        Me.btnComptabilitzar.Tag = "Comptabilitzar el cobrament{ES}Contabilizar el cobro"
        Me.btnComptabilitzar.Text = "Comptabilitzar el cobrament"
        Me.btnComptabilitzar.UseVisualStyleBackColor = False
        '
        'btnNouCobrament
        '
        Me.btnNouCobrament.BackColor = System.Drawing.Color.White
        Me.btnNouCobrament.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNouCobrament.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnNouCobrament.Location = New System.Drawing.Point(597, 192)
        Me.btnNouCobrament.Name = "btnNouCobrament"
        Me.btnNouCobrament.Size = New System.Drawing.Size(89, 40)
        Me.btnNouCobrament.TabIndex = 20
        Me.btnNouCobrament.TabStop = False
        Me.btnNouCobrament.Tag = "Nou cobrament{ES}Nuevo cobro"
        Me.btnNouCobrament.Text = "Nou cobrament"
        Me.btnNouCobrament.UseVisualStyleBackColor = False
        '
        'btnEliminarCobrament
        '
        Me.btnEliminarCobrament.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminarCobrament.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarCobrament.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnEliminarCobrament.Location = New System.Drawing.Point(690, 192)
        Me.btnEliminarCobrament.Name = "btnEliminarCobrament"
        Me.btnEliminarCobrament.Size = New System.Drawing.Size(89, 40)
        Me.btnEliminarCobrament.TabIndex = 21
        Me.btnEliminarCobrament.TabStop = False
        Me.btnEliminarCobrament.Tag = "Eliminar el cobrament{ES}Eliminar el cobro"
        Me.btnEliminarCobrament.Text = "Eliminar el cobrament"
        Me.btnEliminarCobrament.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 238)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgv1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgv2)
        Me.SplitContainer1.Size = New System.Drawing.Size(799, 290)
        Me.SplitContainer1.SplitterDistance = 239
        Me.SplitContainer1.TabIndex = 23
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
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(791, 233)
        Me.dgv1.TabIndex = 0
        '
        'dgv2
        '
        Me.dgv2.AllowUserToAddRows = False
        Me.dgv2.AllowUserToDeleteRows = False
        Me.dgv2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv2.Location = New System.Drawing.Point(4, 5)
        Me.dgv2.Name = "dgv2"
        Me.dgv2.RowHeadersWidth = 25
        Me.dgv2.RowTemplate.Height = 18
        Me.dgv2.Size = New System.Drawing.Size(791, 36)
        Me.dgv2.TabIndex = 0
        '
        'btnEliminarEfectePagar
        '
        Me.btnEliminarEfectePagar.BackColor = System.Drawing.Color.Plum
        Me.btnEliminarEfectePagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarEfectePagar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnEliminarEfectePagar.Location = New System.Drawing.Point(124, 48)
        Me.btnEliminarEfectePagar.Name = "btnEliminarEfectePagar"
        Me.btnEliminarEfectePagar.Size = New System.Drawing.Size(115, 22)
        Me.btnEliminarEfectePagar.TabIndex = 8
        Me.btnEliminarEfectePagar.TabStop = False
        Me.btnEliminarEfectePagar.Tag = ""
        Me.btnEliminarEfectePagar.Text = "Eliminar efec. pagar"
        Me.btnEliminarEfectePagar.UseVisualStyleBackColor = False
        '
        'btnNouEfectePagar
        '
        Me.btnNouEfectePagar.BackColor = System.Drawing.Color.Moccasin
        Me.btnNouEfectePagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNouEfectePagar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnNouEfectePagar.Location = New System.Drawing.Point(4, 48)
        Me.btnNouEfectePagar.Name = "btnNouEfectePagar"
        Me.btnNouEfectePagar.Size = New System.Drawing.Size(115, 22)
        Me.btnNouEfectePagar.TabIndex = 7
        Me.btnNouEfectePagar.TabStop = False
        Me.btnNouEfectePagar.Tag = "Afegir efec. pagar{ES}Añadir efec. pagar"
        Me.btnNouEfectePagar.Text = "Afegir efec. pagar"
        Me.btnNouEfectePagar.UseVisualStyleBackColor = False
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
        'txtTotalDiv
        '
        Me.txtTotalDiv.Enabled = False
        Me.txtTotalDiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDiv.Location = New System.Drawing.Point(392, 9)
        Me.txtTotalDiv.Name = "txtTotalDiv"
        Me.txtTotalDiv.ReadOnly = True
        Me.txtTotalDiv.Size = New System.Drawing.Size(87, 20)
        Me.txtTotalDiv.TabIndex = 5
        Me.txtTotalDiv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(689, 34)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 6
        Me.btnDesar_i_Sortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'btnNouEfecte
        '
        Me.btnNouEfecte.BackColor = System.Drawing.Color.White
        Me.btnNouEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNouEfecte.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnNouEfecte.Location = New System.Drawing.Point(3, 3)
        Me.btnNouEfecte.Name = "btnNouEfecte"
        Me.btnNouEfecte.Size = New System.Drawing.Size(115, 38)
        Me.btnNouEfecte.TabIndex = 0
        Me.btnNouEfecte.TabStop = False
        Me.btnNouEfecte.Tag = "Afegir efecte{ES}Añadir efecto"
        Me.btnNouEfecte.Text = "Afegir efecte"
        Me.btnNouEfecte.UseVisualStyleBackColor = False
        '
        'btnParcial
        '
        Me.btnParcial.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnParcial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnParcial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnParcial.Location = New System.Drawing.Point(492, 9)
        Me.btnParcial.Name = "btnParcial"
        Me.btnParcial.Size = New System.Drawing.Size(114, 35)
        Me.btnParcial.TabIndex = 4
        Me.btnParcial.TabStop = False
        Me.btnParcial.Tag = "Cobrament PARCIAL de l'efecte{ES}Cobro PARCIAL del efecto"
        Me.btnParcial.Text = "Cobrament PARCIAL de l'efecte"
        Me.btnParcial.UseVisualStyleBackColor = False
        '
        'btnEliminarEfecte
        '
        Me.btnEliminarEfecte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminarEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarEfecte.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnEliminarEfecte.Location = New System.Drawing.Point(124, 3)
        Me.btnEliminarEfecte.Name = "btnEliminarEfecte"
        Me.btnEliminarEfecte.Size = New System.Drawing.Size(115, 38)
        Me.btnEliminarEfecte.TabIndex = 1
        Me.btnEliminarEfecte.TabStop = False
        Me.btnEliminarEfecte.Tag = "Eliminar efecte{ES}Eliminar efecto"
        Me.btnEliminarEfecte.Text = "Eliminar efecte"
        Me.btnEliminarEfecte.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.btnEliminarEfectePagar)
        Me.Panel2.Controls.Add(Me.btnNouEfectePagar)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtTotal)
        Me.Panel2.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Panel2.Controls.Add(Me.btnParcial)
        Me.Panel2.Controls.Add(Me.btnNouEfecte)
        Me.Panel2.Controls.Add(Me.txtTotalDiv)
        Me.Panel2.Controls.Add(Me.btnEliminarEfecte)
        Me.Panel2.Location = New System.Drawing.Point(3, 528)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(796, 82)
        Me.Panel2.TabIndex = 24
        '
        'lblPendentDeComptabilitzar
        '
        Me.lblPendentDeComptabilitzar.BackColor = System.Drawing.Color.Yellow
        Me.lblPendentDeComptabilitzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPendentDeComptabilitzar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPendentDeComptabilitzar.Location = New System.Drawing.Point(98, 201)
        Me.lblPendentDeComptabilitzar.Name = "lblPendentDeComptabilitzar"
        Me.lblPendentDeComptabilitzar.Size = New System.Drawing.Size(168, 22)
        Me.lblPendentDeComptabilitzar.TabIndex = 17
        Me.lblPendentDeComptabilitzar.Tag = "Pendent de comptabilitzar{ES}Pendiente de contabilizar"
        Me.lblPendentDeComptabilitzar.Text = "Pendent de comptabilitzar"
        Me.lblPendentDeComptabilitzar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCCCobrament
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 611)
        Me.Controls.Add(Me.lblPendentDeComptabilitzar)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.btnEliminarCobrament)
        Me.Controls.Add(Me.btnNouCobrament)
        Me.Controls.Add(Me.btnComptabilitzar)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnConsultarAssentament)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grpXec)
        Me.Controls.Add(Me.grpTipus)
        Me.Controls.Add(Me.btnTriaDivisa)
        Me.Controls.Add(Me.txtCobrCapDivisa)
        Me.Controls.Add(Me.txtCobrCapImportDivisa)
        Me.Controls.Add(Me.lblImpDivisa)
        Me.Controls.Add(Me.lblMonedaActual)
        Me.Controls.Add(Me.txtCobrCapImport)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.dtpCobrCapData)
        Me.Controls.Add(Me.txtCobrCapId)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblNúmero)
        Me.Controls.Add(Me.grpCaixa)
        Me.Controls.Add(Me.grpClient)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(816, 650)
        Me.Name = "frmCCCobrament"
        Me.Tag = "Cobrament{ES}Cobro"
        Me.Text = "Cobrament"
        Me.grpClient.ResumeLayout(False)
        Me.grpClient.PerformLayout()
        Me.grpCaixa.ResumeLayout(False)
        Me.grpCaixa.PerformLayout()
        Me.grpTipus.ResumeLayout(False)
        Me.grpTipus.PerformLayout()
        Me.grpXec.ResumeLayout(False)
        Me.grpXec.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
