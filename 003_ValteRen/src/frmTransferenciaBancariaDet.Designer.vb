<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferenciaBancariaDet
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
		Me.lblComNif = New System.Windows.Forms.Label
		Me.btnSortir = New System.Windows.Forms.Button
		Me.txtVenPagDataSituació = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.txtVenPagSituació = New System.Windows.Forms.TextBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.txtVenPagControl = New System.Windows.Forms.TextBox
		Me.lblEuro = New System.Windows.Forms.Label
		Me.txtVenPagDivisa = New System.Windows.Forms.TextBox
		Me.lblImportDiv = New System.Windows.Forms.Label
		Me.txtVenPagImportDivisa = New System.Windows.Forms.TextBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.txtVenPagImport = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.txtVenPagBanc = New System.Windows.Forms.TextBox
		Me.lblBanc = New System.Windows.Forms.Label
		Me.txtVenPagData = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblComDescripció = New System.Windows.Forms.Label
		Me.txtVenPagProveidor = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.txtVenPagVenciment = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtVenPagId = New System.Windows.Forms.TextBox
		Me.txtTrBnDetNom = New System.Windows.Forms.TextBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.txtTrBnDetIban = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.txtTrBnDetBic = New System.Windows.Forms.TextBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.txtTrBnDetImport = New System.Windows.Forms.TextBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.txtTrBnDetConcepte = New System.Windows.Forms.TextBox
		Me.SuspendLayout()
		'
		'lblComNif
		'
		Me.lblComNif.AutoSize = True
		Me.lblComNif.ForeColor = System.Drawing.Color.Navy
		Me.lblComNif.Location = New System.Drawing.Point(473, 58)
		Me.lblComNif.Name = "lblComNif"
		Me.lblComNif.Size = New System.Drawing.Size(16, 13)
		Me.lblComNif.TabIndex = 9
		Me.lblComNif.Tag = ""
		Me.lblComNif.Text = "---"
		'
		'btnSortir
		'
		Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
		Me.btnSortir.Location = New System.Drawing.Point(453, 372)
		Me.btnSortir.Name = "btnSortir"
		Me.btnSortir.Size = New System.Drawing.Size(98, 36)
		Me.btnSortir.TabIndex = 35
		Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
		Me.btnSortir.Text = "Desar i sortir"
		Me.btnSortir.UseVisualStyleBackColor = False
		'
		'txtVenPagDataSituació
		'
		Me.txtVenPagDataSituació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagDataSituació.Location = New System.Drawing.Point(179, 162)
		Me.txtVenPagDataSituació.MaxLength = 10
		Me.txtVenPagDataSituació.Name = "txtVenPagDataSituació"
		Me.txtVenPagDataSituació.ReadOnly = True
		Me.txtVenPagDataSituació.Size = New System.Drawing.Size(77, 21)
		Me.txtVenPagDataSituació.TabIndex = 23
		'
		'Label9
		'
		Me.Label9.ForeColor = System.Drawing.Color.Navy
		Me.Label9.Location = New System.Drawing.Point(125, 165)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(51, 13)
		Me.Label9.TabIndex = 22
		Me.Label9.Tag = "8"
		Me.Label9.Text = "Data"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtVenPagSituació
		'
		Me.txtVenPagSituació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagSituació.Location = New System.Drawing.Point(100, 162)
		Me.txtVenPagSituació.MaxLength = 2
		Me.txtVenPagSituació.Name = "txtVenPagSituació"
		Me.txtVenPagSituació.ReadOnly = True
		Me.txtVenPagSituació.Size = New System.Drawing.Size(21, 21)
		Me.txtVenPagSituació.TabIndex = 21
		'
		'Label8
		'
		Me.Label8.ForeColor = System.Drawing.Color.Navy
		Me.Label8.Location = New System.Drawing.Point(2, 165)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(91, 13)
		Me.Label8.TabIndex = 20
		Me.Label8.Tag = "83"
		Me.Label8.Text = "Situació"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label7
		'
		Me.Label7.ForeColor = System.Drawing.Color.Navy
		Me.Label7.Location = New System.Drawing.Point(2, 144)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(91, 13)
		Me.Label7.TabIndex = 18
		Me.Label7.Tag = "70"
		Me.Label7.Text = "Document"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtVenPagControl
		'
		Me.txtVenPagControl.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagControl.Location = New System.Drawing.Point(99, 140)
		Me.txtVenPagControl.MaxLength = 60
		Me.txtVenPagControl.Name = "txtVenPagControl"
		Me.txtVenPagControl.ReadOnly = True
		Me.txtVenPagControl.Size = New System.Drawing.Size(134, 21)
		Me.txtVenPagControl.TabIndex = 19
		Me.txtVenPagControl.Tag = ""
		'
		'lblEuro
		'
		Me.lblEuro.AutoSize = True
		Me.lblEuro.ForeColor = System.Drawing.Color.Navy
		Me.lblEuro.Location = New System.Drawing.Point(190, 98)
		Me.lblEuro.Name = "lblEuro"
		Me.lblEuro.Size = New System.Drawing.Size(13, 13)
		Me.lblEuro.TabIndex = 14
		Me.lblEuro.Tag = ""
		Me.lblEuro.Text = "€"
		Me.lblEuro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtVenPagDivisa
		'
		Me.txtVenPagDivisa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagDivisa.Location = New System.Drawing.Point(190, 117)
		Me.txtVenPagDivisa.MaxLength = 3
		Me.txtVenPagDivisa.Name = "txtVenPagDivisa"
		Me.txtVenPagDivisa.ReadOnly = True
		Me.txtVenPagDivisa.Size = New System.Drawing.Size(28, 21)
		Me.txtVenPagDivisa.TabIndex = 17
		'
		'lblImportDiv
		'
		Me.lblImportDiv.ForeColor = System.Drawing.Color.Navy
		Me.lblImportDiv.Location = New System.Drawing.Point(2, 121)
		Me.lblImportDiv.Name = "lblImportDiv"
		Me.lblImportDiv.Size = New System.Drawing.Size(91, 13)
		Me.lblImportDiv.TabIndex = 15
		Me.lblImportDiv.Tag = "16"
		Me.lblImportDiv.Text = "Import Div."
		Me.lblImportDiv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtVenPagImportDivisa
		'
		Me.txtVenPagImportDivisa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagImportDivisa.Location = New System.Drawing.Point(99, 117)
		Me.txtVenPagImportDivisa.MaxLength = 13
		Me.txtVenPagImportDivisa.Name = "txtVenPagImportDivisa"
		Me.txtVenPagImportDivisa.ReadOnly = True
		Me.txtVenPagImportDivisa.Size = New System.Drawing.Size(85, 21)
		Me.txtVenPagImportDivisa.TabIndex = 16
		Me.txtVenPagImportDivisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label5
		'
		Me.Label5.ForeColor = System.Drawing.Color.Navy
		Me.Label5.Location = New System.Drawing.Point(2, 98)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(91, 13)
		Me.Label5.TabIndex = 12
		Me.Label5.Tag = "11"
		Me.Label5.Text = "Import"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtVenPagImport
		'
		Me.txtVenPagImport.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagImport.Location = New System.Drawing.Point(99, 94)
		Me.txtVenPagImport.MaxLength = 13
		Me.txtVenPagImport.Name = "txtVenPagImport"
		Me.txtVenPagImport.ReadOnly = True
		Me.txtVenPagImport.Size = New System.Drawing.Size(85, 21)
		Me.txtVenPagImport.TabIndex = 13
		Me.txtVenPagImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label4
		'
		Me.Label4.ForeColor = System.Drawing.Color.Navy
		Me.Label4.Location = New System.Drawing.Point(2, 4)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(91, 13)
		Me.Label4.TabIndex = 0
		Me.Label4.Tag = "7"
		Me.Label4.Text = "Número"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtVenPagBanc
		'
		Me.txtVenPagBanc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagBanc.Location = New System.Drawing.Point(99, 72)
		Me.txtVenPagBanc.MaxLength = 4
		Me.txtVenPagBanc.Name = "txtVenPagBanc"
		Me.txtVenPagBanc.ReadOnly = True
		Me.txtVenPagBanc.Size = New System.Drawing.Size(34, 21)
		Me.txtVenPagBanc.TabIndex = 11
		'
		'lblBanc
		'
		Me.lblBanc.ForeColor = System.Drawing.Color.Navy
		Me.lblBanc.Location = New System.Drawing.Point(2, 75)
		Me.lblBanc.Name = "lblBanc"
		Me.lblBanc.Size = New System.Drawing.Size(91, 13)
		Me.lblBanc.TabIndex = 10
		Me.lblBanc.Tag = "81"
		Me.lblBanc.Text = "Banc"
		Me.lblBanc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtVenPagData
		'
		Me.txtVenPagData.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagData.Location = New System.Drawing.Point(99, 23)
		Me.txtVenPagData.MaxLength = 10
		Me.txtVenPagData.Name = "txtVenPagData"
		Me.txtVenPagData.ReadOnly = True
		Me.txtVenPagData.Size = New System.Drawing.Size(77, 21)
		Me.txtVenPagData.TabIndex = 3
		'
		'Label1
		'
		Me.Label1.ForeColor = System.Drawing.Color.Navy
		Me.Label1.Location = New System.Drawing.Point(2, 26)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(91, 13)
		Me.Label1.TabIndex = 2
		Me.Label1.Tag = "8"
		Me.Label1.Text = "Data"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblComDescripció
		'
		Me.lblComDescripció.AutoSize = True
		Me.lblComDescripció.ForeColor = System.Drawing.Color.Navy
		Me.lblComDescripció.Location = New System.Drawing.Point(204, 53)
		Me.lblComDescripció.Name = "lblComDescripció"
		Me.lblComDescripció.Size = New System.Drawing.Size(16, 13)
		Me.lblComDescripció.TabIndex = 8
		Me.lblComDescripció.Tag = ""
		Me.lblComDescripció.Text = "---"
		'
		'txtVenPagProveidor
		'
		Me.txtVenPagProveidor.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagProveidor.Location = New System.Drawing.Point(99, 50)
		Me.txtVenPagProveidor.MaxLength = 9
		Me.txtVenPagProveidor.Name = "txtVenPagProveidor"
		Me.txtVenPagProveidor.ReadOnly = True
		Me.txtVenPagProveidor.Size = New System.Drawing.Size(70, 21)
		Me.txtVenPagProveidor.TabIndex = 7
		'
		'Label3
		'
		Me.Label3.ForeColor = System.Drawing.Color.Navy
		Me.Label3.Location = New System.Drawing.Point(2, 53)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(91, 13)
		Me.Label3.TabIndex = 6
		Me.Label3.Tag = "9"
		Me.Label3.Text = "Compte"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtVenPagVenciment
		'
		Me.txtVenPagVenciment.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagVenciment.Location = New System.Drawing.Point(291, 23)
		Me.txtVenPagVenciment.MaxLength = 10
		Me.txtVenPagVenciment.Name = "txtVenPagVenciment"
		Me.txtVenPagVenciment.ReadOnly = True
		Me.txtVenPagVenciment.Size = New System.Drawing.Size(77, 21)
		Me.txtVenPagVenciment.TabIndex = 5
		'
		'Label2
		'
		Me.Label2.ForeColor = System.Drawing.Color.Navy
		Me.Label2.Location = New System.Drawing.Point(194, 26)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(91, 13)
		Me.Label2.TabIndex = 4
		Me.Label2.Tag = "80"
		Me.Label2.Text = "Venciment"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtVenPagId
		'
		Me.txtVenPagId.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVenPagId.Location = New System.Drawing.Point(99, 0)
		Me.txtVenPagId.Name = "txtVenPagId"
		Me.txtVenPagId.ReadOnly = True
		Me.txtVenPagId.Size = New System.Drawing.Size(65, 21)
		Me.txtVenPagId.TabIndex = 1
		Me.txtVenPagId.TabStop = False
		Me.txtVenPagId.Text = "0"
		Me.txtVenPagId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtTrBnDetNom
		'
		Me.txtTrBnDetNom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrBnDetNom.Location = New System.Drawing.Point(1, 222)
		Me.txtTrBnDetNom.MaxLength = 70
		Me.txtTrBnDetNom.Name = "txtTrBnDetNom"
		Me.txtTrBnDetNom.Size = New System.Drawing.Size(508, 21)
		Me.txtTrBnDetNom.TabIndex = 25
		Me.txtTrBnDetNom.Text = "1234567890123456789012345678901234567890123456789012345678901234567890"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.ForeColor = System.Drawing.Color.Navy
		Me.Label10.Location = New System.Drawing.Point(2, 206)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(92, 13)
		Me.Label10.TabIndex = 24
		Me.Label10.Tag = "3020.111"
		Me.Label10.Text = "Nom / Raó Social"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.ForeColor = System.Drawing.Color.Navy
		Me.Label11.Location = New System.Drawing.Point(2, 260)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(32, 13)
		Me.Label11.TabIndex = 26
		Me.Label11.Tag = ""
		Me.Label11.Text = "IBAN"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtTrBnDetIban
		'
		Me.txtTrBnDetIban.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrBnDetIban.Location = New System.Drawing.Point(1, 276)
		Me.txtTrBnDetIban.MaxLength = 70
		Me.txtTrBnDetIban.Name = "txtTrBnDetIban"
		Me.txtTrBnDetIban.Size = New System.Drawing.Size(251, 21)
		Me.txtTrBnDetIban.TabIndex = 27
		Me.txtTrBnDetIban.Text = "1234567890123456789012345678901234"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.ForeColor = System.Drawing.Color.Navy
		Me.Label12.Location = New System.Drawing.Point(259, 260)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(24, 13)
		Me.Label12.TabIndex = 28
		Me.Label12.Tag = ""
		Me.Label12.Text = "BIC"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtTrBnDetBic
		'
		Me.txtTrBnDetBic.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrBnDetBic.Location = New System.Drawing.Point(258, 276)
		Me.txtTrBnDetBic.MaxLength = 11
		Me.txtTrBnDetBic.Name = "txtTrBnDetBic"
		Me.txtTrBnDetBic.Size = New System.Drawing.Size(86, 21)
		Me.txtTrBnDetBic.TabIndex = 29
		Me.txtTrBnDetBic.Text = "12345678901"
		'
		'Label13
		'
		Me.Label13.ForeColor = System.Drawing.Color.Navy
		Me.Label13.Location = New System.Drawing.Point(357, 260)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(91, 13)
		Me.Label13.TabIndex = 30
		Me.Label13.Tag = "11"
		Me.Label13.Text = "Import"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtTrBnDetImport
		'
		Me.txtTrBnDetImport.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrBnDetImport.Location = New System.Drawing.Point(363, 275)
		Me.txtTrBnDetImport.MaxLength = 13
		Me.txtTrBnDetImport.Name = "txtTrBnDetImport"
		Me.txtTrBnDetImport.Size = New System.Drawing.Size(85, 21)
		Me.txtTrBnDetImport.TabIndex = 31
		Me.txtTrBnDetImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.ForeColor = System.Drawing.Color.Navy
		Me.Label14.Location = New System.Drawing.Point(454, 279)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(13, 13)
		Me.Label14.TabIndex = 32
		Me.Label14.Tag = ""
		Me.Label14.Text = "€"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.ForeColor = System.Drawing.Color.Navy
		Me.Label15.Location = New System.Drawing.Point(2, 314)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(53, 13)
		Me.Label15.TabIndex = 33
		Me.Label15.Tag = "2070.013"
		Me.Label15.Text = "Concepte"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtTrBnDetConcepte
		'
		Me.txtTrBnDetConcepte.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrBnDetConcepte.Location = New System.Drawing.Point(1, 330)
		Me.txtTrBnDetConcepte.MaxLength = 140
		Me.txtTrBnDetConcepte.Multiline = True
		Me.txtTrBnDetConcepte.Name = "txtTrBnDetConcepte"
		Me.txtTrBnDetConcepte.Size = New System.Drawing.Size(504, 38)
		Me.txtTrBnDetConcepte.TabIndex = 34
		Me.txtTrBnDetConcepte.Text = "1234567890123456789012345678901234567890123456789012345678901234567890"
		'
		'frmTransferenciaBancariaDet
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(563, 412)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.txtTrBnDetConcepte)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.txtTrBnDetImport)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.txtTrBnDetBic)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.txtTrBnDetIban)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.txtTrBnDetNom)
		Me.Controls.Add(Me.lblComNif)
		Me.Controls.Add(Me.btnSortir)
		Me.Controls.Add(Me.txtVenPagDataSituació)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.txtVenPagSituació)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.txtVenPagControl)
		Me.Controls.Add(Me.lblEuro)
		Me.Controls.Add(Me.txtVenPagDivisa)
		Me.Controls.Add(Me.lblImportDiv)
		Me.Controls.Add(Me.txtVenPagImportDivisa)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.txtVenPagImport)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.txtVenPagBanc)
		Me.Controls.Add(Me.lblBanc)
		Me.Controls.Add(Me.txtVenPagData)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblComDescripció)
		Me.Controls.Add(Me.txtVenPagProveidor)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.txtVenPagVenciment)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtVenPagId)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTransferenciaBancariaDet"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents lblComNif As System.Windows.Forms.Label
	Friend WithEvents btnSortir As System.Windows.Forms.Button
	Friend WithEvents txtVenPagDataSituació As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents txtVenPagSituació As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents txtVenPagControl As System.Windows.Forms.TextBox
	Friend WithEvents lblEuro As System.Windows.Forms.Label
	Friend WithEvents txtVenPagDivisa As System.Windows.Forms.TextBox
	Friend WithEvents lblImportDiv As System.Windows.Forms.Label
	Friend WithEvents txtVenPagImportDivisa As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents txtVenPagImport As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents txtVenPagBanc As System.Windows.Forms.TextBox
	Friend WithEvents lblBanc As System.Windows.Forms.Label
	Friend WithEvents txtVenPagData As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lblComDescripció As System.Windows.Forms.Label
	Friend WithEvents txtVenPagProveidor As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtVenPagVenciment As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtVenPagId As System.Windows.Forms.TextBox
	Friend WithEvents txtTrBnDetNom As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents txtTrBnDetIban As System.Windows.Forms.TextBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents txtTrBnDetBic As System.Windows.Forms.TextBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents txtTrBnDetImport As System.Windows.Forms.TextBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents txtTrBnDetConcepte As System.Windows.Forms.TextBox
End Class
