Partial Class frmComptabActualCaracterístiques
    Inherits System.Windows.Forms.Form


    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComptabActualCaracterístiques))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me._tabIdentificació = New System.Windows.Forms.TabPage
        Me.txtPaís = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.btnTriaPaís = New System.Windows.Forms.Button
        Me.lblPaís = New System.Windows.Forms.Label
        Me.txtCodiOficina = New System.Windows.Forms.TextBox
        Me.lblCodiOficina = New System.Windows.Forms.Label
        Me.txtContacteEmail = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtContactePerso = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtContacteTelef = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPoblació = New System.Windows.Forms.TextBox
        Me.lblPoblació = New System.Windows.Forms.Label
        Me.txtCodiPostal = New System.Windows.Forms.TextBox
        Me.lblCodiPostal = New System.Windows.Forms.Label
        Me.txtAdreça = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNIF = New System.Windows.Forms.TextBox
        Me.lblNif = New System.Windows.Forms.Label
        Me.txtNomFiscal = New System.Windows.Forms.TextBox
        Me.lblNomFiscal = New System.Windows.Forms.Label
        Me.txtNom = New System.Windows.Forms.TextBox
        Me.lblNom = New System.Windows.Forms.Label
        Me._tabOpcions = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtCentreCostPredeterminat = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtNivellsCostos = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.chkCostos = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.chkCar = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.chkAmort = New System.Windows.Forms.CheckBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.chkComprovarNif = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.chkRecents = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.chkMultiDiari = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.chkDivises = New System.Windows.Forms.CheckBox
        Me.lblPagComptes = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkPag = New System.Windows.Forms.CheckBox
        Me.lblCobComptes = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkCob = New System.Windows.Forms.CheckBox
        Me.lblDonacionsComptes = New System.Windows.Forms.Label
        Me.lbldonacions = New System.Windows.Forms.Label
        Me.chkDonacions = New System.Windows.Forms.CheckBox
        Me.lblIRPFComptes = New System.Windows.Forms.Label
        Me.lblIRPF = New System.Windows.Forms.Label
        Me.chkIRPF = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.comboSiiEnviamentMT = New System.Windows.Forms.ComboBox
        Me.lblSIIenviament = New System.Windows.Forms.Label
        Me.lblIvaSupComptes = New System.Windows.Forms.Label
        Me.lblIvaRepComptes = New System.Windows.Forms.Label
        Me.LblIVARep = New System.Windows.Forms.Label
        Me.ChkSII = New System.Windows.Forms.CheckBox
        Me.LblIVASup = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ChkIVA = New System.Windows.Forms.CheckBox
        Me.ComboIdioma = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboPGC = New System.Windows.Forms.ComboBox
        Me.txtNivells = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDataFi = New System.Windows.Forms.TextBox
        Me.lblA = New System.Windows.Forms.Label
        Me.lblDe = New System.Windows.Forms.Label
        Me.txtDataInici = New System.Windows.Forms.TextBox
        Me.lblPeriode = New System.Windows.Forms.Label
        Me._tabSeguretat = New System.Windows.Forms.TabPage
        Me.btnAjuda = New System.Windows.Forms.Button
        Me.frameContrasAccess = New System.Windows.Forms.GroupBox
        Me.pictClauVermella = New System.Windows.Forms.PictureBox
        Me.pictClauVerda = New System.Windows.Forms.PictureBox
        Me.btnContraGenèrica = New System.Windows.Forms.Button
        Me.lblContrasenyaAccess = New System.Windows.Forms.Label
        Me.frameContrasGemWin = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnPWB = New System.Windows.Forms.Button
        Me.chkPWB = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnPWI = New System.Windows.Forms.Button
        Me.chkPWI = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnPWC = New System.Windows.Forms.Button
        Me.chkPWC = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnPWE = New System.Windows.Forms.Button
        Me.chkPWE = New System.Windows.Forms.CheckBox
        Me.chkNomesConsulta = New System.Windows.Forms.CheckBox
        Me.txtDataBloqueig = New System.Windows.Forms.TextBox
        Me.btnCalendari = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me._tabApariència = New System.Windows.Forms.TabPage
        Me.btnColorAplicar = New System.Windows.Forms.Button
        Me.pictLogo = New System.Windows.Forms.PictureBox
        Me.btnColor = New System.Windows.Forms.Button
        Me._tabArxiu = New System.Windows.Forms.TabPage
        Me.txtVersióAccess = New System.Windows.Forms.TextBox
        Me.txtVersióDades = New System.Windows.Forms.TextBox
        Me.txtTamany = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblVersióDades = New System.Windows.Forms.Label
        Me.lblTamany = New System.Windows.Forms.Label
        Me.txtArxiu = New System.Windows.Forms.TextBox
        Me.lblArxiu = New System.Windows.Forms.Label
        Me.txtUbicació = New System.Windows.Forms.TextBox
        Me.lblUbicació = New System.Windows.Forms.Label
        Me.btnModificar = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.btnSortir = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me._tabIdentificació.SuspendLayout()
        Me._tabOpcions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me._tabSeguretat.SuspendLayout()
        Me.frameContrasAccess.SuspendLayout()
        CType(Me.pictClauVermella, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictClauVerda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameContrasGemWin.SuspendLayout()
        Me._tabApariència.SuspendLayout()
        CType(Me.pictLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tabArxiu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me._tabIdentificació)
        Me.TabControl1.Controls.Add(Me._tabOpcions)
        Me.TabControl1.Controls.Add(Me._tabSeguretat)
        Me.TabControl1.Controls.Add(Me._tabApariència)
        Me.TabControl1.Controls.Add(Me._tabArxiu)
        Me.TabControl1.Location = New System.Drawing.Point(18, 18)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1070, 706)
        Me.TabControl1.TabIndex = 0
        '
        '_tabIdentificació
        '
        Me._tabIdentificació.BackColor = System.Drawing.SystemColors.Control
        Me._tabIdentificació.Controls.Add(Me.txtPaís)
        Me._tabIdentificació.Controls.Add(Me.Label30)
        Me._tabIdentificació.Controls.Add(Me.btnTriaPaís)
        Me._tabIdentificació.Controls.Add(Me.lblPaís)
        Me._tabIdentificació.Controls.Add(Me.txtCodiOficina)
        Me._tabIdentificació.Controls.Add(Me.lblCodiOficina)
        Me._tabIdentificació.Controls.Add(Me.txtContacteEmail)
        Me._tabIdentificació.Controls.Add(Me.Label5)
        Me._tabIdentificació.Controls.Add(Me.txtContactePerso)
        Me._tabIdentificació.Controls.Add(Me.Label3)
        Me._tabIdentificació.Controls.Add(Me.txtContacteTelef)
        Me._tabIdentificació.Controls.Add(Me.Label2)
        Me._tabIdentificació.Controls.Add(Me.txtPoblació)
        Me._tabIdentificació.Controls.Add(Me.lblPoblació)
        Me._tabIdentificació.Controls.Add(Me.txtCodiPostal)
        Me._tabIdentificació.Controls.Add(Me.lblCodiPostal)
        Me._tabIdentificació.Controls.Add(Me.txtAdreça)
        Me._tabIdentificació.Controls.Add(Me.Label1)
        Me._tabIdentificació.Controls.Add(Me.txtNIF)
        Me._tabIdentificació.Controls.Add(Me.lblNif)
        Me._tabIdentificació.Controls.Add(Me.txtNomFiscal)
        Me._tabIdentificació.Controls.Add(Me.lblNomFiscal)
        Me._tabIdentificació.Controls.Add(Me.txtNom)
        Me._tabIdentificació.Controls.Add(Me.lblNom)
        Me._tabIdentificació.Location = New System.Drawing.Point(4, 29)
        Me._tabIdentificació.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._tabIdentificació.Name = "_tabIdentificació"
        Me._tabIdentificació.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._tabIdentificació.Size = New System.Drawing.Size(1062, 673)
        Me._tabIdentificació.TabIndex = 0
        Me._tabIdentificació.Tag = "1052.101"
        Me._tabIdentificació.Text = "Identificació"
        '
        'txtPaís
        '
        Me.txtPaís.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtPaís.Location = New System.Drawing.Point(284, 217)
        Me.txtPaís.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPaís.MaxLength = 2
        Me.txtPaís.Name = "txtPaís"
        Me.txtPaís.Size = New System.Drawing.Size(32, 21)
        Me.txtPaís.TabIndex = 21
        Me.txtPaís.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(161, 219)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(114, 20)
        Me.Label30.TabIndex = 20
        Me.Label30.Tag = "9505"
        Me.Label30.Text = "País"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaPaís
        '
        Me.btnTriaPaís.AutoSize = True
        Me.btnTriaPaís.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPaís.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPaís.Image = CType(resources.GetObject("btnTriaPaís.Image"), System.Drawing.Image)
        Me.btnTriaPaís.Location = New System.Drawing.Point(324, 217)
        Me.btnTriaPaís.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnTriaPaís.Name = "btnTriaPaís"
        Me.btnTriaPaís.Size = New System.Drawing.Size(28, 22)
        Me.btnTriaPaís.TabIndex = 22
        Me.btnTriaPaís.TabStop = False
        Me.btnTriaPaís.UseVisualStyleBackColor = True
        '
        'lblPaís
        '
        Me.lblPaís.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.lblPaís.ForeColor = System.Drawing.Color.DimGray
        Me.lblPaís.Location = New System.Drawing.Point(358, 219)
        Me.lblPaís.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPaís.Name = "lblPaís"
        Me.lblPaís.Size = New System.Drawing.Size(576, 24)
        Me.lblPaís.TabIndex = 23
        Me.lblPaís.Tag = ""
        Me.lblPaís.Text = "..."
        '
        'txtCodiOficina
        '
        Me.txtCodiOficina.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiOficina.Location = New System.Drawing.Point(284, 454)
        Me.txtCodiOficina.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCodiOficina.MaxLength = 2
        Me.txtCodiOficina.Name = "txtCodiOficina"
        Me.txtCodiOficina.Size = New System.Drawing.Size(36, 21)
        Me.txtCodiOficina.TabIndex = 19
        Me.txtCodiOficina.Text = "12"
        '
        'lblCodiOficina
        '
        Me.lblCodiOficina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodiOficina.ForeColor = System.Drawing.Color.Navy
        Me.lblCodiOficina.Location = New System.Drawing.Point(62, 455)
        Me.lblCodiOficina.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCodiOficina.Name = "lblCodiOficina"
        Me.lblCodiOficina.Size = New System.Drawing.Size(213, 26)
        Me.lblCodiOficina.TabIndex = 18
        Me.lblCodiOficina.Tag = "52.001"
        Me.lblCodiOficina.Text = "Codi oficina"
        Me.lblCodiOficina.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContacteEmail
        '
        Me.txtContacteEmail.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContacteEmail.Location = New System.Drawing.Point(284, 382)
        Me.txtContacteEmail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtContacteEmail.MaxLength = 40
        Me.txtContacteEmail.Name = "txtContacteEmail"
        Me.txtContacteEmail.Size = New System.Drawing.Size(428, 21)
        Me.txtContacteEmail.TabIndex = 17
        Me.txtContacteEmail.Text = "1234567890123456789012345678901234567890"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(9, 385)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(266, 26)
        Me.Label5.TabIndex = 16
        Me.Label5.Tag = "1075.073"
        Me.Label5.Text = "Adreça de correu electrònic"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContactePerso
        '
        Me.txtContactePerso.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactePerso.Location = New System.Drawing.Point(284, 340)
        Me.txtContactePerso.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtContactePerso.MaxLength = 40
        Me.txtContactePerso.Name = "txtContactePerso"
        Me.txtContactePerso.Size = New System.Drawing.Size(428, 21)
        Me.txtContactePerso.TabIndex = 15
        Me.txtContactePerso.Text = "1234567890123456789012345678901234567890"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(62, 343)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(213, 26)
        Me.Label3.TabIndex = 14
        Me.Label3.Tag = "1075.075"
        Me.Label3.Text = "Persona de contacte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContacteTelef
        '
        Me.txtContacteTelef.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContacteTelef.Location = New System.Drawing.Point(284, 299)
        Me.txtContacteTelef.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtContacteTelef.MaxLength = 40
        Me.txtContacteTelef.Name = "txtContacteTelef"
        Me.txtContacteTelef.Size = New System.Drawing.Size(428, 21)
        Me.txtContacteTelef.TabIndex = 13
        Me.txtContacteTelef.Text = "1234567890123456789012345678901234567890"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(62, 302)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(213, 26)
        Me.Label2.TabIndex = 12
        Me.Label2.Tag = "1075.074"
        Me.Label2.Text = "Telèfons de contacte"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPoblació
        '
        Me.txtPoblació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoblació.Location = New System.Drawing.Point(506, 260)
        Me.txtPoblació.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPoblació.MaxLength = 40
        Me.txtPoblació.Name = "txtPoblació"
        Me.txtPoblació.Size = New System.Drawing.Size(428, 21)
        Me.txtPoblació.TabIndex = 11
        Me.txtPoblació.Text = "1234567890123456789012345678901234567890"
        '
        'lblPoblació
        '
        Me.lblPoblació.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoblació.ForeColor = System.Drawing.Color.Navy
        Me.lblPoblació.Location = New System.Drawing.Point(358, 262)
        Me.lblPoblació.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPoblació.Name = "lblPoblació"
        Me.lblPoblació.Size = New System.Drawing.Size(138, 26)
        Me.lblPoblació.TabIndex = 10
        Me.lblPoblació.Tag = "3020.114"
        Me.lblPoblació.Text = "Població"
        Me.lblPoblació.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiPostal
        '
        Me.txtCodiPostal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiPostal.Location = New System.Drawing.Point(284, 259)
        Me.txtCodiPostal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCodiPostal.MaxLength = 9
        Me.txtCodiPostal.Name = "txtCodiPostal"
        Me.txtCodiPostal.Size = New System.Drawing.Size(64, 21)
        Me.txtCodiPostal.TabIndex = 9
        Me.txtCodiPostal.Text = "12345"
        '
        'lblCodiPostal
        '
        Me.lblCodiPostal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodiPostal.ForeColor = System.Drawing.Color.Navy
        Me.lblCodiPostal.Location = New System.Drawing.Point(62, 260)
        Me.lblCodiPostal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCodiPostal.Name = "lblCodiPostal"
        Me.lblCodiPostal.Size = New System.Drawing.Size(213, 26)
        Me.lblCodiPostal.TabIndex = 8
        Me.lblCodiPostal.Tag = "3020.115"
        Me.lblCodiPostal.Text = "Codi Postal"
        Me.lblCodiPostal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAdreça
        '
        Me.txtAdreça.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdreça.Location = New System.Drawing.Point(284, 177)
        Me.txtAdreça.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtAdreça.MaxLength = 40
        Me.txtAdreça.Name = "txtAdreça"
        Me.txtAdreça.Size = New System.Drawing.Size(428, 21)
        Me.txtAdreça.TabIndex = 7
        Me.txtAdreça.Text = "1234567890123456789012345678901234567890"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(62, 179)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(213, 26)
        Me.Label1.TabIndex = 6
        Me.Label1.Tag = "Adreça{ES}Dirección"
        Me.Label1.Text = "Adreça"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNIF
        '
        Me.txtNIF.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNIF.Location = New System.Drawing.Point(284, 135)
        Me.txtNIF.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNIF.MaxLength = 9
        Me.txtNIF.Name = "txtNIF"
        Me.txtNIF.Size = New System.Drawing.Size(106, 21)
        Me.txtNIF.TabIndex = 5
        Me.txtNIF.Text = "12345678X"
        '
        'lblNif
        '
        Me.lblNif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNif.ForeColor = System.Drawing.Color.Navy
        Me.lblNif.Location = New System.Drawing.Point(62, 137)
        Me.lblNif.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNif.Name = "lblNif"
        Me.lblNif.Size = New System.Drawing.Size(213, 26)
        Me.lblNif.TabIndex = 4
        Me.lblNif.Tag = "121"
        Me.lblNif.Text = "NIF"
        Me.lblNif.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNomFiscal
        '
        Me.txtNomFiscal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomFiscal.Location = New System.Drawing.Point(284, 94)
        Me.txtNomFiscal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNomFiscal.MaxLength = 40
        Me.txtNomFiscal.Name = "txtNomFiscal"
        Me.txtNomFiscal.Size = New System.Drawing.Size(428, 21)
        Me.txtNomFiscal.TabIndex = 3
        Me.txtNomFiscal.Text = "1234567890123456789012345678901234567890"
        '
        'lblNomFiscal
        '
        Me.lblNomFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomFiscal.ForeColor = System.Drawing.Color.Navy
        Me.lblNomFiscal.Location = New System.Drawing.Point(62, 95)
        Me.lblNomFiscal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNomFiscal.Name = "lblNomFiscal"
        Me.lblNomFiscal.Size = New System.Drawing.Size(213, 26)
        Me.lblNomFiscal.TabIndex = 2
        Me.lblNomFiscal.Tag = "29.001"
        Me.lblNomFiscal.Text = "Nom Fiscal"
        Me.lblNomFiscal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNom
        '
        Me.txtNom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNom.Location = New System.Drawing.Point(284, 35)
        Me.txtNom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNom.MaxLength = 50
        Me.txtNom.Name = "txtNom"
        Me.txtNom.Size = New System.Drawing.Size(536, 21)
        Me.txtNom.TabIndex = 1
        Me.txtNom.Text = "12345678901234567890123456789012345678901234567890"
        '
        'lblNom
        '
        Me.lblNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNom.ForeColor = System.Drawing.Color.Navy
        Me.lblNom.Location = New System.Drawing.Point(62, 37)
        Me.lblNom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(213, 26)
        Me.lblNom.TabIndex = 0
        Me.lblNom.Tag = "29"
        Me.lblNom.Text = "Nom"
        Me.lblNom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_tabOpcions
        '
        Me._tabOpcions.BackColor = System.Drawing.SystemColors.Control
        Me._tabOpcions.Controls.Add(Me.GroupBox1)
        Me._tabOpcions.Controls.Add(Me.Label26)
        Me._tabOpcions.Controls.Add(Me.chkCar)
        Me._tabOpcions.Controls.Add(Me.Label27)
        Me._tabOpcions.Controls.Add(Me.chkAmort)
        Me._tabOpcions.Controls.Add(Me.Panel4)
        Me._tabOpcions.Controls.Add(Me.Panel3)
        Me._tabOpcions.Controls.Add(Me.Label21)
        Me._tabOpcions.Controls.Add(Me.chkComprovarNif)
        Me._tabOpcions.Controls.Add(Me.Label22)
        Me._tabOpcions.Controls.Add(Me.chkRecents)
        Me._tabOpcions.Controls.Add(Me.Label23)
        Me._tabOpcions.Controls.Add(Me.chkMultiDiari)
        Me._tabOpcions.Controls.Add(Me.Label24)
        Me._tabOpcions.Controls.Add(Me.chkDivises)
        Me._tabOpcions.Controls.Add(Me.lblPagComptes)
        Me._tabOpcions.Controls.Add(Me.Label13)
        Me._tabOpcions.Controls.Add(Me.chkPag)
        Me._tabOpcions.Controls.Add(Me.lblCobComptes)
        Me._tabOpcions.Controls.Add(Me.Label11)
        Me._tabOpcions.Controls.Add(Me.chkCob)
        Me._tabOpcions.Controls.Add(Me.lblDonacionsComptes)
        Me._tabOpcions.Controls.Add(Me.lbldonacions)
        Me._tabOpcions.Controls.Add(Me.chkDonacions)
        Me._tabOpcions.Controls.Add(Me.lblIRPFComptes)
        Me._tabOpcions.Controls.Add(Me.lblIRPF)
        Me._tabOpcions.Controls.Add(Me.chkIRPF)
        Me._tabOpcions.Controls.Add(Me.Panel1)
        Me._tabOpcions.Controls.Add(Me.Label9)
        Me._tabOpcions.Controls.Add(Me.ChkIVA)
        Me._tabOpcions.Controls.Add(Me.ComboIdioma)
        Me._tabOpcions.Controls.Add(Me.Label8)
        Me._tabOpcions.Controls.Add(Me.ComboPGC)
        Me._tabOpcions.Controls.Add(Me.txtNivells)
        Me._tabOpcions.Controls.Add(Me.Label7)
        Me._tabOpcions.Controls.Add(Me.Label6)
        Me._tabOpcions.Controls.Add(Me.txtDataFi)
        Me._tabOpcions.Controls.Add(Me.lblA)
        Me._tabOpcions.Controls.Add(Me.lblDe)
        Me._tabOpcions.Controls.Add(Me.txtDataInici)
        Me._tabOpcions.Controls.Add(Me.lblPeriode)
        Me._tabOpcions.Location = New System.Drawing.Point(4, 29)
        Me._tabOpcions.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._tabOpcions.Name = "_tabOpcions"
        Me._tabOpcions.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._tabOpcions.Size = New System.Drawing.Size(1062, 673)
        Me._tabOpcions.TabIndex = 1
        Me._tabOpcions.Tag = "1052.102"
        Me._tabOpcions.Text = "Opcions"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCentreCostPredeterminat)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtNivellsCostos)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.chkCostos)
        Me.GroupBox1.Location = New System.Drawing.Point(120, 545)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(848, 97)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        '
        'txtCentreCostPredeterminat
        '
        Me.txtCentreCostPredeterminat.Location = New System.Drawing.Point(524, 54)
        Me.txtCentreCostPredeterminat.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCentreCostPredeterminat.Name = "txtCentreCostPredeterminat"
        Me.txtCentreCostPredeterminat.ReadOnly = True
        Me.txtCentreCostPredeterminat.Size = New System.Drawing.Size(127, 26)
        Me.txtCentreCostPredeterminat.TabIndex = 43
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(230, 52)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(285, 31)
        Me.Label29.TabIndex = 42
        Me.Label29.Tag = "6112.201"
        Me.Label29.Text = "Centre de Cost predeterminat"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNivellsCostos
        '
        Me.txtNivellsCostos.Location = New System.Drawing.Point(524, 14)
        Me.txtNivellsCostos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNivellsCostos.Name = "txtNivellsCostos"
        Me.txtNivellsCostos.ReadOnly = True
        Me.txtNivellsCostos.Size = New System.Drawing.Size(127, 26)
        Me.txtNivellsCostos.TabIndex = 41
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(230, 12)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(285, 31)
        Me.Label28.TabIndex = 40
        Me.Label28.Tag = "6112"
        Me.Label28.Text = "Estructura dels Centres de Cost"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(9, 9)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(188, 31)
        Me.Label25.TabIndex = 38
        Me.Label25.Tag = "6110.05"
        Me.Label25.Text = "Centres de Cost"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkCostos
        '
        Me.chkCostos.AutoSize = True
        Me.chkCostos.Location = New System.Drawing.Point(202, 14)
        Me.chkCostos.Name = "chkCostos"
        Me.chkCostos.Size = New System.Drawing.Size(15, 14)
        Me.chkCostos.TabIndex = 39
        Me.chkCostos.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(14, 511)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(303, 31)
        Me.Label26.TabIndex = 36
        Me.Label26.Tag = "1202.001"
        Me.Label26.Text = "Gestió cartera de clients"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkCar
        '
        Me.chkCar.AutoSize = True
        Me.chkCar.Location = New System.Drawing.Point(322, 515)
        Me.chkCar.Name = "chkCar"
        Me.chkCar.Size = New System.Drawing.Size(15, 14)
        Me.chkCar.TabIndex = 37
        Me.chkCar.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(0, 480)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(316, 31)
        Me.Label27.TabIndex = 34
        Me.Label27.Tag = "6600"
        Me.Label27.Text = "Gestió d'amortització d'immobilitzats"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAmort
        '
        Me.chkAmort.AutoSize = True
        Me.chkAmort.Location = New System.Drawing.Point(322, 485)
        Me.chkAmort.Name = "chkAmort"
        Me.chkAmort.Size = New System.Drawing.Size(15, 14)
        Me.chkAmort.TabIndex = 35
        Me.chkAmort.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(14, 474)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1019, 0)
        Me.Panel4.TabIndex = 38
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(14, 349)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1019, 0)
        Me.Panel3.TabIndex = 26
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(14, 445)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(303, 31)
        Me.Label21.TabIndex = 32
        Me.Label21.Tag = "6110.12"
        Me.Label21.Text = "Verificar la integritat dels codis NIF"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkComprovarNif
        '
        Me.chkComprovarNif.AutoSize = True
        Me.chkComprovarNif.Location = New System.Drawing.Point(324, 449)
        Me.chkComprovarNif.Name = "chkComprovarNif"
        Me.chkComprovarNif.Size = New System.Drawing.Size(15, 14)
        Me.chkComprovarNif.TabIndex = 33
        Me.chkComprovarNif.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(14, 414)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(303, 31)
        Me.Label22.TabIndex = 30
        Me.Label22.Tag = "6110.07"
        Me.Label22.Text = "Anotar a la llista de recents"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkRecents
        '
        Me.chkRecents.AutoSize = True
        Me.chkRecents.Location = New System.Drawing.Point(324, 418)
        Me.chkRecents.Name = "chkRecents"
        Me.chkRecents.Size = New System.Drawing.Size(15, 14)
        Me.chkRecents.TabIndex = 31
        Me.chkRecents.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(14, 383)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(303, 31)
        Me.Label23.TabIndex = 28
        Me.Label23.Tag = "6110.08"
        Me.Label23.Text = "Múltiples Diaris"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkMultiDiari
        '
        Me.chkMultiDiari.AutoSize = True
        Me.chkMultiDiari.Location = New System.Drawing.Point(324, 388)
        Me.chkMultiDiari.Name = "chkMultiDiari"
        Me.chkMultiDiari.Size = New System.Drawing.Size(15, 14)
        Me.chkMultiDiari.TabIndex = 29
        Me.chkMultiDiari.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(14, 352)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(303, 31)
        Me.Label24.TabIndex = 30
        Me.Label24.Tag = "6110.06"
        Me.Label24.Text = "Moneda estrangera"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDivises
        '
        Me.chkDivises.AutoSize = True
        Me.chkDivises.Location = New System.Drawing.Point(324, 357)
        Me.chkDivises.Name = "chkDivises"
        Me.chkDivises.Size = New System.Drawing.Size(15, 14)
        Me.chkDivises.TabIndex = 27
        Me.chkDivises.UseVisualStyleBackColor = True
        '
        'lblPagComptes
        '
        Me.lblPagComptes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagComptes.ForeColor = System.Drawing.Color.Navy
        Me.lblPagComptes.Location = New System.Drawing.Point(351, 322)
        Me.lblPagComptes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPagComptes.Name = "lblPagComptes"
        Me.lblPagComptes.Size = New System.Drawing.Size(600, 31)
        Me.lblPagComptes.TabIndex = 25
        Me.lblPagComptes.Tag = ""
        Me.lblPagComptes.Text = "-"
        Me.lblPagComptes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(14, 322)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(303, 31)
        Me.Label13.TabIndex = 23
        Me.Label13.Tag = "6110.04"
        Me.Label13.Text = "Efectes a pagar"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPag
        '
        Me.chkPag.AutoSize = True
        Me.chkPag.Location = New System.Drawing.Point(324, 326)
        Me.chkPag.Name = "chkPag"
        Me.chkPag.Size = New System.Drawing.Size(15, 14)
        Me.chkPag.TabIndex = 24
        Me.chkPag.UseVisualStyleBackColor = True
        '
        'lblCobComptes
        '
        Me.lblCobComptes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCobComptes.ForeColor = System.Drawing.Color.Navy
        Me.lblCobComptes.Location = New System.Drawing.Point(351, 291)
        Me.lblCobComptes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCobComptes.Name = "lblCobComptes"
        Me.lblCobComptes.Size = New System.Drawing.Size(600, 31)
        Me.lblCobComptes.TabIndex = 22
        Me.lblCobComptes.Tag = ""
        Me.lblCobComptes.Text = "-"
        Me.lblCobComptes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(14, 291)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(303, 31)
        Me.Label11.TabIndex = 20
        Me.Label11.Tag = "6110.03"
        Me.Label11.Text = "Efectes a cobrar"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkCob
        '
        Me.chkCob.AutoSize = True
        Me.chkCob.Location = New System.Drawing.Point(324, 295)
        Me.chkCob.Name = "chkCob"
        Me.chkCob.Size = New System.Drawing.Size(15, 14)
        Me.chkCob.TabIndex = 21
        Me.chkCob.UseVisualStyleBackColor = True
        '
        'lblDonacionsComptes
        '
        Me.lblDonacionsComptes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDonacionsComptes.ForeColor = System.Drawing.Color.Navy
        Me.lblDonacionsComptes.Location = New System.Drawing.Point(351, 260)
        Me.lblDonacionsComptes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDonacionsComptes.Name = "lblDonacionsComptes"
        Me.lblDonacionsComptes.Size = New System.Drawing.Size(600, 31)
        Me.lblDonacionsComptes.TabIndex = 19
        Me.lblDonacionsComptes.Tag = ""
        Me.lblDonacionsComptes.Text = "-"
        Me.lblDonacionsComptes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldonacions
        '
        Me.lbldonacions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldonacions.ForeColor = System.Drawing.Color.Navy
        Me.lbldonacions.Location = New System.Drawing.Point(14, 260)
        Me.lbldonacions.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbldonacions.Name = "lbldonacions"
        Me.lbldonacions.Size = New System.Drawing.Size(303, 31)
        Me.lbldonacions.TabIndex = 17
        Me.lbldonacions.Tag = "6110.13"
        Me.lbldonacions.Text = "Registre de donacions (model 182)"
        Me.lbldonacions.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDonacions
        '
        Me.chkDonacions.AutoSize = True
        Me.chkDonacions.Location = New System.Drawing.Point(324, 265)
        Me.chkDonacions.Name = "chkDonacions"
        Me.chkDonacions.Size = New System.Drawing.Size(15, 14)
        Me.chkDonacions.TabIndex = 18
        Me.chkDonacions.UseVisualStyleBackColor = True
        '
        'lblIRPFComptes
        '
        Me.lblIRPFComptes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIRPFComptes.ForeColor = System.Drawing.Color.Navy
        Me.lblIRPFComptes.Location = New System.Drawing.Point(351, 229)
        Me.lblIRPFComptes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIRPFComptes.Name = "lblIRPFComptes"
        Me.lblIRPFComptes.Size = New System.Drawing.Size(600, 31)
        Me.lblIRPFComptes.TabIndex = 16
        Me.lblIRPFComptes.Tag = "5600.008"
        Me.lblIRPFComptes.Text = "-"
        Me.lblIRPFComptes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIRPF
        '
        Me.lblIRPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIRPF.ForeColor = System.Drawing.Color.Navy
        Me.lblIRPF.Location = New System.Drawing.Point(14, 229)
        Me.lblIRPF.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIRPF.Name = "lblIRPF"
        Me.lblIRPF.Size = New System.Drawing.Size(303, 31)
        Me.lblIRPF.TabIndex = 14
        Me.lblIRPF.Tag = "6110.02"
        Me.lblIRPF.Text = "Registre de retencions IRPF"
        Me.lblIRPF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkIRPF
        '
        Me.chkIRPF.AutoSize = True
        Me.chkIRPF.Location = New System.Drawing.Point(324, 234)
        Me.chkIRPF.Name = "chkIRPF"
        Me.chkIRPF.Size = New System.Drawing.Size(15, 14)
        Me.chkIRPF.TabIndex = 15
        Me.chkIRPF.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.comboSiiEnviamentMT)
        Me.Panel1.Controls.Add(Me.lblSIIenviament)
        Me.Panel1.Controls.Add(Me.lblIvaSupComptes)
        Me.Panel1.Controls.Add(Me.lblIvaRepComptes)
        Me.Panel1.Controls.Add(Me.LblIVARep)
        Me.Panel1.Controls.Add(Me.ChkSII)
        Me.Panel1.Controls.Add(Me.LblIVASup)
        Me.Panel1.Location = New System.Drawing.Point(350, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(617, 93)
        Me.Panel1.TabIndex = 13
        '
        'comboSiiEnviamentMT
        '
        Me.comboSiiEnviamentMT.FormattingEnabled = True
        Me.comboSiiEnviamentMT.Items.AddRange(New Object() {"", "M", "T"})
        Me.comboSiiEnviamentMT.Location = New System.Drawing.Point(556, 60)
        Me.comboSiiEnviamentMT.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.comboSiiEnviamentMT.MaxLength = 1
        Me.comboSiiEnviamentMT.Name = "comboSiiEnviamentMT"
        Me.comboSiiEnviamentMT.Size = New System.Drawing.Size(52, 28)
        Me.comboSiiEnviamentMT.TabIndex = 7
        '
        'lblSIIenviament
        '
        Me.lblSIIenviament.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSIIenviament.ForeColor = System.Drawing.Color.Navy
        Me.lblSIIenviament.Location = New System.Drawing.Point(288, 65)
        Me.lblSIIenviament.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSIIenviament.Name = "lblSIIenviament"
        Me.lblSIIenviament.Size = New System.Drawing.Size(264, 22)
        Me.lblSIIenviament.TabIndex = 6
        Me.lblSIIenviament.Tag = "6110.15"
        Me.lblSIIenviament.Text = "Enviament. Mensual / Trimestral"
        Me.lblSIIenviament.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIvaSupComptes
        '
        Me.lblIvaSupComptes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIvaSupComptes.ForeColor = System.Drawing.Color.Navy
        Me.lblIvaSupComptes.Location = New System.Drawing.Point(117, 28)
        Me.lblIvaSupComptes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIvaSupComptes.Name = "lblIvaSupComptes"
        Me.lblIvaSupComptes.Size = New System.Drawing.Size(483, 35)
        Me.lblIvaSupComptes.TabIndex = 4
        Me.lblIvaSupComptes.Tag = "5600.008"
        Me.lblIvaSupComptes.Text = "-"
        Me.lblIvaSupComptes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIvaRepComptes
        '
        Me.lblIvaRepComptes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIvaRepComptes.ForeColor = System.Drawing.Color.Navy
        Me.lblIvaRepComptes.Location = New System.Drawing.Point(117, 0)
        Me.lblIvaRepComptes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIvaRepComptes.Name = "lblIvaRepComptes"
        Me.lblIvaRepComptes.Size = New System.Drawing.Size(483, 35)
        Me.lblIvaRepComptes.TabIndex = 2
        Me.lblIvaRepComptes.Tag = "5600.008"
        Me.lblIvaRepComptes.Text = "-"
        Me.lblIvaRepComptes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblIVARep
        '
        Me.LblIVARep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIVARep.ForeColor = System.Drawing.Color.Navy
        Me.LblIVARep.Location = New System.Drawing.Point(2, 0)
        Me.LblIVARep.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblIVARep.Name = "LblIVARep"
        Me.LblIVARep.Size = New System.Drawing.Size(123, 35)
        Me.LblIVARep.TabIndex = 1
        Me.LblIVARep.Tag = "5600.004"
        Me.LblIVARep.Text = "IVA repercutit: "
        Me.LblIVARep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkSII
        '
        Me.ChkSII.AutoSize = True
        Me.ChkSII.ForeColor = System.Drawing.Color.Navy
        Me.ChkSII.Location = New System.Drawing.Point(6, 62)
        Me.ChkSII.Name = "ChkSII"
        Me.ChkSII.Size = New System.Drawing.Size(234, 24)
        Me.ChkSII.TabIndex = 5
        Me.ChkSII.Tag = "6110.14"
        Me.ChkSII.Text = "Mostrar camps i operativa SII"
        Me.ChkSII.UseVisualStyleBackColor = True
        '
        'LblIVASup
        '
        Me.LblIVASup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIVASup.ForeColor = System.Drawing.Color.Navy
        Me.LblIVASup.Location = New System.Drawing.Point(2, 28)
        Me.LblIVASup.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblIVASup.Name = "LblIVASup"
        Me.LblIVASup.Size = New System.Drawing.Size(123, 35)
        Me.LblIVASup.TabIndex = 3
        Me.LblIVASup.Tag = "5600.005"
        Me.LblIVASup.Text = "IVA suportat: "
        Me.LblIVASup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(9, 162)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(303, 31)
        Me.Label9.TabIndex = 11
        Me.Label9.Tag = "6110.01"
        Me.Label9.Text = "Registre d'IVA"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkIVA
        '
        Me.ChkIVA.AutoSize = True
        Me.ChkIVA.Location = New System.Drawing.Point(324, 168)
        Me.ChkIVA.Name = "ChkIVA"
        Me.ChkIVA.Size = New System.Drawing.Size(15, 14)
        Me.ChkIVA.TabIndex = 12
        Me.ChkIVA.UseVisualStyleBackColor = True
        '
        'ComboIdioma
        '
        Me.ComboIdioma.FormattingEnabled = True
        Me.ComboIdioma.Items.AddRange(New Object() {"CA -Català", "ES -Español", "EN -English", "FR -Français", "AN -Català(Andorra)"})
        Me.ComboIdioma.Location = New System.Drawing.Point(675, 91)
        Me.ComboIdioma.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ComboIdioma.Name = "ComboIdioma"
        Me.ComboIdioma.Size = New System.Drawing.Size(190, 28)
        Me.ComboIdioma.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(462, 80)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(204, 49)
        Me.Label8.TabIndex = 9
        Me.Label8.Tag = "6111"
        Me.Label8.Text = "Idioma"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboPGC
        '
        Me.ComboPGC.FormattingEnabled = True
        Me.ComboPGC.Location = New System.Drawing.Point(222, 91)
        Me.ComboPGC.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ComboPGC.Name = "ComboPGC"
        Me.ComboPGC.Size = New System.Drawing.Size(190, 28)
        Me.ComboPGC.TabIndex = 8
        '
        'txtNivells
        '
        Me.txtNivells.Location = New System.Drawing.Point(734, 26)
        Me.txtNivells.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNivells.Name = "txtNivells"
        Me.txtNivells.ReadOnly = True
        Me.txtNivells.Size = New System.Drawing.Size(127, 26)
        Me.txtNivells.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(494, 15)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(231, 49)
        Me.Label7.TabIndex = 5
        Me.Label7.Tag = "6109"
        Me.Label7.Text = "Estructura del Pla de Comptes"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(9, 80)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(204, 49)
        Me.Label6.TabIndex = 7
        Me.Label6.Tag = "3040.102"
        Me.Label6.Text = "Pla General de Comptabilitat de referència"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDataFi
        '
        Me.txtDataFi.Location = New System.Drawing.Point(315, 26)
        Me.txtDataFi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDataFi.Name = "txtDataFi"
        Me.txtDataFi.ReadOnly = True
        Me.txtDataFi.Size = New System.Drawing.Size(97, 26)
        Me.txtDataFi.TabIndex = 4
        Me.txtDataFi.Text = "01/12/1234"
        '
        'lblA
        '
        Me.lblA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA.ForeColor = System.Drawing.Color.Navy
        Me.lblA.Location = New System.Drawing.Point(285, 28)
        Me.lblA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(30, 26)
        Me.lblA.TabIndex = 3
        Me.lblA.Tag = "100"
        Me.lblA.Text = "a"
        Me.lblA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDe
        '
        Me.lblDe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDe.ForeColor = System.Drawing.Color.Navy
        Me.lblDe.Location = New System.Drawing.Point(129, 28)
        Me.lblDe.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDe.Name = "lblDe"
        Me.lblDe.Size = New System.Drawing.Size(51, 26)
        Me.lblDe.TabIndex = 1
        Me.lblDe.Tag = "101"
        Me.lblDe.Text = "de"
        Me.lblDe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDataInici
        '
        Me.txtDataInici.Location = New System.Drawing.Point(184, 26)
        Me.txtDataInici.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDataInici.Name = "txtDataInici"
        Me.txtDataInici.ReadOnly = True
        Me.txtDataInici.Size = New System.Drawing.Size(97, 26)
        Me.txtDataInici.TabIndex = 2
        Me.txtDataInici.Text = "01/12/1234"
        '
        'lblPeriode
        '
        Me.lblPeriode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriode.ForeColor = System.Drawing.Color.Navy
        Me.lblPeriode.Location = New System.Drawing.Point(22, 28)
        Me.lblPeriode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPeriode.Name = "lblPeriode"
        Me.lblPeriode.Size = New System.Drawing.Size(111, 26)
        Me.lblPeriode.TabIndex = 0
        Me.lblPeriode.Tag = "30"
        Me.lblPeriode.Text = "Exercici "
        Me.lblPeriode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_tabSeguretat
        '
        Me._tabSeguretat.BackColor = System.Drawing.SystemColors.Control
        Me._tabSeguretat.Controls.Add(Me.btnAjuda)
        Me._tabSeguretat.Controls.Add(Me.frameContrasAccess)
        Me._tabSeguretat.Controls.Add(Me.frameContrasGemWin)
        Me._tabSeguretat.Controls.Add(Me.chkNomesConsulta)
        Me._tabSeguretat.Controls.Add(Me.txtDataBloqueig)
        Me._tabSeguretat.Controls.Add(Me.btnCalendari)
        Me._tabSeguretat.Controls.Add(Me.Label10)
        Me._tabSeguretat.Location = New System.Drawing.Point(4, 29)
        Me._tabSeguretat.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._tabSeguretat.Name = "_tabSeguretat"
        Me._tabSeguretat.Size = New System.Drawing.Size(1062, 673)
        Me._tabSeguretat.TabIndex = 2
        Me._tabSeguretat.Tag = "1052.103"
        Me._tabSeguretat.Text = "Seguretat / Contrasenyes"
        '
        'btnAjuda
        '
        Me.btnAjuda.Image = CType(resources.GetObject("btnAjuda.Image"), System.Drawing.Image)
        Me.btnAjuda.Location = New System.Drawing.Point(864, 189)
        Me.btnAjuda.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAjuda.Name = "btnAjuda"
        Me.btnAjuda.Size = New System.Drawing.Size(87, 95)
        Me.btnAjuda.TabIndex = 6
        Me.btnAjuda.Tag = "65"
        Me.btnAjuda.Text = "Ajuda"
        Me.btnAjuda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAjuda.UseVisualStyleBackColor = True
        '
        'frameContrasAccess
        '
        Me.frameContrasAccess.Controls.Add(Me.pictClauVermella)
        Me.frameContrasAccess.Controls.Add(Me.pictClauVerda)
        Me.frameContrasAccess.Controls.Add(Me.btnContraGenèrica)
        Me.frameContrasAccess.Controls.Add(Me.lblContrasenyaAccess)
        Me.frameContrasAccess.ForeColor = System.Drawing.Color.Navy
        Me.frameContrasAccess.Location = New System.Drawing.Point(57, 452)
        Me.frameContrasAccess.Name = "frameContrasAccess"
        Me.frameContrasAccess.Size = New System.Drawing.Size(786, 155)
        Me.frameContrasAccess.TabIndex = 5
        Me.frameContrasAccess.TabStop = False
        Me.frameContrasAccess.Tag = "1052.301"
        Me.frameContrasAccess.Text = "Contrasenyes internes de la base de dades Access"
        '
        'pictClauVermella
        '
        Me.pictClauVermella.Image = CType(resources.GetObject("pictClauVermella.Image"), System.Drawing.Image)
        Me.pictClauVermella.Location = New System.Drawing.Point(711, 28)
        Me.pictClauVermella.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pictClauVermella.Name = "pictClauVermella"
        Me.pictClauVermella.Size = New System.Drawing.Size(30, 31)
        Me.pictClauVermella.TabIndex = 26
        Me.pictClauVermella.TabStop = False
        '
        'pictClauVerda
        '
        Me.pictClauVerda.Image = CType(resources.GetObject("pictClauVerda.Image"), System.Drawing.Image)
        Me.pictClauVerda.Location = New System.Drawing.Point(680, 28)
        Me.pictClauVerda.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pictClauVerda.Name = "pictClauVerda"
        Me.pictClauVerda.Size = New System.Drawing.Size(30, 31)
        Me.pictClauVerda.TabIndex = 25
        Me.pictClauVerda.TabStop = False
        '
        'btnContraGenèrica
        '
        Me.btnContraGenèrica.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnContraGenèrica.Enabled = False
        Me.btnContraGenèrica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContraGenèrica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnContraGenèrica.Location = New System.Drawing.Point(206, 74)
        Me.btnContraGenèrica.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnContraGenèrica.Name = "btnContraGenèrica"
        Me.btnContraGenèrica.Size = New System.Drawing.Size(381, 42)
        Me.btnContraGenèrica.TabIndex = 1
        Me.btnContraGenèrica.TabStop = False
        Me.btnContraGenèrica.Text = "activar/desactiv. la contrasenya genèrica"
        Me.btnContraGenèrica.UseVisualStyleBackColor = True
        '
        'lblContrasenyaAccess
        '
        Me.lblContrasenyaAccess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContrasenyaAccess.ForeColor = System.Drawing.Color.Navy
        Me.lblContrasenyaAccess.Location = New System.Drawing.Point(18, 46)
        Me.lblContrasenyaAccess.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblContrasenyaAccess.Name = "lblContrasenyaAccess"
        Me.lblContrasenyaAccess.Size = New System.Drawing.Size(750, 23)
        Me.lblContrasenyaAccess.TabIndex = 0
        Me.lblContrasenyaAccess.Tag = "61.002"
        Me.lblContrasenyaAccess.Text = "La base de dades està protegida per una contrasenya"
        Me.lblContrasenyaAccess.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frameContrasGemWin
        '
        Me.frameContrasGemWin.Controls.Add(Me.Label20)
        Me.frameContrasGemWin.Controls.Add(Me.Label19)
        Me.frameContrasGemWin.Controls.Add(Me.Label18)
        Me.frameContrasGemWin.Controls.Add(Me.Label17)
        Me.frameContrasGemWin.Controls.Add(Me.Panel2)
        Me.frameContrasGemWin.Controls.Add(Me.Label16)
        Me.frameContrasGemWin.Controls.Add(Me.btnPWB)
        Me.frameContrasGemWin.Controls.Add(Me.chkPWB)
        Me.frameContrasGemWin.Controls.Add(Me.Label15)
        Me.frameContrasGemWin.Controls.Add(Me.btnPWI)
        Me.frameContrasGemWin.Controls.Add(Me.chkPWI)
        Me.frameContrasGemWin.Controls.Add(Me.Label14)
        Me.frameContrasGemWin.Controls.Add(Me.btnPWC)
        Me.frameContrasGemWin.Controls.Add(Me.chkPWC)
        Me.frameContrasGemWin.Controls.Add(Me.Label12)
        Me.frameContrasGemWin.Controls.Add(Me.btnPWE)
        Me.frameContrasGemWin.Controls.Add(Me.chkPWE)
        Me.frameContrasGemWin.ForeColor = System.Drawing.Color.Navy
        Me.frameContrasGemWin.Location = New System.Drawing.Point(57, 171)
        Me.frameContrasGemWin.Name = "frameContrasGemWin"
        Me.frameContrasGemWin.Size = New System.Drawing.Size(786, 266)
        Me.frameContrasGemWin.TabIndex = 4
        Me.frameContrasGemWin.TabStop = False
        Me.frameContrasGemWin.Tag = "1052.201"
        Me.frameContrasGemWin.Text = "Contrasenyes d'operativa del GemWin"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(8, 209)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 13)
        Me.Label20.TabIndex = 13
        Me.Label20.Tag = "1052.004"
        Me.Label20.Text = "Balanços :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(8, 158)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(66, 13)
        Me.Label19.TabIndex = 9
        Me.Label19.Tag = "1052.003"
        Me.Label19.Text = "Intervenció :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(8, 108)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Tag = "1052.008"
        Me.Label18.Text = "Consulta :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(8, 57)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Tag = "1052.002"
        Me.Label17.Text = "Entrada :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(12, 142)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(755, 5)
        Me.Panel2.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(160, 211)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(188, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Tag = "1052.204"
        Me.Label16.Text = "Visualització i/o impressió de balanços"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPWB
        '
        Me.btnPWB.AutoSize = True
        Me.btnPWB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPWB.Image = CType(resources.GetObject("btnPWB.Image"), System.Drawing.Image)
        Me.btnPWB.Location = New System.Drawing.Point(126, 203)
        Me.btnPWB.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPWB.Name = "btnPWB"
        Me.btnPWB.Size = New System.Drawing.Size(33, 34)
        Me.btnPWB.TabIndex = 15
        Me.btnPWB.TabStop = False
        Me.btnPWB.UseVisualStyleBackColor = True
        '
        'chkPWB
        '
        Me.chkPWB.AutoSize = True
        Me.chkPWB.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPWB.ForeColor = System.Drawing.Color.Navy
        Me.chkPWB.Location = New System.Drawing.Point(106, 209)
        Me.chkPWB.Name = "chkPWB"
        Me.chkPWB.Size = New System.Drawing.Size(15, 14)
        Me.chkPWB.TabIndex = 14
        Me.chkPWB.Tag = ""
        Me.chkPWB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPWB.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(160, 158)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(173, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Tag = "1052.203"
        Me.Label15.Text = "Modificació i/o eliminació de dades"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPWI
        '
        Me.btnPWI.AutoSize = True
        Me.btnPWI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPWI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPWI.Image = CType(resources.GetObject("btnPWI.Image"), System.Drawing.Image)
        Me.btnPWI.Location = New System.Drawing.Point(126, 151)
        Me.btnPWI.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPWI.Name = "btnPWI"
        Me.btnPWI.Size = New System.Drawing.Size(33, 34)
        Me.btnPWI.TabIndex = 11
        Me.btnPWI.TabStop = False
        Me.btnPWI.UseVisualStyleBackColor = True
        '
        'chkPWI
        '
        Me.chkPWI.AutoSize = True
        Me.chkPWI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPWI.ForeColor = System.Drawing.Color.Navy
        Me.chkPWI.Location = New System.Drawing.Point(106, 157)
        Me.chkPWI.Name = "chkPWI"
        Me.chkPWI.Size = New System.Drawing.Size(15, 14)
        Me.chkPWI.TabIndex = 10
        Me.chkPWI.Tag = ""
        Me.chkPWI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPWI.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(160, 108)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(206, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Tag = "1052.208"
        Me.Label14.Text = "Accés a la comptabilitat en mode consulta"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPWC
        '
        Me.btnPWC.AutoSize = True
        Me.btnPWC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPWC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPWC.Image = CType(resources.GetObject("btnPWC.Image"), System.Drawing.Image)
        Me.btnPWC.Location = New System.Drawing.Point(126, 100)
        Me.btnPWC.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPWC.Name = "btnPWC"
        Me.btnPWC.Size = New System.Drawing.Size(33, 34)
        Me.btnPWC.TabIndex = 6
        Me.btnPWC.TabStop = False
        Me.btnPWC.UseVisualStyleBackColor = True
        '
        'chkPWC
        '
        Me.chkPWC.AutoSize = True
        Me.chkPWC.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPWC.ForeColor = System.Drawing.Color.Navy
        Me.chkPWC.Location = New System.Drawing.Point(106, 111)
        Me.chkPWC.Name = "chkPWC"
        Me.chkPWC.Size = New System.Drawing.Size(15, 14)
        Me.chkPWC.TabIndex = 5
        Me.chkPWC.Tag = ""
        Me.chkPWC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPWC.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(160, 57)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(204, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Tag = "1052.202"
        Me.Label12.Text = "Accés a la comptabilitat en mode operatiu"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPWE
        '
        Me.btnPWE.AutoSize = True
        Me.btnPWE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPWE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPWE.Image = CType(resources.GetObject("btnPWE.Image"), System.Drawing.Image)
        Me.btnPWE.Location = New System.Drawing.Point(126, 49)
        Me.btnPWE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPWE.Name = "btnPWE"
        Me.btnPWE.Size = New System.Drawing.Size(33, 34)
        Me.btnPWE.TabIndex = 2
        Me.btnPWE.TabStop = False
        Me.btnPWE.UseVisualStyleBackColor = True
        '
        'chkPWE
        '
        Me.chkPWE.AutoSize = True
        Me.chkPWE.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPWE.ForeColor = System.Drawing.Color.Navy
        Me.chkPWE.Location = New System.Drawing.Point(106, 57)
        Me.chkPWE.Name = "chkPWE"
        Me.chkPWE.Size = New System.Drawing.Size(15, 14)
        Me.chkPWE.TabIndex = 1
        Me.chkPWE.Tag = ""
        Me.chkPWE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPWE.UseVisualStyleBackColor = True
        '
        'chkNomesConsulta
        '
        Me.chkNomesConsulta.AutoSize = True
        Me.chkNomesConsulta.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNomesConsulta.ForeColor = System.Drawing.Color.Navy
        Me.chkNomesConsulta.Location = New System.Drawing.Point(165, 122)
        Me.chkNomesConsulta.Name = "chkNomesConsulta"
        Me.chkNomesConsulta.Size = New System.Drawing.Size(400, 24)
        Me.chkNomesConsulta.TabIndex = 3
        Me.chkNomesConsulta.Tag = "6110.09"
        Me.chkNomesConsulta.Text = "Bloquejar la comptabilitat a mode de només consulta"
        Me.chkNomesConsulta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNomesConsulta.UseVisualStyleBackColor = True
        '
        'txtDataBloqueig
        '
        Me.txtDataBloqueig.Location = New System.Drawing.Point(558, 88)
        Me.txtDataBloqueig.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDataBloqueig.MaxLength = 10
        Me.txtDataBloqueig.Name = "txtDataBloqueig"
        Me.txtDataBloqueig.Size = New System.Drawing.Size(103, 26)
        Me.txtDataBloqueig.TabIndex = 1
        Me.txtDataBloqueig.Text = "01/01/0001"
        '
        'btnCalendari
        '
        Me.btnCalendari.Image = CType(resources.GetObject("btnCalendari.Image"), System.Drawing.Image)
        Me.btnCalendari.Location = New System.Drawing.Point(669, 83)
        Me.btnCalendari.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCalendari.Name = "btnCalendari"
        Me.btnCalendari.Size = New System.Drawing.Size(33, 34)
        Me.btnCalendari.TabIndex = 2
        Me.btnCalendari.TabStop = False
        Me.btnCalendari.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(52, 83)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(504, 26)
        Me.Label10.TabIndex = 0
        Me.Label10.Tag = "6110,11"
        Me.Label10.Text = "Bloquejar qualsevol moviment fins a la data:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_tabApariència
        '
        Me._tabApariència.BackColor = System.Drawing.SystemColors.Control
        Me._tabApariència.Controls.Add(Me.btnColorAplicar)
        Me._tabApariència.Controls.Add(Me.pictLogo)
        Me._tabApariència.Controls.Add(Me.btnColor)
        Me._tabApariència.ForeColor = System.Drawing.SystemColors.ControlText
        Me._tabApariència.Location = New System.Drawing.Point(4, 29)
        Me._tabApariència.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._tabApariència.Name = "_tabApariència"
        Me._tabApariència.Size = New System.Drawing.Size(1062, 673)
        Me._tabApariència.TabIndex = 3
        Me._tabApariència.Tag = "1052.112"
        Me._tabApariència.Text = "Apariència"
        '
        'btnColorAplicar
        '
        Me.btnColorAplicar.Location = New System.Drawing.Point(506, 386)
        Me.btnColorAplicar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnColorAplicar.Name = "btnColorAplicar"
        Me.btnColorAplicar.Size = New System.Drawing.Size(138, 52)
        Me.btnColorAplicar.TabIndex = 22
        Me.btnColorAplicar.Tag = ""
        Me.btnColorAplicar.Text = "Aplicar"
        Me.btnColorAplicar.UseVisualStyleBackColor = True
        '
        'pictLogo
        '
        Me.pictLogo.ErrorImage = Nothing
        Me.pictLogo.Image = My.Resources.Resources.ValteRen
        Me.pictLogo.Location = New System.Drawing.Point(244, 229)
        Me.pictLogo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pictLogo.Name = "pictLogo"
        Me.pictLogo.Size = New System.Drawing.Size(326, 85)
        Me.pictLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictLogo.TabIndex = 21
        Me.pictLogo.TabStop = False
        '
        'btnColor
        '
        Me.btnColor.Location = New System.Drawing.Point(316, 386)
        Me.btnColor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(138, 52)
        Me.btnColor.TabIndex = 0
        Me.btnColor.Tag = "Escollir el color de fons{ES}Escoger el color de fondo"
        Me.btnColor.Text = "Escollir el color de fons"
        Me.btnColor.UseVisualStyleBackColor = True
        '
        '_tabArxiu
        '
        Me._tabArxiu.BackColor = System.Drawing.SystemColors.Control
        Me._tabArxiu.Controls.Add(Me.txtVersióAccess)
        Me._tabArxiu.Controls.Add(Me.txtVersióDades)
        Me._tabArxiu.Controls.Add(Me.txtTamany)
        Me._tabArxiu.Controls.Add(Me.Label4)
        Me._tabArxiu.Controls.Add(Me.lblVersióDades)
        Me._tabArxiu.Controls.Add(Me.lblTamany)
        Me._tabArxiu.Controls.Add(Me.txtArxiu)
        Me._tabArxiu.Controls.Add(Me.lblArxiu)
        Me._tabArxiu.Controls.Add(Me.txtUbicació)
        Me._tabArxiu.Controls.Add(Me.lblUbicació)
        Me._tabArxiu.Location = New System.Drawing.Point(4, 29)
        Me._tabArxiu.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._tabArxiu.Name = "_tabArxiu"
        Me._tabArxiu.Size = New System.Drawing.Size(1062, 673)
        Me._tabArxiu.TabIndex = 4
        Me._tabArxiu.Tag = "32"
        Me._tabArxiu.Text = "Arxiu"
        '
        'txtVersióAccess
        '
        Me.txtVersióAccess.Location = New System.Drawing.Point(772, 126)
        Me.txtVersióAccess.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtVersióAccess.Name = "txtVersióAccess"
        Me.txtVersióAccess.ReadOnly = True
        Me.txtVersióAccess.Size = New System.Drawing.Size(61, 26)
        Me.txtVersióAccess.TabIndex = 21
        Me.txtVersióAccess.Visible = False
        '
        'txtVersióDades
        '
        Me.txtVersióDades.Location = New System.Drawing.Point(508, 126)
        Me.txtVersióDades.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtVersióDades.Name = "txtVersióDades"
        Me.txtVersióDades.ReadOnly = True
        Me.txtVersióDades.Size = New System.Drawing.Size(98, 26)
        Me.txtVersióDades.TabIndex = 20
        '
        'txtTamany
        '
        Me.txtTamany.Location = New System.Drawing.Point(231, 126)
        Me.txtTamany.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTamany.Name = "txtTamany"
        Me.txtTamany.ReadOnly = True
        Me.txtTamany.Size = New System.Drawing.Size(136, 26)
        Me.txtTamany.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(618, 128)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 26)
        Me.Label4.TabIndex = 18
        Me.Label4.Tag = "1052.007"
        Me.Label4.Text = "Versió MS-Access"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'lblVersióDades
        '
        Me.lblVersióDades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersióDades.ForeColor = System.Drawing.Color.Navy
        Me.lblVersióDades.Location = New System.Drawing.Point(354, 128)
        Me.lblVersióDades.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVersióDades.Name = "lblVersióDades"
        Me.lblVersióDades.Size = New System.Drawing.Size(146, 26)
        Me.lblVersióDades.TabIndex = 17
        Me.lblVersióDades.Tag = "1052.006"
        Me.lblVersióDades.Text = "Versió dades"
        Me.lblVersióDades.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTamany
        '
        Me.lblTamany.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTamany.ForeColor = System.Drawing.Color.Navy
        Me.lblTamany.Location = New System.Drawing.Point(76, 128)
        Me.lblTamany.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTamany.Name = "lblTamany"
        Me.lblTamany.Size = New System.Drawing.Size(146, 26)
        Me.lblTamany.TabIndex = 16
        Me.lblTamany.Tag = "1052.005"
        Me.lblTamany.Text = "Tamany"
        Me.lblTamany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtArxiu
        '
        Me.txtArxiu.Location = New System.Drawing.Point(231, 52)
        Me.txtArxiu.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtArxiu.MaxLength = 50
        Me.txtArxiu.Name = "txtArxiu"
        Me.txtArxiu.ReadOnly = True
        Me.txtArxiu.Size = New System.Drawing.Size(602, 26)
        Me.txtArxiu.TabIndex = 15
        '
        'lblArxiu
        '
        Me.lblArxiu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArxiu.ForeColor = System.Drawing.Color.Navy
        Me.lblArxiu.Location = New System.Drawing.Point(9, 54)
        Me.lblArxiu.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArxiu.Name = "lblArxiu"
        Me.lblArxiu.Size = New System.Drawing.Size(213, 26)
        Me.lblArxiu.TabIndex = 14
        Me.lblArxiu.Tag = "32"
        Me.lblArxiu.Text = "Arxiu"
        Me.lblArxiu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUbicació
        '
        Me.txtUbicació.Location = New System.Drawing.Point(231, 92)
        Me.txtUbicació.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtUbicació.MaxLength = 50
        Me.txtUbicació.Name = "txtUbicació"
        Me.txtUbicació.ReadOnly = True
        Me.txtUbicació.Size = New System.Drawing.Size(602, 26)
        Me.txtUbicació.TabIndex = 13
        '
        'lblUbicació
        '
        Me.lblUbicació.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUbicació.ForeColor = System.Drawing.Color.Navy
        Me.lblUbicació.Location = New System.Drawing.Point(9, 94)
        Me.lblUbicació.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUbicació.Name = "lblUbicació"
        Me.lblUbicació.Size = New System.Drawing.Size(213, 26)
        Me.lblUbicació.TabIndex = 12
        Me.lblUbicació.Tag = "1052.001"
        Me.lblUbicació.Text = "Ubicació"
        Me.lblUbicació.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificar.Location = New System.Drawing.Point(18, 743)
        Me.btnModificar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(110, 52)
        Me.btnModificar.TabIndex = 1
        Me.btnModificar.Tag = "5"
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnModificar.UseVisualStyleBackColor = False
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.Location = New System.Drawing.Point(975, 743)
        Me.btnSortir.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(112, 52)
        Me.btnSortir.TabIndex = 2
        Me.btnSortir.Tag = "1"
        Me.btnSortir.Text = "Sortir"
        Me.btnSortir.UseVisualStyleBackColor = True
        '
        'frmComptabActualCaracterístiques
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1106, 803)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1192, 902)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1122, 841)
        Me.Name = "frmComptabActualCaracterístiques"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1052"
        Me.Text = "Característiques de la comptabilitat actual"
        Me.TabControl1.ResumeLayout(False)
        Me._tabIdentificació.ResumeLayout(False)
        Me._tabIdentificació.PerformLayout()
        Me._tabOpcions.ResumeLayout(False)
        Me._tabOpcions.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me._tabSeguretat.ResumeLayout(False)
        Me._tabSeguretat.PerformLayout()
        Me.frameContrasAccess.ResumeLayout(False)
        CType(Me.pictClauVermella, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictClauVerda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameContrasGemWin.ResumeLayout(False)
        Me.frameContrasGemWin.PerformLayout()
        Me._tabApariència.ResumeLayout(False)
        Me._tabApariència.PerformLayout()
        CType(Me.pictLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tabArxiu.ResumeLayout(False)
        Me._tabArxiu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
