Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDonacióEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDonacióEdit))
        Me.lblNomDadesFiscals = New System.Windows.Forms.Label()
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
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAscNúmero = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtAscDataBis = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboClaves = New System.Windows.Forms.ComboBox()
        Me.comboProvíncies = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAscDiari = New System.Windows.Forms.TextBox()
        Me.grpAssentament = New System.Windows.Forms.GroupBox()
        Me.btnAssentament = New System.Windows.Forms.Button()
        Me.btnTriaNIF = New System.Windows.Forms.Button()
        Me.txtD182Número = New System.Windows.Forms.TextBox()
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.txtAscData = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtAsdImport = New System.Windows.Forms.TextBox()
        Me.txtD182NaturalesaDelDeclarat = New System.Windows.Forms.TextBox()
        Me.txtD182Nom = New System.Windows.Forms.TextBox()
        Me.txtD182Nif = New System.Windows.Forms.TextBox()
        Me.txtD182Id = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtD182Observacions = New System.Windows.Forms.TextBox()
        Me.chkD182EnEspècie = New System.Windows.Forms.CheckBox()
        Me.lblNaturaleses = New System.Windows.Forms.Label()
        Me.grpAssentament.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNomDadesFiscals
        '
        Me.lblNomDadesFiscals.ForeColor = System.Drawing.Color.Red
        Me.lblNomDadesFiscals.Location = New System.Drawing.Point(272, 74)
        Me.lblNomDadesFiscals.Name = "lblNomDadesFiscals"
        Me.lblNomDadesFiscals.Size = New System.Drawing.Size(339, 13)
        Me.lblNomDadesFiscals.TabIndex = 12
        Me.lblNomDadesFiscals.Tag = "29"
        Me.lblNomDadesFiscals.Text = "NomDadesFiscals"
        Me.lblNomDadesFiscals.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'comboClaves
        '
        Me.comboClaves.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboClaves.FormattingEnabled = True
        Me.comboClaves.Location = New System.Drawing.Point(138, 109)
        Me.comboClaves.Name = "comboClaves"
        Me.comboClaves.Size = New System.Drawing.Size(507, 23)
        Me.comboClaves.TabIndex = 16
        '
        'comboProvíncies
        '
        Me.comboProvíncies.FormattingEnabled = True
        Me.comboProvíncies.Location = New System.Drawing.Point(138, 82)
        Me.comboProvíncies.Name = "comboProvíncies"
        Me.comboProvíncies.Size = New System.Drawing.Size(129, 21)
        Me.comboProvíncies.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(62, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Tag = "9500"
        Me.Label2.Text = "Província"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.grpAssentament.Location = New System.Drawing.Point(6, 229)
        Me.grpAssentament.Name = "grpAssentament"
        Me.grpAssentament.Size = New System.Drawing.Size(743, 93)
        Me.grpAssentament.TabIndex = 26
        Me.grpAssentament.TabStop = False
        Me.grpAssentament.Tag = "18.002"
        Me.grpAssentament.Text = "Assentament"
        '
        'btnAssentament
        '
        Me.btnAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssentament.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAssentament.Location = New System.Drawing.Point(125, 64)
        Me.btnAssentament.Name = "btnAssentament"
        Me.btnAssentament.Size = New System.Drawing.Size(130, 26)
        Me.btnAssentament.TabIndex = 30
        Me.btnAssentament.Tag = "3500.001"
        Me.btnAssentament.Text = "Consultar assentament"
        Me.btnAssentament.UseVisualStyleBackColor = False
        '
        'btnTriaNIF
        '
        Me.btnTriaNIF.AutoSize = True
        Me.btnTriaNIF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaNIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaNIF.Image = CType(resources.GetObject("btnTriaNIF.Image"), System.Drawing.Image)
        Me.btnTriaNIF.Location = New System.Drawing.Point(244, 50)
        Me.btnTriaNIF.Name = "btnTriaNIF"
        Me.btnTriaNIF.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaNIF.TabIndex = 9
        Me.btnTriaNIF.TabStop = False
        Me.btnTriaNIF.UseVisualStyleBackColor = True
        '
        'txtD182Número
        '
        Me.txtD182Número.Location = New System.Drawing.Point(138, 8)
        Me.txtD182Número.MaxLength = 10
        Me.txtD182Número.Name = "txtD182Número"
        Me.txtD182Número.Size = New System.Drawing.Size(70, 20)
        Me.txtD182Número.TabIndex = 1
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(651, 193)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 25
        Me.btnDesar_i_Sortir.Tag = "&Desar i sortir{ES}&Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "&Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'txtAscData
        '
        Me.txtAscData.Location = New System.Drawing.Point(339, 9)
        Me.txtAscData.MaxLength = 10
        Me.txtAscData.Name = "txtAscData"
        Me.txtAscData.ReadOnly = True
        Me.txtAscData.Size = New System.Drawing.Size(70, 20)
        Me.txtAscData.TabIndex = 3
        Me.txtAscData.TabStop = False
        Me.txtAscData.Tag = "RO"
        Me.txtAscData.Text = "01/01/0001"
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(229, 11)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 14)
        Me.Label23.TabIndex = 2
        Me.Label23.Tag = "8"
        Me.Label23.Text = "Data"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAsdImport
        '
        Me.txtAsdImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAsdImport.Location = New System.Drawing.Point(138, 181)
        Me.txtAsdImport.MaxLength = 13
        Me.txtAsdImport.Name = "txtAsdImport"
        Me.txtAsdImport.ReadOnly = True
        Me.txtAsdImport.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdImport.TabIndex = 21
        Me.txtAsdImport.TabStop = False
        Me.txtAsdImport.Tag = "RO"
        Me.txtAsdImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtD182NaturalesaDelDeclarat
        '
        Me.txtD182NaturalesaDelDeclarat.Location = New System.Drawing.Point(138, 145)
        Me.txtD182NaturalesaDelDeclarat.MaxLength = 1
        Me.txtD182NaturalesaDelDeclarat.Name = "txtD182NaturalesaDelDeclarat"
        Me.txtD182NaturalesaDelDeclarat.Size = New System.Drawing.Size(16, 20)
        Me.txtD182NaturalesaDelDeclarat.TabIndex = 18
        Me.txtD182NaturalesaDelDeclarat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtD182Nom
        '
        Me.txtD182Nom.Location = New System.Drawing.Point(268, 52)
        Me.txtD182Nom.MaxLength = 40
        Me.txtD182Nom.Name = "txtD182Nom"
        Me.txtD182Nom.Size = New System.Drawing.Size(340, 20)
        Me.txtD182Nom.TabIndex = 11
        Me.txtD182Nom.Text = "123456789012345678"
        '
        'txtD182Nif
        '
        Me.txtD182Nif.Location = New System.Drawing.Point(138, 52)
        Me.txtD182Nif.MaxLength = 9
        Me.txtD182Nif.Name = "txtD182Nif"
        Me.txtD182Nif.Size = New System.Drawing.Size(104, 20)
        Me.txtD182Nif.TabIndex = 8
        Me.txtD182Nif.Text = "123456789012345"
        '
        'txtD182Id
        '
        Me.txtD182Id.Location = New System.Drawing.Point(554, 9)
        Me.txtD182Id.MaxLength = 10
        Me.txtD182Id.Name = "txtD182Id"
        Me.txtD182Id.ReadOnly = True
        Me.txtD182Id.Size = New System.Drawing.Size(54, 20)
        Me.txtD182Id.TabIndex = 5
        Me.txtD182Id.TabStop = False
        Me.txtD182Id.Tag = "RO"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(56, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Tag = "7"
        Me.Label9.Text = "Número"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(6, 184)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Tag = "11"
        Me.Label15.Text = "Import"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(-3, 148)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(135, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Tag = "2320.02"
        Me.Label14.Text = "Naturalesa del declarat"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(6, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Tag = ""
        Me.Label3.Text = "Clave"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(271, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Tag = "29"
        Me.Label11.Text = "Nom"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(138, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Tag = "121"
        Me.Label12.Text = "NIF"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(43, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Tag = "2320.001"
        Me.Label13.Text = "Donant"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(472, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Tag = ""
        Me.Label7.Text = "Id"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(3, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Tag = "82"
        Me.Label4.Text = "Observacions"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtD182Observacions
        '
        Me.txtD182Observacions.Location = New System.Drawing.Point(138, 209)
        Me.txtD182Observacions.MaxLength = 100
        Me.txtD182Observacions.Name = "txtD182Observacions"
        Me.txtD182Observacions.Size = New System.Drawing.Size(507, 20)
        Me.txtD182Observacions.TabIndex = 24
        '
        'chkD182EnEspècie
        '
        Me.chkD182EnEspècie.AutoSize = True
        Me.chkD182EnEspècie.ForeColor = System.Drawing.Color.Navy
        Me.chkD182EnEspècie.Location = New System.Drawing.Point(268, 183)
        Me.chkD182EnEspècie.Name = "chkD182EnEspècie"
        Me.chkD182EnEspècie.Size = New System.Drawing.Size(226, 17)
        Me.chkD182EnEspècie.TabIndex = 22
        Me.chkD182EnEspècie.Tag = "2320.003"
        Me.chkD182EnEspècie.Text = "Donatiu, aportació o disposició en espècie"
        Me.chkD182EnEspècie.UseVisualStyleBackColor = True
        '
        'lblNaturaleses
        '
        Me.lblNaturaleses.Location = New System.Drawing.Point(163, 135)
        Me.lblNaturaleses.Name = "lblNaturaleses"
        Me.lblNaturaleses.Size = New System.Drawing.Size(468, 43)
        Me.lblNaturaleses.TabIndex = 19
        Me.lblNaturaleses.Text = "Label5"
        '
        'frmDonacióEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 332)
        Me.Controls.Add(Me.lblNaturaleses)
        Me.Controls.Add(Me.chkD182EnEspècie)
        Me.Controls.Add(Me.txtD182Observacions)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblNomDadesFiscals)
        Me.Controls.Add(Me.comboClaves)
        Me.Controls.Add(Me.comboProvíncies)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grpAssentament)
        Me.Controls.Add(Me.btnTriaNIF)
        Me.Controls.Add(Me.txtD182Número)
        Me.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Controls.Add(Me.txtAscData)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtAsdImport)
        Me.Controls.Add(Me.txtD182NaturalesaDelDeclarat)
        Me.Controls.Add(Me.txtD182Nom)
        Me.Controls.Add(Me.txtD182Nif)
        Me.Controls.Add(Me.txtD182Id)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label7)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(770, 370)
        Me.Name = "frmDonacióEdit"
        Me.Text = "Modificació d'una línia del registre de donacions (model 182)"
        Me.grpAssentament.ResumeLayout(False)
        Me.grpAssentament.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub

    Friend WithEvents lblNomDadesFiscals As System.Windows.Forms.Label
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
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtAscNúmero As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtAscDataBis As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboClaves As System.Windows.Forms.ComboBox
    Friend WithEvents comboProvíncies As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAscDiari As System.Windows.Forms.TextBox
    Friend WithEvents grpAssentament As System.Windows.Forms.GroupBox
    Friend WithEvents btnTriaNIF As System.Windows.Forms.Button
    Friend WithEvents txtD182Número As System.Windows.Forms.TextBox
    Friend WithEvents btnDesar_i_Sortir As System.Windows.Forms.Button
    Friend WithEvents txtAscData As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtAsdImport As System.Windows.Forms.TextBox
    Friend WithEvents txtD182NaturalesaDelDeclarat As System.Windows.Forms.TextBox
    Friend WithEvents txtD182Nom As System.Windows.Forms.TextBox
    Friend WithEvents txtD182Nif As System.Windows.Forms.TextBox
    Friend WithEvents txtD182Id As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtD182Observacions As System.Windows.Forms.TextBox
    Friend WithEvents chkD182EnEspècie As System.Windows.Forms.CheckBox
    Friend WithEvents lblNaturaleses As System.Windows.Forms.Label
    Friend WithEvents btnAssentament As System.Windows.Forms.Button

End Class
