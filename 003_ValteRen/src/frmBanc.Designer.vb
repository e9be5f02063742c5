<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBanc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBanc))
        Me.txtBanBic = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBanNom = New System.Windows.Forms.TextBox
        Me.txtBanCodi = New System.Windows.Forms.TextBox
        Me.lblCompteDescripció = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtBanCompte = New System.Windows.Forms.TextBox
        Me.lblTipPalId = New System.Windows.Forms.Label
        Me.lblNom = New System.Windows.Forms.Label
        Me.btnTriaCompte = New System.Windows.Forms.Button
        Me.btnTriaDescompte = New System.Windows.Forms.Button
        Me.lblDescompteDescripció = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtBanDescompte = New System.Windows.Forms.TextBox
        Me.txtBanIbanPrefix = New System.Windows.Forms.TextBox
        Me.txtBanCCEntitat = New System.Windows.Forms.TextBox
        Me.txtBanCCOficina = New System.Windows.Forms.TextBox
        Me.txtBanCCControl = New System.Windows.Forms.TextBox
        Me.txtBanCCCompte = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtBanSufix = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBanIdentificadorSEPA = New System.Windows.Forms.TextBox
        Me.txtIdentificadorCalculat = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBanRiscMaxim = New System.Windows.Forms.TextBox
        Me.btnSortir = New System.Windows.Forms.Button
        Me.txtIbanCalculat = New System.Windows.Forms.TextBox
        Me.txtBanControlCalculat = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtBanBic
        '
        Me.txtBanBic.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanBic.Location = New System.Drawing.Point(409, 72)
        Me.txtBanBic.MaxLength = 11
        Me.txtBanBic.Name = "txtBanBic"
        Me.txtBanBic.Size = New System.Drawing.Size(86, 21)
        Me.txtBanBic.TabIndex = 16
        Me.txtBanBic.Text = "12345678901"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(406, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "BIC"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBanNom
        '
        Me.txtBanNom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanNom.Location = New System.Drawing.Point(226, 13)
        Me.txtBanNom.MaxLength = 30
        Me.txtBanNom.Name = "txtBanNom"
        Me.txtBanNom.Size = New System.Drawing.Size(218, 21)
        Me.txtBanNom.TabIndex = 3
        Me.txtBanNom.Text = "123456789012345678901234567890"
        '
        'txtBanCodi
        '
        Me.txtBanCodi.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanCodi.Location = New System.Drawing.Point(128, 13)
        Me.txtBanCodi.MaxLength = 4
        Me.txtBanCodi.Name = "txtBanCodi"
        Me.txtBanCodi.ReadOnly = True
        Me.txtBanCodi.Size = New System.Drawing.Size(36, 21)
        Me.txtBanCodi.TabIndex = 1
        Me.txtBanCodi.TabStop = False
        Me.txtBanCodi.Text = "1234"
        '
        'lblCompteDescripció
        '
        Me.lblCompteDescripció.AutoSize = True
        Me.lblCompteDescripció.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompteDescripció.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCompteDescripció.Location = New System.Drawing.Point(226, 127)
        Me.lblCompteDescripció.Name = "lblCompteDescripció"
        Me.lblCompteDescripció.Size = New System.Drawing.Size(21, 15)
        Me.lblCompteDescripció.TabIndex = 20
        Me.lblCompteDescripció.Text = "--"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(11, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(111, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Tag = "Codi comptable{ES}Código contable"
        Me.Label9.Text = "Codi comptable"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBanCompte
        '
        Me.txtBanCompte.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanCompte.Location = New System.Drawing.Point(128, 124)
        Me.txtBanCompte.MaxLength = 9
        Me.txtBanCompte.Name = "txtBanCompte"
        Me.txtBanCompte.Size = New System.Drawing.Size(68, 21)
        Me.txtBanCompte.TabIndex = 18
        Me.txtBanCompte.Text = "123456789"
        '
        'lblTipPalId
        '
        Me.lblTipPalId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipPalId.ForeColor = System.Drawing.Color.Navy
        Me.lblTipPalId.Location = New System.Drawing.Point(50, 16)
        Me.lblTipPalId.Name = "lblTipPalId"
        Me.lblTipPalId.Size = New System.Drawing.Size(72, 13)
        Me.lblTipPalId.TabIndex = 0
        Me.lblTipPalId.Tag = "22"
        Me.lblTipPalId.Text = "Codi"
        Me.lblTipPalId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNom
        '
        Me.lblNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNom.ForeColor = System.Drawing.Color.Navy
        Me.lblNom.Location = New System.Drawing.Point(167, 16)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(53, 13)
        Me.lblNom.TabIndex = 2
        Me.lblNom.Tag = "29"
        Me.lblNom.Text = "Nom"
        Me.lblNom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(198, 123)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 19
        Me.btnTriaCompte.TabStop = False
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'btnTriaDescompte
        '
        Me.btnTriaDescompte.AutoSize = True
        Me.btnTriaDescompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaDescompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaDescompte.Image = CType(resources.GetObject("btnTriaDescompte.Image"), System.Drawing.Image)
        Me.btnTriaDescompte.Location = New System.Drawing.Point(198, 147)
        Me.btnTriaDescompte.Name = "btnTriaDescompte"
        Me.btnTriaDescompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaDescompte.TabIndex = 23
        Me.btnTriaDescompte.TabStop = False
        Me.btnTriaDescompte.UseVisualStyleBackColor = True
        '
        'lblDescompteDescripció
        '
        Me.lblDescompteDescripció.AutoSize = True
        Me.lblDescompteDescripció.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescompteDescripció.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDescompteDescripció.Location = New System.Drawing.Point(226, 152)
        Me.lblDescompteDescripció.Name = "lblDescompteDescripció"
        Me.lblDescompteDescripció.Size = New System.Drawing.Size(21, 15)
        Me.lblDescompteDescripció.TabIndex = 24
        Me.lblDescompteDescripció.Text = "--"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(1, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Tag = "Compte de descompte{ES}Cuenta de descuento"
        Me.Label10.Text = "Compte de descompte"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBanDescompte
        '
        Me.txtBanDescompte.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanDescompte.Location = New System.Drawing.Point(128, 148)
        Me.txtBanDescompte.MaxLength = 9
        Me.txtBanDescompte.Name = "txtBanDescompte"
        Me.txtBanDescompte.Size = New System.Drawing.Size(68, 21)
        Me.txtBanDescompte.TabIndex = 22
        Me.txtBanDescompte.Text = "123456789"
        '
        'txtBanIbanPrefix
        '
        Me.txtBanIbanPrefix.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanIbanPrefix.Location = New System.Drawing.Point(128, 72)
        Me.txtBanIbanPrefix.MaxLength = 4
        Me.txtBanIbanPrefix.Name = "txtBanIbanPrefix"
        Me.txtBanIbanPrefix.Size = New System.Drawing.Size(36, 21)
        Me.txtBanIbanPrefix.TabIndex = 6
        Me.txtBanIbanPrefix.Text = "1234"
        '
        'txtBanCCEntitat
        '
        Me.txtBanCCEntitat.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanCCEntitat.Location = New System.Drawing.Point(184, 72)
        Me.txtBanCCEntitat.MaxLength = 4
        Me.txtBanCCEntitat.Name = "txtBanCCEntitat"
        Me.txtBanCCEntitat.Size = New System.Drawing.Size(36, 21)
        Me.txtBanCCEntitat.TabIndex = 8
        Me.txtBanCCEntitat.Text = "1234"
        '
        'txtBanCCOficina
        '
        Me.txtBanCCOficina.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanCCOficina.Location = New System.Drawing.Point(226, 72)
        Me.txtBanCCOficina.MaxLength = 4
        Me.txtBanCCOficina.Name = "txtBanCCOficina"
        Me.txtBanCCOficina.Size = New System.Drawing.Size(36, 21)
        Me.txtBanCCOficina.TabIndex = 10
        Me.txtBanCCOficina.Text = "1234"
        '
        'txtBanCCControl
        '
        Me.txtBanCCControl.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanCCControl.Location = New System.Drawing.Point(268, 72)
        Me.txtBanCCControl.MaxLength = 2
        Me.txtBanCCControl.Name = "txtBanCCControl"
        Me.txtBanCCControl.Size = New System.Drawing.Size(22, 21)
        Me.txtBanCCControl.TabIndex = 12
        Me.txtBanCCControl.Text = "12"
        '
        'txtBanCCCompte
        '
        Me.txtBanCCCompte.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanCCCompte.Location = New System.Drawing.Point(296, 72)
        Me.txtBanCCCompte.MaxLength = 10
        Me.txtBanCCCompte.Name = "txtBanCCCompte"
        Me.txtBanCCCompte.Size = New System.Drawing.Size(77, 21)
        Me.txtBanCCCompte.TabIndex = 14
        Me.txtBanCCCompte.Text = "1234567890"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(2, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Tag = "Codi bancari{ES}Código bancario"
        Me.Label8.Text = "Codi bancari"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(125, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 28)
        Me.Label11.TabIndex = 5
        Me.Label11.Tag = "Prefix IBAN{ES}Prefijo IBAN"
        Me.Label11.Text = "Prefix IBAN"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(181, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 18)
        Me.Label12.TabIndex = 7
        Me.Label12.Tag = "Entitat{ES}Entidad"
        Me.Label12.Text = "Entitat"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(223, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 18)
        Me.Label13.TabIndex = 9
        Me.Label13.Tag = ""
        Me.Label13.Text = "Oficina"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(265, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 18)
        Me.Label14.TabIndex = 11
        Me.Label14.Tag = ""
        Me.Label14.Text = "Ctrl"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(296, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 18)
        Me.Label15.TabIndex = 13
        Me.Label15.Tag = "Compte{ES}Cuenta"
        Me.Label15.Text = "Compte"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(12, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Tag = "Sufix Norma 19/58 AEB{ES}Sufijo Norma 19/58 AEB"
        Me.Label2.Text = "Sufix Norma 19/58 AEB"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBanSufix
        '
        Me.txtBanSufix.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanSufix.Location = New System.Drawing.Point(198, 181)
        Me.txtBanSufix.MaxLength = 3
        Me.txtBanSufix.Name = "txtBanSufix"
        Me.txtBanSufix.Size = New System.Drawing.Size(28, 21)
        Me.txtBanSufix.TabIndex = 26
        Me.txtBanSufix.Text = "123"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, 212)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Tag = "Codi Identificador SEPA{ES}Codigo Identificador SEPA"
        Me.Label3.Text = "Codi Identificador SEPA"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBanIdentificadorSEPA
        '
        Me.txtBanIdentificadorSEPA.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanIdentificadorSEPA.Location = New System.Drawing.Point(198, 208)
        Me.txtBanIdentificadorSEPA.MaxLength = 35
        Me.txtBanIdentificadorSEPA.Name = "txtBanIdentificadorSEPA"
        Me.txtBanIdentificadorSEPA.Size = New System.Drawing.Size(254, 21)
        Me.txtBanIdentificadorSEPA.TabIndex = 28
        Me.txtBanIdentificadorSEPA.Text = "12345678901234567890123456789012345"
        '
        'txtIdentificadorCalculat
        '
        Me.txtIdentificadorCalculat.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificadorCalculat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIdentificadorCalculat.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentificadorCalculat.ForeColor = System.Drawing.Color.DarkRed
        Me.txtIdentificadorCalculat.Location = New System.Drawing.Point(201, 228)
        Me.txtIdentificadorCalculat.MaxLength = 35
        Me.txtIdentificadorCalculat.Name = "txtIdentificadorCalculat"
        Me.txtIdentificadorCalculat.Size = New System.Drawing.Size(254, 14)
        Me.txtIdentificadorCalculat.TabIndex = 29
        Me.txtIdentificadorCalculat.TabStop = False
        Me.txtIdentificadorCalculat.Text = "12345678901234567890123456789012345"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(5, 278)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Tag = "Màxim descompte autoritzat{ES}Máximo descuento autorizado"
        Me.Label4.Text = "Màxim descompte autoritzat"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBanRiscMaxim
        '
        Me.txtBanRiscMaxim.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanRiscMaxim.Location = New System.Drawing.Point(201, 274)
        Me.txtBanRiscMaxim.MaxLength = 11
        Me.txtBanRiscMaxim.Name = "txtBanRiscMaxim"
        Me.txtBanRiscMaxim.Size = New System.Drawing.Size(84, 21)
        Me.txtBanRiscMaxim.TabIndex = 31
        Me.txtBanRiscMaxim.Text = "12345678901"
        Me.txtBanRiscMaxim.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(517, 266)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 32
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'txtIbanCalculat
        '
        Me.txtIbanCalculat.BackColor = System.Drawing.SystemColors.Control
        Me.txtIbanCalculat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIbanCalculat.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIbanCalculat.ForeColor = System.Drawing.Color.DarkRed
        Me.txtIbanCalculat.Location = New System.Drawing.Point(131, 91)
        Me.txtIbanCalculat.MaxLength = 4
        Me.txtIbanCalculat.Name = "txtIbanCalculat"
        Me.txtIbanCalculat.Size = New System.Drawing.Size(28, 14)
        Me.txtIbanCalculat.TabIndex = 33
        Me.txtIbanCalculat.TabStop = False
        Me.txtIbanCalculat.Text = "1234"
        '
        'txtBanControlCalculat
        '
        Me.txtBanControlCalculat.BackColor = System.Drawing.SystemColors.Control
        Me.txtBanControlCalculat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBanControlCalculat.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanControlCalculat.ForeColor = System.Drawing.Color.DarkRed
        Me.txtBanControlCalculat.Location = New System.Drawing.Point(271, 91)
        Me.txtBanControlCalculat.MaxLength = 2
        Me.txtBanControlCalculat.Name = "txtBanControlCalculat"
        Me.txtBanControlCalculat.Size = New System.Drawing.Size(15, 14)
        Me.txtBanControlCalculat.TabIndex = 34
        Me.txtBanControlCalculat.TabStop = False
        Me.txtBanControlCalculat.Text = "12"
        '
        'frmBanc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 312)
        Me.Controls.Add(Me.txtBanControlCalculat)
        Me.Controls.Add(Me.txtIbanCalculat)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBanRiscMaxim)
        Me.Controls.Add(Me.txtIdentificadorCalculat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtBanIdentificadorSEPA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtBanSufix)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtBanCCCompte)
        Me.Controls.Add(Me.txtBanCCControl)
        Me.Controls.Add(Me.txtBanCCOficina)
        Me.Controls.Add(Me.txtBanCCEntitat)
        Me.Controls.Add(Me.txtBanIbanPrefix)
        Me.Controls.Add(Me.btnTriaDescompte)
        Me.Controls.Add(Me.lblDescompteDescripció)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtBanDescompte)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.lblCompteDescripció)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtBanCompte)
        Me.Controls.Add(Me.txtBanBic)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtBanNom)
        Me.Controls.Add(Me.lblNom)
        Me.Controls.Add(Me.txtBanCodi)
        Me.Controls.Add(Me.lblTipPalId)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(650, 350)
        Me.Name = "frmBanc"
        Me.Tag = "Compte Bancari{ES}Cuenta Bancaria"
        Me.Text = "Compte Bancari"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtBanBic As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBanNom As System.Windows.Forms.TextBox
    Friend WithEvents txtBanCodi As System.Windows.Forms.TextBox
    Friend WithEvents lblCompteDescripció As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBanCompte As System.Windows.Forms.TextBox
    Friend WithEvents lblTipPalId As System.Windows.Forms.Label
    Friend WithEvents lblNom As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompte As System.Windows.Forms.Button
    Friend WithEvents btnTriaDescompte As System.Windows.Forms.Button
    Friend WithEvents lblDescompteDescripció As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtBanDescompte As System.Windows.Forms.TextBox
    Friend WithEvents txtBanIbanPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtBanCCEntitat As System.Windows.Forms.TextBox
    Friend WithEvents txtBanCCOficina As System.Windows.Forms.TextBox
    Friend WithEvents txtBanCCControl As System.Windows.Forms.TextBox
    Friend WithEvents txtBanCCCompte As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBanSufix As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBanIdentificadorSEPA As System.Windows.Forms.TextBox
    Friend WithEvents txtIdentificadorCalculat As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBanRiscMaxim As System.Windows.Forms.TextBox
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents txtIbanCalculat As System.Windows.Forms.TextBox
    Friend WithEvents txtBanControlCalculat As System.Windows.Forms.TextBox
End Class
