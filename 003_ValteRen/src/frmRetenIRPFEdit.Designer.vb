<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRetenIRPFEdit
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

    'NOTE:  The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRetenIRPFEdit))
        Me.btnTriaNIF = New System.Windows.Forms.Button()
        Me.txtRetNúmero = New System.Windows.Forms.TextBox()
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.txtAscData = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtAsdImport = New System.Windows.Forms.TextBox()
        Me.txtRetBase = New System.Windows.Forms.TextBox()
        Me.txtRetNom = New System.Windows.Forms.TextBox()
        Me.txtRetNif = New System.Windows.Forms.TextBox()
        Me.txtRetId = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkRetBloquejat = New System.Windows.Forms.CheckBox()
        Me.grpAssentament = New System.Windows.Forms.GroupBox()
        Me.btnAssentament = New System.Windows.Forms.Button()
        Me.txtAsdIdDet = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtAsdControl = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtAsdImportBis = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtAsdDescripció = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAsdCompte = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtAscDiari = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAscNúmero = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtAscDataBis = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboProvíncies = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.comboClaves = New System.Windows.Forms.ComboBox()
        Me.lblNomDadesFiscals = New System.Windows.Forms.Label()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.grpAssentament.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTriaNIF
        '
        Me.btnTriaNIF.AutoSize = True
        Me.btnTriaNIF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaNIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaNIF.Image = CType(resources.GetObject("btnTriaNIF.Image"), System.Drawing.Image)
        Me.btnTriaNIF.Location = New System.Drawing.Point(246, 82)
        Me.btnTriaNIF.Name = "btnTriaNIF"
        Me.btnTriaNIF.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaNIF.TabIndex = 10
        Me.btnTriaNIF.TabStop = False
        Me.btnTriaNIF.UseVisualStyleBackColor = True
        '
        'txtRetNúmero
        '
        Me.txtRetNúmero.Location = New System.Drawing.Point(140, 9)
        Me.txtRetNúmero.MaxLength = 10
        Me.txtRetNúmero.Name = "txtRetNúmero"
        Me.txtRetNúmero.Size = New System.Drawing.Size(70, 20)
        Me.txtRetNúmero.TabIndex = 1
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(650, 189)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 23
        Me.btnDesar_i_Sortir.Tag = "&Desar i sortir{ES}&Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "&Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'txtAscData
        '
        Me.txtAscData.Location = New System.Drawing.Point(140, 36)
        Me.txtAscData.MaxLength = 10
        Me.txtAscData.Name = "txtAscData"
        Me.txtAscData.ReadOnly = True
        Me.txtAscData.Size = New System.Drawing.Size(70, 20)
        Me.txtAscData.TabIndex = 6
        Me.txtAscData.TabStop = False
        Me.txtAscData.Tag = "RO"
        Me.txtAscData.Text = "01/01/0001"
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(30, 38)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 14)
        Me.Label23.TabIndex = 5
        Me.Label23.Tag = "8"
        Me.Label23.Text = "Data"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAsdImport
        '
        Me.txtAsdImport.Location = New System.Drawing.Point(237, 201)
        Me.txtAsdImport.MaxLength = 13
        Me.txtAsdImport.Name = "txtAsdImport"
        Me.txtAsdImport.ReadOnly = True
        Me.txtAsdImport.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdImport.TabIndex = 20
        Me.txtAsdImport.TabStop = False
        Me.txtAsdImport.Tag = "RO"
        Me.txtAsdImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRetBase
        '
        Me.txtRetBase.Location = New System.Drawing.Point(136, 201)
        Me.txtRetBase.MaxLength = 13
        Me.txtRetBase.Name = "txtRetBase"
        Me.txtRetBase.Size = New System.Drawing.Size(95, 20)
        Me.txtRetBase.TabIndex = 18
        Me.txtRetBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRetNom
        '
        Me.txtRetNom.Location = New System.Drawing.Point(270, 84)
        Me.txtRetNom.MaxLength = 40
        Me.txtRetNom.Name = "txtRetNom"
        Me.txtRetNom.Size = New System.Drawing.Size(340, 20)
        Me.txtRetNom.TabIndex = 12
        Me.txtRetNom.Text = "123456789012345678"
        '
        'txtRetNif
        '
        Me.txtRetNif.Location = New System.Drawing.Point(140, 84)
        Me.txtRetNif.MaxLength = 15
        Me.txtRetNif.Name = "txtRetNif"
        Me.txtRetNif.Size = New System.Drawing.Size(104, 20)
        Me.txtRetNif.TabIndex = 9
        Me.txtRetNif.Text = "123456789"
        '
        'txtRetId
        '
        Me.txtRetId.Location = New System.Drawing.Point(553, 9)
        Me.txtRetId.MaxLength = 10
        Me.txtRetId.Name = "txtRetId"
        Me.txtRetId.ReadOnly = True
        Me.txtRetId.Size = New System.Drawing.Size(54, 20)
        Me.txtRetId.TabIndex = 4
        Me.txtRetId.TabStop = False
        Me.txtRetId.Tag = "RO"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(58, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Tag = "7"
        Me.Label9.Text = "Número"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(332, 185)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 13)
        Me.Label16.TabIndex = 21
        Me.Label16.Tag = ""
        Me.Label16.Text = "%"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(237, 185)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Tag = "125.001"
        Me.Label15.Text = "Import Retenció"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(142, 185)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Tag = "122"
        Me.Label14.Text = "Base Imposable"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(8, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Tag = "9510"
        Me.Label3.Text = "Clave de percepció"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(273, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Tag = "29"
        Me.Label11.Text = "Nom"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(140, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Tag = "121"
        Me.Label12.Text = "NIF"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(45, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Tag = "43"
        Me.Label13.Text = "Proveïdor"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(471, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Tag = ""
        Me.Label7.Text = "Id"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkRetBloquejat
        '
        Me.chkRetBloquejat.AutoSize = True
        Me.chkRetBloquejat.ForeColor = System.Drawing.Color.Navy
        Me.chkRetBloquejat.Location = New System.Drawing.Point(303, 10)
        Me.chkRetBloquejat.Name = "chkRetBloquejat"
        Me.chkRetBloquejat.Size = New System.Drawing.Size(111, 17)
        Me.chkRetBloquejat.TabIndex = 2
        Me.chkRetBloquejat.TabStop = False
        Me.chkRetBloquejat.Tag = "46.002"
        Me.chkRetBloquejat.Text = "Registre bloquejat"
        Me.chkRetBloquejat.UseVisualStyleBackColor = True
        '
        'grpAssentament
        '
        Me.grpAssentament.Controls.Add(Me.btnAssentament)
        Me.grpAssentament.Controls.Add(Me.txtAsdIdDet)
        Me.grpAssentament.Controls.Add(Me.Label24)
        Me.grpAssentament.Controls.Add(Me.txtAsdControl)
        Me.grpAssentament.Controls.Add(Me.Label22)
        Me.grpAssentament.Controls.Add(Me.txtAsdImportBis)
        Me.grpAssentament.Controls.Add(Me.Label21)
        Me.grpAssentament.Controls.Add(Me.txtAsdDescripció)
        Me.grpAssentament.Controls.Add(Me.Label20)
        Me.grpAssentament.Controls.Add(Me.txtAsdCompte)
        Me.grpAssentament.Controls.Add(Me.Label19)
        Me.grpAssentament.Controls.Add(Me.txtAscDiari)
        Me.grpAssentament.Controls.Add(Me.Label18)
        Me.grpAssentament.Controls.Add(Me.txtAscNúmero)
        Me.grpAssentament.Controls.Add(Me.Label17)
        Me.grpAssentament.Controls.Add(Me.txtAscDataBis)
        Me.grpAssentament.Controls.Add(Me.Label1)
        Me.grpAssentament.Location = New System.Drawing.Point(5, 229)
        Me.grpAssentament.Name = "grpAssentament"
        Me.grpAssentament.Size = New System.Drawing.Size(743, 93)
        Me.grpAssentament.TabIndex = 24
        Me.grpAssentament.TabStop = False
        Me.grpAssentament.Tag = "18.002"
        Me.grpAssentament.Text = "Assentament"
        '
        'btnAssentament
        '
        Me.btnAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssentament.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAssentament.Location = New System.Drawing.Point(125, 61)
        Me.btnAssentament.Name = "btnAssentament"
        Me.btnAssentament.Size = New System.Drawing.Size(130, 26)
        Me.btnAssentament.TabIndex = 31
        Me.btnAssentament.Tag = "3500.001"
        Me.btnAssentament.Text = "Consultar assentament"
        Me.btnAssentament.UseVisualStyleBackColor = False
        '
        'txtAsdIdDet
        '
        Me.txtAsdIdDet.Location = New System.Drawing.Point(27, 67)
        Me.txtAsdIdDet.MaxLength = 10
        Me.txtAsdIdDet.Name = "txtAsdIdDet"
        Me.txtAsdIdDet.ReadOnly = True
        Me.txtAsdIdDet.Size = New System.Drawing.Size(54, 20)
        Me.txtAsdIdDet.TabIndex = 15
        Me.txtAsdIdDet.TabStop = False
        Me.txtAsdIdDet.Tag = "RO"
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(2, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(23, 13)
        Me.Label24.TabIndex = 14
        Me.Label24.Tag = ""
        Me.Label24.Text = "Id"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAsdControl
        '
        Me.txtAsdControl.Location = New System.Drawing.Point(555, 35)
        Me.txtAsdControl.MaxLength = 60
        Me.txtAsdControl.Name = "txtAsdControl"
        Me.txtAsdControl.ReadOnly = True
        Me.txtAsdControl.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdControl.TabIndex = 11
        Me.txtAsdControl.TabStop = False
        Me.txtAsdControl.Tag = "RO"
        Me.txtAsdControl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(554, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(89, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Tag = "17"
        Me.Label22.Text = "Control"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAsdImportBis
        '
        Me.txtAsdImportBis.Location = New System.Drawing.Point(649, 35)
        Me.txtAsdImportBis.MaxLength = 13
        Me.txtAsdImportBis.Name = "txtAsdImportBis"
        Me.txtAsdImportBis.ReadOnly = True
        Me.txtAsdImportBis.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdImportBis.TabIndex = 13
        Me.txtAsdImportBis.TabStop = False
        Me.txtAsdImportBis.Tag = "RO"
        Me.txtAsdImportBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(648, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(89, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Tag = "11"
        Me.Label21.Text = "Import"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAsdDescripció
        '
        Me.txtAsdDescripció.Location = New System.Drawing.Point(273, 35)
        Me.txtAsdDescripció.MaxLength = 40
        Me.txtAsdDescripció.Name = "txtAsdDescripció"
        Me.txtAsdDescripció.ReadOnly = True
        Me.txtAsdDescripció.Size = New System.Drawing.Size(273, 20)
        Me.txtAsdDescripció.TabIndex = 9
        Me.txtAsdDescripció.TabStop = False
        Me.txtAsdDescripció.Tag = "RO"
        Me.txtAsdDescripció.Text = "123456789012345678"
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(276, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(148, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Tag = "10"
        Me.Label20.Text = "Descripció"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAsdCompte
        '
        Me.txtAsdCompte.Location = New System.Drawing.Point(201, 35)
        Me.txtAsdCompte.MaxLength = 9
        Me.txtAsdCompte.Name = "txtAsdCompte"
        Me.txtAsdCompte.ReadOnly = True
        Me.txtAsdCompte.Size = New System.Drawing.Size(66, 20)
        Me.txtAsdCompte.TabIndex = 7
        Me.txtAsdCompte.TabStop = False
        Me.txtAsdCompte.Tag = "RO"
        Me.txtAsdCompte.Text = "123456789"
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(201, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Tag = "9"
        Me.Label19.Text = "Compte"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAscDiari
        '
        Me.txtAscDiari.Location = New System.Drawing.Point(5, 35)
        Me.txtAscDiari.MaxLength = 10
        Me.txtAscDiari.Name = "txtAscDiari"
        Me.txtAscDiari.ReadOnly = True
        Me.txtAscDiari.Size = New System.Drawing.Size(38, 20)
        Me.txtAscDiari.TabIndex = 1
        Me.txtAscDiari.TabStop = False
        Me.txtAscDiari.Tag = "RO"
        Me.txtAscDiari.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(5, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Tag = "51"
        Me.Label18.Text = "Diari"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAscNúmero
        '
        Me.txtAscNúmero.Location = New System.Drawing.Point(49, 35)
        Me.txtAscNúmero.MaxLength = 10
        Me.txtAscNúmero.Name = "txtAscNúmero"
        Me.txtAscNúmero.ReadOnly = True
        Me.txtAscNúmero.Size = New System.Drawing.Size(70, 20)
        Me.txtAscNúmero.TabIndex = 3
        Me.txtAscNúmero.TabStop = False
        Me.txtAscNúmero.Tag = "RO"
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(46, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(76, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Tag = "7"
        Me.Label17.Text = "Número"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAscDataBis
        '
        Me.txtAscDataBis.Location = New System.Drawing.Point(125, 35)
        Me.txtAscDataBis.MaxLength = 10
        Me.txtAscDataBis.Name = "txtAscDataBis"
        Me.txtAscDataBis.ReadOnly = True
        Me.txtAscDataBis.Size = New System.Drawing.Size(70, 20)
        Me.txtAscDataBis.TabIndex = 5
        Me.txtAscDataBis.TabStop = False
        Me.txtAscDataBis.Tag = "RO"
        Me.txtAscDataBis.Text = "01/01/0001"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(122, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Tag = "8"
        Me.Label1.Text = "Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comboProvíncies
        '
        Me.comboProvíncies.FormattingEnabled = True
        Me.comboProvíncies.Location = New System.Drawing.Point(140, 151)
        Me.comboProvíncies.Name = "comboProvíncies"
        Me.comboProvíncies.Size = New System.Drawing.Size(129, 21)
        Me.comboProvíncies.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(64, 154)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Tag = "9500"
        Me.Label2.Text = "Província"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboClaves
        '
        Me.comboClaves.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboClaves.FormattingEnabled = True
        Me.comboClaves.Location = New System.Drawing.Point(140, 122)
        Me.comboClaves.Name = "comboClaves"
        Me.comboClaves.Size = New System.Drawing.Size(420, 23)
        Me.comboClaves.TabIndex = 14
        '
        'lblNomDadesFiscals
        '
        Me.lblNomDadesFiscals.ForeColor = System.Drawing.Color.Red
        Me.lblNomDadesFiscals.Location = New System.Drawing.Point(274, 106)
        Me.lblNomDadesFiscals.Name = "lblNomDadesFiscals"
        Me.lblNomDadesFiscals.Size = New System.Drawing.Size(339, 13)
        Me.lblNomDadesFiscals.TabIndex = 30
        Me.lblNomDadesFiscals.Tag = "29"
        Me.lblNomDadesFiscals.Text = "NomDadesFiscals"
        Me.lblNomDadesFiscals.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPercent
        '
        Me.lblPercent.Location = New System.Drawing.Point(335, 203)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(34, 16)
        Me.lblPercent.TabIndex = 31
        Me.lblPercent.Text = "-"
        Me.lblPercent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmRetenIRPFEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 331)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.lblNomDadesFiscals)
        Me.Controls.Add(Me.comboClaves)
        Me.Controls.Add(Me.comboProvíncies)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grpAssentament)
        Me.Controls.Add(Me.btnTriaNIF)
        Me.Controls.Add(Me.txtRetNúmero)
        Me.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Controls.Add(Me.txtAscData)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtAsdImport)
        Me.Controls.Add(Me.txtRetBase)
        Me.Controls.Add(Me.txtRetNom)
        Me.Controls.Add(Me.txtRetNif)
        Me.Controls.Add(Me.txtRetId)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkRetBloquejat)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(770, 370)
        Me.Name = "frmRetenIRPFEdit"
        Me.Tag = "Reten. IRPF Edit"
        Me.Text = "Reten. IRPF Edit"
        Me.grpAssentament.ResumeLayout(False)
        Me.grpAssentament.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTriaNIF As System.Windows.Forms.Button
    Friend WithEvents txtRetNúmero As System.Windows.Forms.TextBox
    Friend WithEvents btnDesar_i_Sortir As System.Windows.Forms.Button
    Friend WithEvents txtAscData As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtAsdImport As System.Windows.Forms.TextBox
    Friend WithEvents txtRetBase As System.Windows.Forms.TextBox
    Friend WithEvents txtRetNom As System.Windows.Forms.TextBox
    Friend WithEvents txtRetNif As System.Windows.Forms.TextBox
    Friend WithEvents txtRetId As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkRetBloquejat As System.Windows.Forms.CheckBox
    Friend WithEvents grpAssentament As System.Windows.Forms.GroupBox
    Friend WithEvents txtAsdIdDet As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtAsdControl As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtAsdImportBis As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtAsdDescripció As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtAsdCompte As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtAscDiari As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtAscNúmero As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtAscDataBis As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboProvíncies As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents comboClaves As System.Windows.Forms.ComboBox
    Friend WithEvents lblNomDadesFiscals As System.Windows.Forms.Label
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents btnAssentament As System.Windows.Forms.Button
End Class
