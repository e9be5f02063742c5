<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDadesFiscalsFitxa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDadesFiscalsFitxa))
        Me.txtAuxEmail = New System.Windows.Forms.TextBox()
        Me.txtAuxContacte = New System.Windows.Forms.TextBox()
        Me.txtAuxTelef = New System.Windows.Forms.TextBox()
        Me.txtAuxBic = New System.Windows.Forms.TextBox()
        Me.txtAuxIban = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDadFisNom = New System.Windows.Forms.TextBox()
        Me.lblNom = New System.Windows.Forms.Label()
        Me.txtDadFisNif = New System.Windows.Forms.TextBox()
        Me.lblTipPalId = New System.Windows.Forms.Label()
        Me.txtDadFisCarrer = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDadFisPoblació = New System.Windows.Forms.TextBox()
        Me.txtDadFisCodiPostal = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDadFisPaís = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDadFisClave = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDadFisObservacions = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.comboProvíncies = New System.Windows.Forms.ComboBox()
        Me.grpAdreça = New System.Windows.Forms.GroupBox()
        Me.lblPaísNom = New System.Windows.Forms.Label()
        Me.btnTriaPaís = New System.Windows.Forms.Button()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.dgvComptes = New System.Windows.Forms.DataGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.comboClaves = New System.Windows.Forms.ComboBox()
        Me.lblTipusIdentificador = New System.Windows.Forms.Label()
        Me.btnTriaTipusIdentificador = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDadFisTipusId = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkIvRFactSimplArt7_2i7_3 = New System.Windows.Forms.CheckBox()
        Me.chkIvRFactSenseIdDestinArt6_1_d = New System.Windows.Forms.CheckBox()
        Me.chkIvRFactDispAdic3a6aGas = New System.Windows.Forms.CheckBox()
        Me.txtIvRDescripcióOperació = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblArrendamentSituació = New System.Windows.Forms.Label()
        Me.btnTriaReferènciaCadastral = New System.Windows.Forms.Button()
        Me.txtIvRArrSit = New System.Windows.Forms.TextBox()
        Me.txtIvRArrRefCad = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnTriaArrendamentSituació = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkIvRFacturaEmesaPerTercers = New System.Windows.Forms.CheckBox()
        Me.txtIvRTipusOperació = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.btnTriaTipusOperació = New System.Windows.Forms.Button()
        Me.lblTipusOperació = New System.Windows.Forms.Label()
        Me.txtIvRClauRègimEspecial = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btnTriaRègimEspecial_IvR = New System.Windows.Forms.Button()
        Me.lblClauRègimEspecial_IvR = New System.Windows.Forms.Label()
        Me.grpExempció = New System.Windows.Forms.GroupBox()
        Me.txtIvRCausaExempció = New System.Windows.Forms.TextBox()
        Me.btnTriaCausaExempció = New System.Windows.Forms.Button()
        Me.lblCausaExempció = New System.Windows.Forms.Label()
        Me.optNoSubjecta = New System.Windows.Forms.RadioButton()
        Me.optExempta = New System.Windows.Forms.RadioButton()
        Me.optNoExemptaInvSubjPassiu = New System.Windows.Forms.RadioButton()
        Me.optNoExempta = New System.Windows.Forms.RadioButton()
        Me.txtIvRNoExemptaTipus = New System.Windows.Forms.TextBox()
        Me.txtIvRTipusFactura = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnTriaTipusFactura_IvR = New System.Windows.Forms.Button()
        Me.lblTipusFactura_IvR = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chkIvSFactSimplArt7_2i7_3 = New System.Windows.Forms.CheckBox()
        Me.txtIvSDescripcióOperació = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkIvSInversióSubjectePassiu = New System.Windows.Forms.CheckBox()
        Me.txtIvSClauRègimEspecial = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnTriaRègimEspecial_IvS = New System.Windows.Forms.Button()
        Me.lblClauRègimEspecial_IvS = New System.Windows.Forms.Label()
        Me.txtIvSTipusFactura = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnTriaTipusFactura_IvS = New System.Windows.Forms.Button()
        Me.lblTipusFactura_IvS = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ComboFPag = New System.Windows.Forms.ComboBox()
        Me.txtDadFisFPag = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.grpAdreça.SuspendLayout()
        CType(Me.dgvComptes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpExempció.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAuxEmail
        '
        Me.txtAuxEmail.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuxEmail.Location = New System.Drawing.Point(115, 38)
        Me.txtAuxEmail.MaxLength = 40
        Me.txtAuxEmail.Name = "txtAuxEmail"
        Me.txtAuxEmail.Size = New System.Drawing.Size(289, 21)
        Me.txtAuxEmail.TabIndex = 3
        Me.txtAuxEmail.Text = "1234567890123456789012345678901234567890"
        '
        'txtAuxContacte
        '
        Me.txtAuxContacte.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuxContacte.Location = New System.Drawing.Point(115, 15)
        Me.txtAuxContacte.MaxLength = 40
        Me.txtAuxContacte.Name = "txtAuxContacte"
        Me.txtAuxContacte.Size = New System.Drawing.Size(289, 21)
        Me.txtAuxContacte.TabIndex = 1
        Me.txtAuxContacte.Text = "1234567890123456789012345678901234567890"
        '
        'txtAuxTelef
        '
        Me.txtAuxTelef.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuxTelef.Location = New System.Drawing.Point(115, 61)
        Me.txtAuxTelef.MaxLength = 40
        Me.txtAuxTelef.Name = "txtAuxTelef"
        Me.txtAuxTelef.Size = New System.Drawing.Size(289, 21)
        Me.txtAuxTelef.TabIndex = 5
        Me.txtAuxTelef.Text = "1234567890123456789012345678901234567890"
        '
        'txtAuxBic
        '
        Me.txtAuxBic.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuxBic.Location = New System.Drawing.Point(115, 107)
        Me.txtAuxBic.MaxLength = 11
        Me.txtAuxBic.Name = "txtAuxBic"
        Me.txtAuxBic.Size = New System.Drawing.Size(84, 21)
        Me.txtAuxBic.TabIndex = 9
        Me.txtAuxBic.Text = "12345678901"
        '
        'txtAuxIban
        '
        Me.txtAuxIban.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuxIban.Location = New System.Drawing.Point(115, 84)
        Me.txtAuxIban.MaxLength = 34
        Me.txtAuxIban.Name = "txtAuxIban"
        Me.txtAuxIban.Size = New System.Drawing.Size(246, 21)
        Me.txtAuxIban.TabIndex = 7
        Me.txtAuxIban.Text = "1234567890123456789012345678901234"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(47, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Tag = "1023.051"
        Me.Label5.Text = "Contacte"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(47, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Tag = "1023.055"
        Me.Label3.Text = "BIC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(47, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Tag = "1023.054"
        Me.Label4.Text = "IBAN"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(47, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Tag = "1023.053"
        Me.Label2.Text = "Telèfon"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(47, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Tag = "1023.052"
        Me.Label1.Text = "Email"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDadFisNom
        '
        Me.txtDadFisNom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisNom.Location = New System.Drawing.Point(13, 41)
        Me.txtDadFisNom.MaxLength = 120
        Me.txtDadFisNom.Name = "txtDadFisNom"
        Me.txtDadFisNom.Size = New System.Drawing.Size(656, 21)
        Me.txtDadFisNom.TabIndex = 7
        Me.txtDadFisNom.Text = "1234567890123456789012345678901234567890"
        '
        'lblNom
        '
        Me.lblNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNom.ForeColor = System.Drawing.Color.Navy
        Me.lblNom.Location = New System.Drawing.Point(13, 22)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(126, 20)
        Me.lblNom.TabIndex = 6
        Me.lblNom.Tag = "3020.111"
        Me.lblNom.Text = "Nom  /  Raó Social"
        Me.lblNom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDadFisNif
        '
        Me.txtDadFisNif.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisNif.Location = New System.Drawing.Point(64, 2)
        Me.txtDadFisNif.MaxLength = 20
        Me.txtDadFisNif.Name = "txtDadFisNif"
        Me.txtDadFisNif.ReadOnly = True
        Me.txtDadFisNif.Size = New System.Drawing.Size(154, 21)
        Me.txtDadFisNif.TabIndex = 1
        Me.txtDadFisNif.TabStop = False
        Me.txtDadFisNif.Text = "12345678901234567890"
        '
        'lblTipPalId
        '
        Me.lblTipPalId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipPalId.ForeColor = System.Drawing.Color.Navy
        Me.lblTipPalId.Location = New System.Drawing.Point(12, 4)
        Me.lblTipPalId.Name = "lblTipPalId"
        Me.lblTipPalId.Size = New System.Drawing.Size(46, 17)
        Me.lblTipPalId.TabIndex = 0
        Me.lblTipPalId.Tag = "121.001"
        Me.lblTipPalId.Text = "Nif"
        Me.lblTipPalId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDadFisCarrer
        '
        Me.txtDadFisCarrer.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisCarrer.Location = New System.Drawing.Point(91, 10)
        Me.txtDadFisCarrer.MaxLength = 50
        Me.txtDadFisCarrer.Name = "txtDadFisCarrer"
        Me.txtDadFisCarrer.Size = New System.Drawing.Size(358, 21)
        Me.txtDadFisCarrer.TabIndex = 1
        Me.txtDadFisCarrer.Text = "12345678901234567890123456789012345678901234567890"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(2, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Tag = "3020.113"
        Me.Label6.Text = "Carrer"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(2, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Tag = "3020.114"
        Me.Label7.Text = "Població"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDadFisPoblació
        '
        Me.txtDadFisPoblació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisPoblació.Location = New System.Drawing.Point(91, 37)
        Me.txtDadFisPoblació.MaxLength = 50
        Me.txtDadFisPoblació.Name = "txtDadFisPoblació"
        Me.txtDadFisPoblació.Size = New System.Drawing.Size(358, 21)
        Me.txtDadFisPoblació.TabIndex = 3
        Me.txtDadFisPoblació.Text = "12345678901234567890123456789012345678901234567890"
        '
        'txtDadFisCodiPostal
        '
        Me.txtDadFisCodiPostal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisCodiPostal.Location = New System.Drawing.Point(91, 64)
        Me.txtDadFisCodiPostal.MaxLength = 10
        Me.txtDadFisCodiPostal.Name = "txtDadFisCodiPostal"
        Me.txtDadFisCodiPostal.Size = New System.Drawing.Size(77, 21)
        Me.txtDadFisCodiPostal.TabIndex = 5
        Me.txtDadFisCodiPostal.Text = "1234567890"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(2, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Tag = "3020.115"
        Me.Label8.Text = "Codi Postal"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDadFisPaís
        '
        Me.txtDadFisPaís.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisPaís.Location = New System.Drawing.Point(475, 64)
        Me.txtDadFisPaís.MaxLength = 3
        Me.txtDadFisPaís.Name = "txtDadFisPaís"
        Me.txtDadFisPaís.Size = New System.Drawing.Size(27, 21)
        Me.txtDadFisPaís.TabIndex = 9
        Me.txtDadFisPaís.Text = "123"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(386, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Tag = "9505"
        Me.Label9.Text = "País"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDadFisClave
        '
        Me.txtDadFisClave.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisClave.Location = New System.Drawing.Point(388, 42)
        Me.txtDadFisClave.MaxLength = 1
        Me.txtDadFisClave.Name = "txtDadFisClave"
        Me.txtDadFisClave.Size = New System.Drawing.Size(14, 21)
        Me.txtDadFisClave.TabIndex = 1
        Me.txtDadFisClave.Text = "1"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(405, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(185, 27)
        Me.Label10.TabIndex = 0
        Me.Label10.Tag = "3020.117"
        Me.Label10.Text = "Clave de retenció IRPF per defecte"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDadFisObservacions
        '
        Me.txtDadFisObservacions.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisObservacions.Location = New System.Drawing.Point(291, 455)
        Me.txtDadFisObservacions.MaxLength = 200
        Me.txtDadFisObservacions.Multiline = True
        Me.txtDadFisObservacions.Name = "txtDadFisObservacions"
        Me.txtDadFisObservacions.Size = New System.Drawing.Size(481, 65)
        Me.txtDadFisObservacions.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(288, 439)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(126, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Tag = "82"
        Me.Label11.Text = "Observacions"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(174, 68)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Tag = "9500"
        Me.Label12.Text = "Província"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboProvíncies
        '
        Me.comboProvíncies.FormattingEnabled = True
        Me.comboProvíncies.Location = New System.Drawing.Point(250, 64)
        Me.comboProvíncies.Name = "comboProvíncies"
        Me.comboProvíncies.Size = New System.Drawing.Size(129, 21)
        Me.comboProvíncies.TabIndex = 7
        Me.comboProvíncies.TabStop = False
        '
        'grpAdreça
        '
        Me.grpAdreça.Controls.Add(Me.lblPaísNom)
        Me.grpAdreça.Controls.Add(Me.btnTriaPaís)
        Me.grpAdreça.Controls.Add(Me.txtDadFisCarrer)
        Me.grpAdreça.Controls.Add(Me.comboProvíncies)
        Me.grpAdreça.Controls.Add(Me.Label6)
        Me.grpAdreça.Controls.Add(Me.Label12)
        Me.grpAdreça.Controls.Add(Me.Label7)
        Me.grpAdreça.Controls.Add(Me.txtDadFisPoblació)
        Me.grpAdreça.Controls.Add(Me.txtDadFisCodiPostal)
        Me.grpAdreça.Controls.Add(Me.Label8)
        Me.grpAdreça.Controls.Add(Me.Label9)
        Me.grpAdreça.Controls.Add(Me.txtDadFisPaís)
        Me.grpAdreça.Location = New System.Drawing.Point(8, 59)
        Me.grpAdreça.Name = "grpAdreça"
        Me.grpAdreça.Size = New System.Drawing.Size(764, 91)
        Me.grpAdreça.TabIndex = 8
        Me.grpAdreça.TabStop = False
        '
        'lblPaísNom
        '
        Me.lblPaísNom.AutoSize = True
        Me.lblPaísNom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaísNom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPaísNom.Location = New System.Drawing.Point(531, 67)
        Me.lblPaísNom.Name = "lblPaísNom"
        Me.lblPaísNom.Size = New System.Drawing.Size(21, 15)
        Me.lblPaísNom.TabIndex = 21
        Me.lblPaísNom.Text = "--"
        '
        'btnTriaPaís
        '
        Me.btnTriaPaís.AutoSize = True
        Me.btnTriaPaís.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPaís.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPaís.Image = CType(resources.GetObject("btnTriaPaís.Image"), System.Drawing.Image)
        Me.btnTriaPaís.Location = New System.Drawing.Point(505, 63)
        Me.btnTriaPaís.Name = "btnTriaPaís"
        Me.btnTriaPaís.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPaís.TabIndex = 20
        Me.btnTriaPaís.TabStop = False
        Me.btnTriaPaís.UseVisualStyleBackColor = True
        '
        'btnSortir
        '
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(671, 524)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 17
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'dgvComptes
        '
        Me.dgvComptes.AllowUserToAddRows = False
        Me.dgvComptes.AllowUserToDeleteRows = False
        Me.dgvComptes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComptes.Location = New System.Drawing.Point(4, 455)
        Me.dgvComptes.Name = "dgvComptes"
        Me.dgvComptes.ReadOnly = True
        Me.dgvComptes.RowHeadersWidth = 25
        Me.dgvComptes.Size = New System.Drawing.Size(281, 103)
        Me.dgvComptes.TabIndex = 11
        Me.dgvComptes.TabStop = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(3, 440)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(126, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Tag = "3020.119"
        Me.Label13.Text = "Comptes associats"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comboClaves
        '
        Me.comboClaves.FormattingEnabled = True
        Me.comboClaves.Location = New System.Drawing.Point(408, 42)
        Me.comboClaves.Name = "comboClaves"
        Me.comboClaves.Size = New System.Drawing.Size(347, 21)
        Me.comboClaves.TabIndex = 2
        Me.comboClaves.TabStop = False
        '
        'lblTipusIdentificador
        '
        Me.lblTipusIdentificador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipusIdentificador.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTipusIdentificador.Location = New System.Drawing.Point(382, 3)
        Me.lblTipusIdentificador.Name = "lblTipusIdentificador"
        Me.lblTipusIdentificador.Size = New System.Drawing.Size(290, 35)
        Me.lblTipusIdentificador.TabIndex = 5
        Me.lblTipusIdentificador.Text = "--"
        '
        'btnTriaTipusIdentificador
        '
        Me.btnTriaTipusIdentificador.AutoSize = True
        Me.btnTriaTipusIdentificador.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaTipusIdentificador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaTipusIdentificador.Image = CType(resources.GetObject("btnTriaTipusIdentificador.Image"), System.Drawing.Image)
        Me.btnTriaTipusIdentificador.Location = New System.Drawing.Point(355, -1)
        Me.btnTriaTipusIdentificador.Name = "btnTriaTipusIdentificador"
        Me.btnTriaTipusIdentificador.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaTipusIdentificador.TabIndex = 4
        Me.btnTriaTipusIdentificador.TabStop = False
        Me.btnTriaTipusIdentificador.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(239, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Tag = "121.012"
        Me.Label15.Text = "Tipus Identif."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDadFisTipusId
        '
        Me.txtDadFisTipusId.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisTipusId.Location = New System.Drawing.Point(328, 1)
        Me.txtDadFisTipusId.MaxLength = 2
        Me.txtDadFisTipusId.Name = "txtDadFisTipusId"
        Me.txtDadFisTipusId.Size = New System.Drawing.Size(24, 21)
        Me.txtDadFisTipusId.TabIndex = 3
        Me.txtDadFisTipusId.Text = "12"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(6, 150)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(766, 287)
        Me.TabControl1.TabIndex = 9
        Me.TabControl1.Tag = ""
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Linen
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.ComboFPag)
        Me.TabPage1.Controls.Add(Me.txtDadFisFPag)
        Me.TabPage1.Controls.Add(Me.txtAuxEmail)
        Me.TabPage1.Controls.Add(Me.txtAuxContacte)
        Me.TabPage1.Controls.Add(Me.txtAuxTelef)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtAuxBic)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtAuxIban)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(758, 261)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Tag = "1023.05"
        Me.TabPage1.Text = "Dades auxiliars"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.OldLace
        Me.TabPage2.Controls.Add(Me.chkIvRFactSimplArt7_2i7_3)
        Me.TabPage2.Controls.Add(Me.chkIvRFactSenseIdDestinArt6_1_d)
        Me.TabPage2.Controls.Add(Me.chkIvRFactDispAdic3a6aGas)
        Me.TabPage2.Controls.Add(Me.txtIvRDescripcióOperació)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.lblArrendamentSituació)
        Me.TabPage2.Controls.Add(Me.btnTriaReferènciaCadastral)
        Me.TabPage2.Controls.Add(Me.txtIvRArrSit)
        Me.TabPage2.Controls.Add(Me.txtIvRArrRefCad)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.btnTriaArrendamentSituació)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.chkIvRFacturaEmesaPerTercers)
        Me.TabPage2.Controls.Add(Me.txtIvRTipusOperació)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.btnTriaTipusOperació)
        Me.TabPage2.Controls.Add(Me.lblTipusOperació)
        Me.TabPage2.Controls.Add(Me.txtIvRClauRègimEspecial)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.btnTriaRègimEspecial_IvR)
        Me.TabPage2.Controls.Add(Me.lblClauRègimEspecial_IvR)
        Me.TabPage2.Controls.Add(Me.grpExempció)
        Me.TabPage2.Controls.Add(Me.txtIvRTipusFactura)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.btnTriaTipusFactura_IvR)
        Me.TabPage2.Controls.Add(Me.lblTipusFactura_IvR)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(758, 261)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Tag = "1023.07"
        Me.TabPage2.Text = "Valors SII per defecte Factures Emeses"
        '
        'chkIvRFactSimplArt7_2i7_3
        '
        Me.chkIvRFactSimplArt7_2i7_3.AutoSize = True
        Me.chkIvRFactSimplArt7_2i7_3.ForeColor = System.Drawing.Color.Navy
        Me.chkIvRFactSimplArt7_2i7_3.Location = New System.Drawing.Point(508, 246)
        Me.chkIvRFactSimplArt7_2i7_3.Name = "chkIvRFactSimplArt7_2i7_3"
        Me.chkIvRFactSimplArt7_2i7_3.Size = New System.Drawing.Size(196, 17)
        Me.chkIvRFactSimplArt7_2i7_3.TabIndex = 26
        Me.chkIvRFactSimplArt7_2i7_3.Tag = "1650.027"
        Me.chkIvRFactSimplArt7_2i7_3.Text = "Factura simplificada articles 7.2 i 7.3"
        Me.chkIvRFactSimplArt7_2i7_3.UseVisualStyleBackColor = True
        '
        'chkIvRFactSenseIdDestinArt6_1_d
        '
        Me.chkIvRFactSenseIdDestinArt6_1_d.AutoSize = True
        Me.chkIvRFactSenseIdDestinArt6_1_d.ForeColor = System.Drawing.Color.Navy
        Me.chkIvRFactSenseIdDestinArt6_1_d.Location = New System.Drawing.Point(508, 229)
        Me.chkIvRFactSenseIdDestinArt6_1_d.Name = "chkIvRFactSenseIdDestinArt6_1_d"
        Me.chkIvRFactSenseIdDestinArt6_1_d.Size = New System.Drawing.Size(222, 17)
        Me.chkIvRFactSenseIdDestinArt6_1_d.TabIndex = 25
        Me.chkIvRFactSenseIdDestinArt6_1_d.Tag = "1650.026"
        Me.chkIvRFactSenseIdDestinArt6_1_d.Text = "Fact.sense identif. del destinatari art.6.1.d"
        Me.chkIvRFactSenseIdDestinArt6_1_d.UseVisualStyleBackColor = True
        '
        'chkIvRFactDispAdic3a6aGas
        '
        Me.chkIvRFactDispAdic3a6aGas.AutoSize = True
        Me.chkIvRFactDispAdic3a6aGas.ForeColor = System.Drawing.Color.Navy
        Me.chkIvRFactDispAdic3a6aGas.Location = New System.Drawing.Point(508, 212)
        Me.chkIvRFactDispAdic3a6aGas.Name = "chkIvRFactDispAdic3a6aGas"
        Me.chkIvRFactDispAdic3a6aGas.Size = New System.Drawing.Size(195, 17)
        Me.chkIvRFactDispAdic3a6aGas.TabIndex = 24
        Me.chkIvRFactDispAdic3a6aGas.Tag = "1650.025"
        Me.chkIvRFactDispAdic3a6aGas.Text = "Fact.dispos.adic.3a i 6a mercat Gas"
        Me.chkIvRFactDispAdic3a6aGas.UseVisualStyleBackColor = True
        '
        'txtIvRDescripcióOperació
        '
        Me.txtIvRDescripcióOperació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIvRDescripcióOperació.Location = New System.Drawing.Point(166, 152)
        Me.txtIvRDescripcióOperació.MaxLength = 250
        Me.txtIvRDescripcióOperació.Name = "txtIvRDescripcióOperació"
        Me.txtIvRDescripcióOperació.Size = New System.Drawing.Size(586, 21)
        Me.txtIvRDescripcióOperació.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(3, 156)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(157, 13)
        Me.Label17.TabIndex = 13
        Me.Label17.Tag = "1620.021"
        Me.Label17.Text = "Descripció de l'operació"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblArrendamentSituació
        '
        Me.lblArrendamentSituació.ForeColor = System.Drawing.Color.DimGray
        Me.lblArrendamentSituació.Location = New System.Drawing.Point(348, 176)
        Me.lblArrendamentSituació.Name = "lblArrendamentSituació"
        Me.lblArrendamentSituació.Size = New System.Drawing.Size(381, 19)
        Me.lblArrendamentSituació.TabIndex = 20
        Me.lblArrendamentSituació.Tag = ""
        Me.lblArrendamentSituació.Text = "..."
        '
        'btnTriaReferènciaCadastral
        '
        Me.btnTriaReferènciaCadastral.AutoSize = True
        Me.btnTriaReferènciaCadastral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaReferènciaCadastral.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaReferènciaCadastral.Image = CType(resources.GetObject("btnTriaReferènciaCadastral.Image"), System.Drawing.Image)
        Me.btnTriaReferènciaCadastral.Location = New System.Drawing.Point(473, 194)
        Me.btnTriaReferènciaCadastral.Name = "btnTriaReferènciaCadastral"
        Me.btnTriaReferènciaCadastral.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaReferènciaCadastral.TabIndex = 22
        Me.btnTriaReferènciaCadastral.TabStop = False
        Me.btnTriaReferènciaCadastral.UseVisualStyleBackColor = True
        '
        'txtIvRArrSit
        '
        Me.txtIvRArrSit.Location = New System.Drawing.Point(299, 175)
        Me.txtIvRArrSit.MaxLength = 1
        Me.txtIvRArrSit.Name = "txtIvRArrSit"
        Me.txtIvRArrSit.ReadOnly = True
        Me.txtIvRArrSit.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRArrSit.TabIndex = 18
        Me.txtIvRArrSit.Tag = "RO"
        Me.txtIvRArrSit.Text = " 1"
        '
        'txtIvRArrRefCad
        '
        Me.txtIvRArrRefCad.Location = New System.Drawing.Point(299, 196)
        Me.txtIvRArrRefCad.MaxLength = 25
        Me.txtIvRArrRefCad.Name = "txtIvRArrRefCad"
        Me.txtIvRArrRefCad.Size = New System.Drawing.Size(177, 20)
        Me.txtIvRArrRefCad.TabIndex = 21
        Me.txtIvRArrRefCad.Text = "1234567890123456789012345"
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(167, 178)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(126, 13)
        Me.Label28.TabIndex = 16
        Me.Label28.Tag = "1650.21"
        Me.Label28.Text = "Situació de l'immoble"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaArrendamentSituació
        '
        Me.btnTriaArrendamentSituació.AutoSize = True
        Me.btnTriaArrendamentSituació.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaArrendamentSituació.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaArrendamentSituació.Image = CType(resources.GetObject("btnTriaArrendamentSituació.Image"), System.Drawing.Image)
        Me.btnTriaArrendamentSituació.Location = New System.Drawing.Point(322, 175)
        Me.btnTriaArrendamentSituació.Name = "btnTriaArrendamentSituació"
        Me.btnTriaArrendamentSituació.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArrendamentSituació.TabIndex = 19
        Me.btnTriaArrendamentSituació.TabStop = False
        Me.btnTriaArrendamentSituació.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(158, 199)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(135, 13)
        Me.Label29.TabIndex = 17
        Me.Label29.Tag = "1650.23"
        Me.Label29.Text = "Referència  cadastral"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(14, 186)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(160, 13)
        Me.Label14.TabIndex = 15
        Me.Label14.Tag = "1650.2"
        Me.Label14.Text = "Arrendament de local de negoci:"
        '
        'chkIvRFacturaEmesaPerTercers
        '
        Me.chkIvRFacturaEmesaPerTercers.AutoSize = True
        Me.chkIvRFacturaEmesaPerTercers.ForeColor = System.Drawing.Color.Navy
        Me.chkIvRFacturaEmesaPerTercers.Location = New System.Drawing.Point(508, 195)
        Me.chkIvRFacturaEmesaPerTercers.Name = "chkIvRFacturaEmesaPerTercers"
        Me.chkIvRFacturaEmesaPerTercers.Size = New System.Drawing.Size(149, 17)
        Me.chkIvRFacturaEmesaPerTercers.TabIndex = 23
        Me.chkIvRFacturaEmesaPerTercers.Tag = "1650.024"
        Me.chkIvRFacturaEmesaPerTercers.Text = "Factura emesa per tercers"
        Me.chkIvRFacturaEmesaPerTercers.UseVisualStyleBackColor = True
        '
        'txtIvRTipusOperació
        '
        Me.txtIvRTipusOperació.Location = New System.Drawing.Point(143, 128)
        Me.txtIvRTipusOperació.MaxLength = 2
        Me.txtIvRTipusOperació.Name = "txtIvRTipusOperació"
        Me.txtIvRTipusOperació.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRTipusOperació.TabIndex = 10
        Me.txtIvRTipusOperació.Tag = "{SII}"
        Me.txtIvRTipusOperació.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.Color.Navy
        Me.Label39.Location = New System.Drawing.Point(33, 131)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(103, 13)
        Me.Label39.TabIndex = 9
        Me.Label39.Tag = "1650.023"
        Me.Label39.Text = "Tipus d'operació"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaTipusOperació
        '
        Me.btnTriaTipusOperació.AutoSize = True
        Me.btnTriaTipusOperació.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaTipusOperació.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaTipusOperació.Image = CType(resources.GetObject("btnTriaTipusOperació.Image"), System.Drawing.Image)
        Me.btnTriaTipusOperació.Location = New System.Drawing.Point(166, 128)
        Me.btnTriaTipusOperació.Name = "btnTriaTipusOperació"
        Me.btnTriaTipusOperació.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaTipusOperació.TabIndex = 11
        Me.btnTriaTipusOperació.TabStop = False
        Me.btnTriaTipusOperació.Tag = "{SII}"
        Me.btnTriaTipusOperació.UseVisualStyleBackColor = True
        '
        'lblTipusOperació
        '
        Me.lblTipusOperació.ForeColor = System.Drawing.Color.DimGray
        Me.lblTipusOperació.Location = New System.Drawing.Point(194, 131)
        Me.lblTipusOperació.Name = "lblTipusOperació"
        Me.lblTipusOperació.Size = New System.Drawing.Size(553, 19)
        Me.lblTipusOperació.TabIndex = 12
        Me.lblTipusOperació.Tag = "{SII}"
        Me.lblTipusOperació.Text = "..."
        '
        'txtIvRClauRègimEspecial
        '
        Me.txtIvRClauRègimEspecial.Location = New System.Drawing.Point(143, 107)
        Me.txtIvRClauRègimEspecial.MaxLength = 2
        Me.txtIvRClauRègimEspecial.Name = "txtIvRClauRègimEspecial"
        Me.txtIvRClauRègimEspecial.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRClauRègimEspecial.TabIndex = 6
        Me.txtIvRClauRègimEspecial.Tag = "{SII}"
        Me.txtIvRClauRègimEspecial.Text = " "
        Me.txtIvRClauRègimEspecial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(11, 110)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(126, 13)
        Me.Label38.TabIndex = 5
        Me.Label38.Tag = "1650.021"
        Me.Label38.Text = "Clau règim especial"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaRègimEspecial_IvR
        '
        Me.btnTriaRègimEspecial_IvR.AutoSize = True
        Me.btnTriaRègimEspecial_IvR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaRègimEspecial_IvR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaRègimEspecial_IvR.Image = CType(resources.GetObject("btnTriaRègimEspecial_IvR.Image"), System.Drawing.Image)
        Me.btnTriaRègimEspecial_IvR.Location = New System.Drawing.Point(166, 106)
        Me.btnTriaRègimEspecial_IvR.Name = "btnTriaRègimEspecial_IvR"
        Me.btnTriaRègimEspecial_IvR.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaRègimEspecial_IvR.TabIndex = 7
        Me.btnTriaRègimEspecial_IvR.TabStop = False
        Me.btnTriaRègimEspecial_IvR.Tag = "{SII}"
        Me.btnTriaRègimEspecial_IvR.UseVisualStyleBackColor = True
        '
        'lblClauRègimEspecial_IvR
        '
        Me.lblClauRègimEspecial_IvR.ForeColor = System.Drawing.Color.DimGray
        Me.lblClauRègimEspecial_IvR.Location = New System.Drawing.Point(194, 110)
        Me.lblClauRègimEspecial_IvR.Name = "lblClauRègimEspecial_IvR"
        Me.lblClauRègimEspecial_IvR.Size = New System.Drawing.Size(553, 24)
        Me.lblClauRègimEspecial_IvR.TabIndex = 8
        Me.lblClauRègimEspecial_IvR.Tag = "{SII}"
        Me.lblClauRègimEspecial_IvR.Text = "..."
        '
        'grpExempció
        '
        Me.grpExempció.Controls.Add(Me.txtIvRCausaExempció)
        Me.grpExempció.Controls.Add(Me.btnTriaCausaExempció)
        Me.grpExempció.Controls.Add(Me.lblCausaExempció)
        Me.grpExempció.Controls.Add(Me.optNoSubjecta)
        Me.grpExempció.Controls.Add(Me.optExempta)
        Me.grpExempció.Controls.Add(Me.optNoExemptaInvSubjPassiu)
        Me.grpExempció.Controls.Add(Me.optNoExempta)
        Me.grpExempció.Controls.Add(Me.txtIvRNoExemptaTipus)
        Me.grpExempció.Location = New System.Drawing.Point(11, 24)
        Me.grpExempció.Name = "grpExempció"
        Me.grpExempció.Size = New System.Drawing.Size(739, 80)
        Me.grpExempció.TabIndex = 4
        Me.grpExempció.TabStop = False
        Me.grpExempció.Tag = ""
        '
        'txtIvRCausaExempció
        '
        Me.txtIvRCausaExempció.Location = New System.Drawing.Point(213, 43)
        Me.txtIvRCausaExempció.MaxLength = 2
        Me.txtIvRCausaExempció.Name = "txtIvRCausaExempció"
        Me.txtIvRCausaExempció.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRCausaExempció.TabIndex = 4
        Me.txtIvRCausaExempció.Text = " "
        Me.txtIvRCausaExempció.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnTriaCausaExempció
        '
        Me.btnTriaCausaExempció.AutoSize = True
        Me.btnTriaCausaExempció.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCausaExempció.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCausaExempció.Image = CType(resources.GetObject("btnTriaCausaExempció.Image"), System.Drawing.Image)
        Me.btnTriaCausaExempció.Location = New System.Drawing.Point(236, 42)
        Me.btnTriaCausaExempció.Name = "btnTriaCausaExempció"
        Me.btnTriaCausaExempció.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCausaExempció.TabIndex = 5
        Me.btnTriaCausaExempció.TabStop = False
        Me.btnTriaCausaExempció.UseVisualStyleBackColor = True
        '
        'lblCausaExempció
        '
        Me.lblCausaExempció.ForeColor = System.Drawing.Color.DimGray
        Me.lblCausaExempció.Location = New System.Drawing.Point(264, 45)
        Me.lblCausaExempció.Name = "lblCausaExempció"
        Me.lblCausaExempció.Size = New System.Drawing.Size(468, 32)
        Me.lblCausaExempció.TabIndex = 6
        Me.lblCausaExempció.Tag = ""
        Me.lblCausaExempció.Text = "..."
        '
        'optNoSubjecta
        '
        Me.optNoSubjecta.AutoSize = True
        Me.optNoSubjecta.Location = New System.Drawing.Point(32, 61)
        Me.optNoSubjecta.Name = "optNoSubjecta"
        Me.optNoSubjecta.Size = New System.Drawing.Size(167, 17)
        Me.optNoSubjecta.TabIndex = 7
        Me.optNoSubjecta.TabStop = True
        Me.optNoSubjecta.Tag = "1620.012"
        Me.optNoSubjecta.Text = "Factura NO SUBJECTA a IVA"
        Me.optNoSubjecta.UseVisualStyleBackColor = True
        '
        'optExempta
        '
        Me.optExempta.AutoSize = True
        Me.optExempta.Location = New System.Drawing.Point(32, 44)
        Me.optExempta.Name = "optExempta"
        Me.optExempta.Size = New System.Drawing.Size(168, 17)
        Me.optExempta.TabIndex = 3
        Me.optExempta.TabStop = True
        Me.optExempta.Tag = "1620.011"
        Me.optExempta.Text = "Factura Subjecta / EXEMPTA"
        Me.optExempta.UseVisualStyleBackColor = True
        '
        'optNoExemptaInvSubjPassiu
        '
        Me.optNoExemptaInvSubjPassiu.AutoSize = True
        Me.optNoExemptaInvSubjPassiu.Location = New System.Drawing.Point(32, 27)
        Me.optNoExemptaInvSubjPassiu.Name = "optNoExemptaInvSubjPassiu"
        Me.optNoExemptaInvSubjPassiu.Size = New System.Drawing.Size(351, 17)
        Me.optNoExemptaInvSubjPassiu.TabIndex = 2
        Me.optNoExemptaInvSubjPassiu.TabStop = True
        Me.optNoExemptaInvSubjPassiu.Text = "S2 - Factura Subjecta / NO EXEMPTA - Inversió del Subjecte Passiu"
        Me.optNoExemptaInvSubjPassiu.UseVisualStyleBackColor = True
        '
        'optNoExempta
        '
        Me.optNoExempta.AutoSize = True
        Me.optNoExempta.Location = New System.Drawing.Point(32, 10)
        Me.optNoExempta.Name = "optNoExempta"
        Me.optNoExempta.Size = New System.Drawing.Size(209, 17)
        Me.optNoExempta.TabIndex = 1
        Me.optNoExempta.TabStop = True
        Me.optNoExempta.Text = "S1 - Factura Subjecta / NO EXEMPTA"
        Me.optNoExempta.UseVisualStyleBackColor = True
        '
        'txtIvRNoExemptaTipus
        '
        Me.txtIvRNoExemptaTipus.Location = New System.Drawing.Point(8, 19)
        Me.txtIvRNoExemptaTipus.MaxLength = 2
        Me.txtIvRNoExemptaTipus.Name = "txtIvRNoExemptaTipus"
        Me.txtIvRNoExemptaTipus.ReadOnly = True
        Me.txtIvRNoExemptaTipus.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRNoExemptaTipus.TabIndex = 0
        '
        'txtIvRTipusFactura
        '
        Me.txtIvRTipusFactura.Location = New System.Drawing.Point(128, 2)
        Me.txtIvRTipusFactura.MaxLength = 2
        Me.txtIvRTipusFactura.Name = "txtIvRTipusFactura"
        Me.txtIvRTipusFactura.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRTipusFactura.TabIndex = 1
        Me.txtIvRTipusFactura.Tag = "{SII}"
        Me.txtIvRTipusFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.ForeColor = System.Drawing.Color.Navy
        Me.Label36.Location = New System.Drawing.Point(24, 5)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(104, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Tag = "1650.022"
        Me.Label36.Text = "Tipus de factura"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaTipusFactura_IvR
        '
        Me.btnTriaTipusFactura_IvR.AutoSize = True
        Me.btnTriaTipusFactura_IvR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaTipusFactura_IvR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaTipusFactura_IvR.Image = CType(resources.GetObject("btnTriaTipusFactura_IvR.Image"), System.Drawing.Image)
        Me.btnTriaTipusFactura_IvR.Location = New System.Drawing.Point(152, 2)
        Me.btnTriaTipusFactura_IvR.Name = "btnTriaTipusFactura_IvR"
        Me.btnTriaTipusFactura_IvR.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaTipusFactura_IvR.TabIndex = 2
        Me.btnTriaTipusFactura_IvR.TabStop = False
        Me.btnTriaTipusFactura_IvR.Tag = "{SII}"
        Me.btnTriaTipusFactura_IvR.UseVisualStyleBackColor = True
        '
        'lblTipusFactura_IvR
        '
        Me.lblTipusFactura_IvR.ForeColor = System.Drawing.Color.DimGray
        Me.lblTipusFactura_IvR.Location = New System.Drawing.Point(180, 5)
        Me.lblTipusFactura_IvR.Name = "lblTipusFactura_IvR"
        Me.lblTipusFactura_IvR.Size = New System.Drawing.Size(486, 19)
        Me.lblTipusFactura_IvR.TabIndex = 3
        Me.lblTipusFactura_IvR.Tag = "{SII}"
        Me.lblTipusFactura_IvR.Text = "..."
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Beige
        Me.TabPage3.Controls.Add(Me.chkIvSFactSimplArt7_2i7_3)
        Me.TabPage3.Controls.Add(Me.txtIvSDescripcióOperació)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.chkIvSInversióSubjectePassiu)
        Me.TabPage3.Controls.Add(Me.txtIvSClauRègimEspecial)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.btnTriaRègimEspecial_IvS)
        Me.TabPage3.Controls.Add(Me.lblClauRègimEspecial_IvS)
        Me.TabPage3.Controls.Add(Me.txtIvSTipusFactura)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.btnTriaTipusFactura_IvS)
        Me.TabPage3.Controls.Add(Me.lblTipusFactura_IvS)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(758, 261)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Tag = "1023.09"
        Me.TabPage3.Text = "Valors SII per defecte Factures Rebudes"
        '
        'chkIvSFactSimplArt7_2i7_3
        '
        Me.chkIvSFactSimplArt7_2i7_3.AutoSize = True
        Me.chkIvSFactSimplArt7_2i7_3.ForeColor = System.Drawing.Color.Navy
        Me.chkIvSFactSimplArt7_2i7_3.Location = New System.Drawing.Point(402, 95)
        Me.chkIvSFactSimplArt7_2i7_3.Name = "chkIvSFactSimplArt7_2i7_3"
        Me.chkIvSFactSimplArt7_2i7_3.Size = New System.Drawing.Size(196, 17)
        Me.chkIvSFactSimplArt7_2i7_3.TabIndex = 9
        Me.chkIvSFactSimplArt7_2i7_3.Tag = "1650.027"
        Me.chkIvSFactSimplArt7_2i7_3.Text = "Factura simplificada articles 7.2 i 7.3"
        Me.chkIvSFactSimplArt7_2i7_3.UseVisualStyleBackColor = True
        '
        'txtIvSDescripcióOperació
        '
        Me.txtIvSDescripcióOperació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIvSDescripcióOperació.Location = New System.Drawing.Point(169, 118)
        Me.txtIvSDescripcióOperació.MaxLength = 250
        Me.txtIvSDescripcióOperació.Name = "txtIvSDescripcióOperació"
        Me.txtIvSDescripcióOperació.Size = New System.Drawing.Size(586, 21)
        Me.txtIvSDescripcióOperació.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(6, 122)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(157, 13)
        Me.Label19.TabIndex = 10
        Me.Label19.Tag = "1620.021"
        Me.Label19.Text = "Descripció de l'operació"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkIvSInversióSubjectePassiu
        '
        Me.chkIvSInversióSubjectePassiu.AutoSize = True
        Me.chkIvSInversióSubjectePassiu.ForeColor = System.Drawing.Color.Navy
        Me.chkIvSInversióSubjectePassiu.Location = New System.Drawing.Point(157, 95)
        Me.chkIvSInversióSubjectePassiu.Name = "chkIvSInversióSubjectePassiu"
        Me.chkIvSInversióSubjectePassiu.Size = New System.Drawing.Size(185, 17)
        Me.chkIvSInversióSubjectePassiu.TabIndex = 8
        Me.chkIvSInversióSubjectePassiu.Tag = "1750.005"
        Me.chkIvSInversióSubjectePassiu.Text = "Inversió del Subjecte Passiu (ISP)"
        Me.chkIvSInversióSubjectePassiu.UseVisualStyleBackColor = True
        '
        'txtIvSClauRègimEspecial
        '
        Me.txtIvSClauRègimEspecial.Location = New System.Drawing.Point(259, 65)
        Me.txtIvSClauRègimEspecial.MaxLength = 2
        Me.txtIvSClauRègimEspecial.Name = "txtIvSClauRègimEspecial"
        Me.txtIvSClauRègimEspecial.Size = New System.Drawing.Size(20, 20)
        Me.txtIvSClauRègimEspecial.TabIndex = 5
        Me.txtIvSClauRègimEspecial.Tag = "{SII}"
        Me.txtIvSClauRègimEspecial.Text = " "
        Me.txtIvSClauRègimEspecial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(127, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(126, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Tag = "1650.021"
        Me.Label16.Text = "Clau règim especial"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaRègimEspecial_IvS
        '
        Me.btnTriaRègimEspecial_IvS.AutoSize = True
        Me.btnTriaRègimEspecial_IvS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaRègimEspecial_IvS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaRègimEspecial_IvS.Image = CType(resources.GetObject("btnTriaRègimEspecial_IvS.Image"), System.Drawing.Image)
        Me.btnTriaRègimEspecial_IvS.Location = New System.Drawing.Point(282, 64)
        Me.btnTriaRègimEspecial_IvS.Name = "btnTriaRègimEspecial_IvS"
        Me.btnTriaRègimEspecial_IvS.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaRègimEspecial_IvS.TabIndex = 6
        Me.btnTriaRègimEspecial_IvS.TabStop = False
        Me.btnTriaRègimEspecial_IvS.Tag = "{SII}"
        Me.btnTriaRègimEspecial_IvS.UseVisualStyleBackColor = True
        '
        'lblClauRègimEspecial_IvS
        '
        Me.lblClauRègimEspecial_IvS.ForeColor = System.Drawing.Color.DimGray
        Me.lblClauRègimEspecial_IvS.Location = New System.Drawing.Point(310, 68)
        Me.lblClauRègimEspecial_IvS.Name = "lblClauRègimEspecial_IvS"
        Me.lblClauRègimEspecial_IvS.Size = New System.Drawing.Size(437, 24)
        Me.lblClauRègimEspecial_IvS.TabIndex = 7
        Me.lblClauRègimEspecial_IvS.Tag = "{SII}"
        Me.lblClauRègimEspecial_IvS.Text = "..."
        '
        'txtIvSTipusFactura
        '
        Me.txtIvSTipusFactura.Location = New System.Drawing.Point(258, 36)
        Me.txtIvSTipusFactura.MaxLength = 2
        Me.txtIvSTipusFactura.Name = "txtIvSTipusFactura"
        Me.txtIvSTipusFactura.Size = New System.Drawing.Size(20, 20)
        Me.txtIvSTipusFactura.TabIndex = 1
        Me.txtIvSTipusFactura.Tag = "{SII}"
        Me.txtIvSTipusFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(154, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Tag = "1650.022"
        Me.Label18.Text = "Tipus de factura"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaTipusFactura_IvS
        '
        Me.btnTriaTipusFactura_IvS.AutoSize = True
        Me.btnTriaTipusFactura_IvS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaTipusFactura_IvS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaTipusFactura_IvS.Image = CType(resources.GetObject("btnTriaTipusFactura_IvS.Image"), System.Drawing.Image)
        Me.btnTriaTipusFactura_IvS.Location = New System.Drawing.Point(282, 36)
        Me.btnTriaTipusFactura_IvS.Name = "btnTriaTipusFactura_IvS"
        Me.btnTriaTipusFactura_IvS.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaTipusFactura_IvS.TabIndex = 2
        Me.btnTriaTipusFactura_IvS.TabStop = False
        Me.btnTriaTipusFactura_IvS.Tag = "{SII}"
        Me.btnTriaTipusFactura_IvS.UseVisualStyleBackColor = True
        '
        'lblTipusFactura_IvS
        '
        Me.lblTipusFactura_IvS.ForeColor = System.Drawing.Color.DimGray
        Me.lblTipusFactura_IvS.Location = New System.Drawing.Point(310, 39)
        Me.lblTipusFactura_IvS.Name = "lblTipusFactura_IvS"
        Me.lblTipusFactura_IvS.Size = New System.Drawing.Size(437, 19)
        Me.lblTipusFactura_IvS.TabIndex = 3
        Me.lblTipusFactura_IvS.Tag = "{SII}"
        Me.lblTipusFactura_IvS.Text = "..."
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Azure
        Me.TabPage4.Controls.Add(Me.comboClaves)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.txtDadFisClave)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(758, 261)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Tag = "1058.513"
        Me.TabPage4.Text = "Retencions a Proveïdors a compte d'IRPF"
        '
        'ComboFPag
        '
        Me.ComboFPag.FormattingEnabled = True
        Me.ComboFPag.Location = New System.Drawing.Point(148, 134)
        Me.ComboFPag.Name = "ComboFPag"
        Me.ComboFPag.Size = New System.Drawing.Size(256, 21)
        Me.ComboFPag.TabIndex = 11
        Me.ComboFPag.TabStop = False
        '
        'txtDadFisFPag
        '
        Me.txtDadFisFPag.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisFPag.Location = New System.Drawing.Point(115, 134)
        Me.txtDadFisFPag.MaxLength = 1
        Me.txtDadFisFPag.Name = "txtDadFisFPag"
        Me.txtDadFisFPag.Size = New System.Drawing.Size(27, 21)
        Me.txtDadFisFPag.TabIndex = 10
        Me.txtDadFisFPag.Text = "1"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 137)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(102, 16)
        Me.Label20.TabIndex = 12
        Me.Label20.Tag = "F. Pagament{ES}F. Pago"
        Me.Label20.Text = "F. Pagament"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmDadesFiscalsFitxa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblTipusIdentificador)
        Me.Controls.Add(Me.btnTriaTipusIdentificador)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtDadFisTipusId)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.dgvComptes)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.grpAdreça)
        Me.Controls.Add(Me.txtDadFisObservacions)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtDadFisNom)
        Me.Controls.Add(Me.lblNom)
        Me.Controls.Add(Me.txtDadFisNif)
        Me.Controls.Add(Me.lblTipPalId)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmDadesFiscalsFitxa"
        Me.Tag = "Fitxa de dades per identificació fiscal{ES}Ficha de datos por identificación" & _
            " fiscal"
        Me.Text = "Fitxa de dades per identificació fiscal"
        Me.grpAdreça.ResumeLayout(False)
        Me.grpAdreça.PerformLayout()
        CType(Me.dgvComptes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.grpExempció.ResumeLayout(False)
        Me.grpExempció.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDadFisNom As System.Windows.Forms.TextBox
    Friend WithEvents lblNom As System.Windows.Forms.Label
    Friend WithEvents txtDadFisNif As System.Windows.Forms.TextBox
    Friend WithEvents lblTipPalId As System.Windows.Forms.Label
    Friend WithEvents txtDadFisCarrer As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDadFisPoblació As System.Windows.Forms.TextBox
    Friend WithEvents txtDadFisCodiPostal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDadFisPaís As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDadFisClave As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDadFisObservacions As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtAuxIban As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtAuxBic As System.Windows.Forms.TextBox
    Friend WithEvents txtAuxEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtAuxContacte As System.Windows.Forms.TextBox
    Friend WithEvents txtAuxTelef As System.Windows.Forms.TextBox
    Friend WithEvents comboProvíncies As System.Windows.Forms.ComboBox
    Friend WithEvents grpAdreça As System.Windows.Forms.GroupBox
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents dgvComptes As System.Windows.Forms.DataGridView
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents comboClaves As System.Windows.Forms.ComboBox
    Friend WithEvents btnTriaPaís As System.Windows.Forms.Button
    Friend WithEvents lblPaísNom As System.Windows.Forms.Label
    Friend WithEvents lblTipusIdentificador As System.Windows.Forms.Label
    Friend WithEvents btnTriaTipusIdentificador As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDadFisTipusId As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents txtIvRTipusFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btnTriaTipusFactura_IvR As System.Windows.Forms.Button
    Friend WithEvents lblTipusFactura_IvR As System.Windows.Forms.Label
    Friend WithEvents grpExempció As System.Windows.Forms.GroupBox
    Friend WithEvents txtIvRCausaExempció As System.Windows.Forms.TextBox
    Friend WithEvents btnTriaCausaExempció As System.Windows.Forms.Button
    Friend WithEvents lblCausaExempció As System.Windows.Forms.Label
    Friend WithEvents optNoSubjecta As System.Windows.Forms.RadioButton
    Friend WithEvents optExempta As System.Windows.Forms.RadioButton
    Friend WithEvents optNoExemptaInvSubjPassiu As System.Windows.Forms.RadioButton
    Friend WithEvents optNoExempta As System.Windows.Forms.RadioButton
    Friend WithEvents txtIvRNoExemptaTipus As System.Windows.Forms.TextBox
    Friend WithEvents txtIvRClauRègimEspecial As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents btnTriaRègimEspecial_IvR As System.Windows.Forms.Button
    Friend WithEvents lblClauRègimEspecial_IvR As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkIvRFacturaEmesaPerTercers As System.Windows.Forms.CheckBox
    Friend WithEvents txtIvRTipusOperació As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents btnTriaTipusOperació As System.Windows.Forms.Button
    Friend WithEvents lblTipusOperació As System.Windows.Forms.Label
    Friend WithEvents lblArrendamentSituació As System.Windows.Forms.Label
    Friend WithEvents btnTriaReferènciaCadastral As System.Windows.Forms.Button
    Friend WithEvents txtIvRArrSit As System.Windows.Forms.TextBox
    Friend WithEvents txtIvRArrRefCad As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnTriaArrendamentSituació As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents chkIvSInversióSubjectePassiu As System.Windows.Forms.CheckBox
    Friend WithEvents txtIvSClauRègimEspecial As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnTriaRègimEspecial_IvS As System.Windows.Forms.Button
    Friend WithEvents lblClauRègimEspecial_IvS As System.Windows.Forms.Label
    Friend WithEvents txtIvSTipusFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnTriaTipusFactura_IvS As System.Windows.Forms.Button
    Friend WithEvents lblTipusFactura_IvS As System.Windows.Forms.Label
    Friend WithEvents txtIvRDescripcióOperació As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtIvSDescripcióOperació As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkIvRFactSimplArt7_2i7_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkIvRFactSenseIdDestinArt6_1_d As System.Windows.Forms.CheckBox
    Friend WithEvents chkIvRFactDispAdic3a6aGas As System.Windows.Forms.CheckBox
    Friend WithEvents chkIvSFactSimplArt7_2i7_3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboFPag As System.Windows.Forms.ComboBox
    Friend WithEvents txtDadFisFPag As System.Windows.Forms.TextBox
End Class
