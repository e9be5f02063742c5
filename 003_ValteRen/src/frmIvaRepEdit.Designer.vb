Partial Class frmIvaRepEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIvaRepEdit))
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.lblArrendamentSituació = New System.Windows.Forms.Label
        Me.btnTriaReferènciaCadastral = New System.Windows.Forms.Button
        Me.txtIvRArrSit = New System.Windows.Forms.TextBox
        Me.txtIvRArrRefCad = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.btnTriaArrendamentSituació = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lblTiquetsN = New System.Windows.Forms.Label
        Me.txtIvRTiquetsN = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtIvRTiquetsZ = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtIvRTiquetsA = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblTeclesDeFunció = New System.Windows.Forms.Label
        Me.txtIvRTipusOperació = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.btnTriaTipusOperació = New System.Windows.Forms.Button
        Me.lblTipusOperació = New System.Windows.Forms.Label
        Me.grpExempció = New System.Windows.Forms.GroupBox
        Me.txtIvRCausaExempció = New System.Windows.Forms.TextBox
        Me.btnTriaCausaExempció = New System.Windows.Forms.Button
        Me.lblCausaExempció = New System.Windows.Forms.Label
        Me.optNoSubjecta = New System.Windows.Forms.RadioButton
        Me.optExempta = New System.Windows.Forms.RadioButton
        Me.optNoExemptaInvSubjPassiu = New System.Windows.Forms.RadioButton
        Me.optNoExempta = New System.Windows.Forms.RadioButton
        Me.txtIvRNoExemptaTipus = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtIvRDescripcióOperació = New System.Windows.Forms.TextBox
        Me.txtIvRClauRègimEspecial = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.btnTriaRègimEspecial = New System.Windows.Forms.Button
        Me.lblClauRègimEspecial = New System.Windows.Forms.Label
        Me.grpClient = New System.Windows.Forms.GroupBox
        Me.txtIvRPaís = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnTriaPaís = New System.Windows.Forms.Button
        Me.lblPaís = New System.Windows.Forms.Label
        Me.txtIvRTipusIdentificació = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnTriaTipusIdentificador = New System.Windows.Forms.Button
        Me.lblTipusIdentificador = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtIvRNom = New System.Windows.Forms.TextBox
        Me.txtIvRNif = New System.Windows.Forms.TextBox
        Me.btnTriaNIF = New System.Windows.Forms.Button
        Me.lblNomDadesFiscals = New System.Windows.Forms.Label
        Me.txtIvRTipusFactura = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.btnTriaTipusFactura = New System.Windows.Forms.Button
        Me.lblTipusFactura = New System.Windows.Forms.Label
        Me.txtIvRSiiTramesa = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtIvRDataExpedicióFactura = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCalendariDataExpedició = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtAscData = New System.Windows.Forms.TextBox
        Me.txtIvRNúmero = New System.Windows.Forms.TextBox
        Me.txtIvRPercent = New System.Windows.Forms.TextBox
        Me.txtAsdImport = New System.Windows.Forms.TextBox
        Me.txtIvRBase = New System.Windows.Forms.TextBox
        Me.txtIvRDataOper = New System.Windows.Forms.TextBox
        Me.txtIvRResum = New System.Windows.Forms.TextBox
        Me.txtIvRClaveOper = New System.Windows.Forms.TextBox
        Me.txtIvRDocument = New System.Windows.Forms.TextBox
        Me.txtIvRId = New System.Windows.Forms.TextBox
        Me.txtIvRSerieFactura = New System.Windows.Forms.TextBox
        Me.lblPercentReal = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnTriaClave = New System.Windows.Forms.Button
        Me.btnCalendariDataOperació = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblClave = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkIvRBloquejat = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkIvRRecEquiv = New System.Windows.Forms.CheckBox
        Me.grpAssentament = New System.Windows.Forms.GroupBox
        Me.txtAsdIdDet = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtAsdControl = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtAsdImportBis = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtAsdDescripció = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtAsdCompte = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtAscDiari = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtAscNúmero = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtAscDataBis = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAssentament = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtIvRCobrData = New System.Windows.Forms.TextBox
        Me.txtIvRCobrMitjàCodi = New System.Windows.Forms.TextBox
        Me.txtIvRCobrMitjàDesc = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.btnCalendariDataCobrament = New System.Windows.Forms.Button
        Me.Label32 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.PanelFacturaRectificada = New System.Windows.Forms.Panel
        Me.grpImportsRectificats = New System.Windows.Forms.GroupBox
        Me.txtIvRRectQuotaRecarRectificada = New System.Windows.Forms.TextBox
        Me.lblRectImport = New System.Windows.Forms.Label
        Me.txtIvRRectBaseRectificada = New System.Windows.Forms.TextBox
        Me.lblRectBase = New System.Windows.Forms.Label
        Me.txtIvRRectQuotaRectificada = New System.Windows.Forms.TextBox
        Me.lblRectRecEq = New System.Windows.Forms.Label
        Me.txtIvRRectNumSerieFactura = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtIvRRectDataExpedFactura = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.grpTipusRectif = New System.Windows.Forms.GroupBox
        Me.optRectTipusI = New System.Windows.Forms.RadioButton
        Me.txtIvRRectTipus = New System.Windows.Forms.TextBox
        Me.optRectTipusS = New System.Windows.Forms.RadioButton
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpExempció.SuspendLayout()
        Me.grpClient.SuspendLayout()
        Me.grpAssentament.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.PanelFacturaRectificada.SuspendLayout()
        Me.grpImportsRectificats.SuspendLayout()
        Me.grpTipusRectif.SuspendLayout()
        Me.SuspendLayout()
        'TabPage3
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.lblArrendamentSituació)
        Me.TabPage3.Controls.Add(Me.btnTriaReferènciaCadastral)
        Me.TabPage3.Controls.Add(Me.txtIvRArrSit)
        Me.TabPage3.Controls.Add(Me.txtIvRArrRefCad)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.btnTriaArrendamentSituació)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(792, 492)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Tag = "1650.200"
        Me.TabPage3.Text = "Arrendament de local de negoci"
        'lblArrendamentSituació
        Me.lblArrendamentSituació.ForeColor = System.Drawing.Color.DimGray
        Me.lblArrendamentSituació.Location = New System.Drawing.Point(282, 126)
        Me.lblArrendamentSituació.Name = "lblArrendamentSituació"
        Me.lblArrendamentSituació.Size = New System.Drawing.Size(463, 19)
        Me.lblArrendamentSituació.TabIndex = 3
        Me.lblArrendamentSituació.Tag = "8.018"
        Me.lblArrendamentSituació.Text = "..."
        'btnTriaReferènciaCadastral
        Me.btnTriaReferènciaCadastral.AutoSize = True
        Me.btnTriaReferènciaCadastral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaReferènciaCadastral.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaReferènciaCadastral.Image = CType(resources.GetObject("btnTriaReferènciaCadastral.Image"), System.Drawing.Image)
        Me.btnTriaReferènciaCadastral.Location = New System.Drawing.Point(416, 151)
        Me.btnTriaReferènciaCadastral.Name = "btnTriaReferènciaCadastral"
        Me.btnTriaReferènciaCadastral.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaReferènciaCadastral.TabIndex = 6
        Me.btnTriaReferènciaCadastral.TabStop = False
        Me.btnTriaReferènciaCadastral.UseVisualStyleBackColor = True
        'txtIvRArrSit
        Me.txtIvRArrSit.Location = New System.Drawing.Point(233, 125)
        Me.txtIvRArrSit.MaxLength = 1
        Me.txtIvRArrSit.Name = "txtIvRArrSit"
        Me.txtIvRArrSit.ReadOnly = True
        Me.txtIvRArrSit.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRArrSit.TabIndex = 1
        Me.txtIvRArrSit.Tag = ""
        'txtIvRArrRefCad
        Me.txtIvRArrRefCad.Location = New System.Drawing.Point(233, 153)
        Me.txtIvRArrRefCad.MaxLength = 25
        Me.txtIvRArrRefCad.Name = "txtIvRArrRefCad"
        Me.txtIvRArrRefCad.Size = New System.Drawing.Size(177, 20)
        Me.txtIvRArrRefCad.TabIndex = 5
        'Label28
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(101, 128)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(126, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Tag = "1650.21"
        Me.Label28.Text = "Situació de l'immoble"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnTriaArrendamentSituació
        Me.btnTriaArrendamentSituació.AutoSize = True
        Me.btnTriaArrendamentSituació.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaArrendamentSituació.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaArrendamentSituació.Image = CType(resources.GetObject("btnTriaArrendamentSituació.Image"), System.Drawing.Image)
        Me.btnTriaArrendamentSituació.Location = New System.Drawing.Point(256, 125)
        Me.btnTriaArrendamentSituació.Name = "btnTriaArrendamentSituació"
        Me.btnTriaArrendamentSituació.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArrendamentSituació.TabIndex = 2
        Me.btnTriaArrendamentSituació.TabStop = False
        Me.btnTriaArrendamentSituació.UseVisualStyleBackColor = True
        'Label29
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(92, 156)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(135, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Tag = "1650.23"
        Me.Label29.Text = "Referència  cadastral"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TabPage2
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.lblTiquetsN)
        Me.TabPage2.Controls.Add(Me.txtIvRTiquetsN)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.txtIvRTiquetsZ)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.txtIvRTiquetsA)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(792, 492)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Tag = "1650.001"
        Me.TabPage2.Text = "Registre resum de factures o tiquets"
        'lblTiquetsN
        Me.lblTiquetsN.ForeColor = System.Drawing.Color.Red
        Me.lblTiquetsN.Location = New System.Drawing.Point(398, 170)
        Me.lblTiquetsN.Name = "lblTiquetsN"
        Me.lblTiquetsN.Size = New System.Drawing.Size(41, 13)
        Me.lblTiquetsN.TabIndex = 6
        Me.lblTiquetsN.Tag = ""
        Me.lblTiquetsN.Text = "nnn"
        Me.lblTiquetsN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtIvRTiquetsN
        Me.txtIvRTiquetsN.Location = New System.Drawing.Point(344, 167)
        Me.txtIvRTiquetsN.MaxLength = 15
        Me.txtIvRTiquetsN.Name = "txtIvRTiquetsN"
        Me.txtIvRTiquetsN.Size = New System.Drawing.Size(48, 20)
        Me.txtIvRTiquetsN.TabIndex = 5
        Me.txtIvRTiquetsN.Text = "0"
        'Label27
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(49, 170)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(289, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Tag = "1650.002"
        Me.Label27.Text = "Nombre de factures o tiquets acumulats en aquest registre :"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtIvRTiquetsZ
        Me.txtIvRTiquetsZ.Location = New System.Drawing.Point(344, 141)
        Me.txtIvRTiquetsZ.MaxLength = 15
        Me.txtIvRTiquetsZ.Name = "txtIvRTiquetsZ"
        Me.txtIvRTiquetsZ.Size = New System.Drawing.Size(104, 20)
        Me.txtIvRTiquetsZ.TabIndex = 3
        'Label26
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(127, 144)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(211, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Tag = "1650.004"
        Me.Label26.Text = "Número de l'última factura o tiquet :"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtIvRTiquetsA
        Me.txtIvRTiquetsA.Location = New System.Drawing.Point(344, 115)
        Me.txtIvRTiquetsA.MaxLength = 15
        Me.txtIvRTiquetsA.Name = "txtIvRTiquetsA"
        Me.txtIvRTiquetsA.Size = New System.Drawing.Size(104, 20)
        Me.txtIvRTiquetsA.TabIndex = 1
        'Label25
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(127, 118)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(211, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Tag = "1650.003"
        Me.Label25.Text = "Número de la primera factura o tiquet :"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TabPage1
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.lblTeclesDeFunció)
        Me.TabPage1.Controls.Add(Me.txtIvRTipusOperació)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.btnTriaTipusOperació)
        Me.TabPage1.Controls.Add(Me.lblTipusOperació)
        Me.TabPage1.Controls.Add(Me.grpExempció)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.txtIvRDescripcióOperació)
        Me.TabPage1.Controls.Add(Me.txtIvRClauRègimEspecial)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.btnTriaRègimEspecial)
        Me.TabPage1.Controls.Add(Me.lblClauRègimEspecial)
        Me.TabPage1.Controls.Add(Me.grpClient)
        Me.TabPage1.Controls.Add(Me.txtIvRTipusFactura)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.btnTriaTipusFactura)
        Me.TabPage1.Controls.Add(Me.lblTipusFactura)
        Me.TabPage1.Controls.Add(Me.txtIvRSiiTramesa)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.txtIvRDataExpedicióFactura)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.btnCalendariDataExpedició)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.txtAscData)
        Me.TabPage1.Controls.Add(Me.txtIvRNúmero)
        Me.TabPage1.Controls.Add(Me.txtIvRPercent)
        Me.TabPage1.Controls.Add(Me.txtAsdImport)
        Me.TabPage1.Controls.Add(Me.txtIvRBase)
        Me.TabPage1.Controls.Add(Me.txtIvRDataOper)
        Me.TabPage1.Controls.Add(Me.txtIvRResum)
        Me.TabPage1.Controls.Add(Me.txtIvRClaveOper)
        Me.TabPage1.Controls.Add(Me.txtIvRDocument)
        Me.TabPage1.Controls.Add(Me.txtIvRId)
        Me.TabPage1.Controls.Add(Me.txtIvRSerieFactura)
        Me.TabPage1.Controls.Add(Me.lblPercentReal)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.btnTriaClave)
        Me.TabPage1.Controls.Add(Me.btnCalendariDataOperació)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.lblClave)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.chkIvRBloquejat)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.chkIvRRecEquiv)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(792, 492)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Tag = "Informació general{ES}Información general"
        Me.TabPage1.Text = "Informació general"
        'lblTeclesDeFunció
        Me.lblTeclesDeFunció.BackColor = System.Drawing.Color.PeachPuff
        Me.lblTeclesDeFunció.ForeColor = System.Drawing.Color.Navy
        Me.lblTeclesDeFunció.Location = New System.Drawing.Point(603, 382)
        Me.lblTeclesDeFunció.Name = "lblTeclesDeFunció"
        Me.lblTeclesDeFunció.Size = New System.Drawing.Size(180, 13)
        Me.lblTeclesDeFunció.TabIndex = 51
        Me.lblTeclesDeFunció.Tag = "{SII}1058"
        Me.lblTeclesDeFunció.Text = "Tecles de Funció ( F1 - F12 )"
        Me.lblTeclesDeFunció.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtIvRTipusOperació
        Me.txtIvRTipusOperació.Location = New System.Drawing.Point(180, 359)
        Me.txtIvRTipusOperació.MaxLength = 2
        Me.txtIvRTipusOperació.Name = "txtIvRTipusOperació"
        Me.txtIvRTipusOperació.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRTipusOperació.TabIndex = 46
        Me.txtIvRTipusOperació.Tag = "{SII}"
        Me.txtIvRTipusOperació.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label39
        Me.Label39.ForeColor = System.Drawing.Color.Navy
        Me.Label39.Location = New System.Drawing.Point(70, 362)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(103, 13)
        Me.Label39.TabIndex = 45
        Me.Label39.Tag = "{SII}1650.023"
        Me.Label39.Text = "Tipus d'operació"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnTriaTipusOperació
        Me.btnTriaTipusOperació.AutoSize = True
        Me.btnTriaTipusOperació.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaTipusOperació.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaTipusOperació.Image = CType(resources.GetObject("btnTriaTipusOperació.Image"), System.Drawing.Image)
        Me.btnTriaTipusOperació.Location = New System.Drawing.Point(203, 359)
        Me.btnTriaTipusOperació.Name = "btnTriaTipusOperació"
        Me.btnTriaTipusOperació.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaTipusOperació.TabIndex = 47
        Me.btnTriaTipusOperació.TabStop = False
        Me.btnTriaTipusOperació.Tag = "{SII}"
        Me.btnTriaTipusOperació.UseVisualStyleBackColor = True
        'lblTipusOperació
        Me.lblTipusOperació.ForeColor = System.Drawing.Color.DimGray
        Me.lblTipusOperació.Location = New System.Drawing.Point(231, 362)
        Me.lblTipusOperació.Name = "lblTipusOperació"
        Me.lblTipusOperació.Size = New System.Drawing.Size(553, 19)
        Me.lblTipusOperació.TabIndex = 48
        Me.lblTipusOperació.Tag = "{SII}"
        Me.lblTipusOperació.Text = "..."
        'grpExempció
        Me.grpExempció.Controls.Add(Me.txtIvRCausaExempció)
        Me.grpExempció.Controls.Add(Me.btnTriaCausaExempció)
        Me.grpExempció.Controls.Add(Me.lblCausaExempció)
        Me.grpExempció.Controls.Add(Me.optNoSubjecta)
        Me.grpExempció.Controls.Add(Me.optExempta)
        Me.grpExempció.Controls.Add(Me.optNoExemptaInvSubjPassiu)
        Me.grpExempció.Controls.Add(Me.optNoExempta)
        Me.grpExempció.Controls.Add(Me.txtIvRNoExemptaTipus)
        Me.grpExempció.Location = New System.Drawing.Point(7, 237)
        Me.grpExempció.Name = "grpExempció"
        Me.grpExempció.Size = New System.Drawing.Size(739, 80)
        Me.grpExempció.TabIndex = 36
        Me.grpExempció.TabStop = False
        Me.grpExempció.Tag = "{SII}"
        'txtIvRCausaExempció
        Me.txtIvRCausaExempció.Location = New System.Drawing.Point(213, 43)
        Me.txtIvRCausaExempció.MaxLength = 2
        Me.txtIvRCausaExempció.Name = "txtIvRCausaExempció"
        Me.txtIvRCausaExempció.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRCausaExempció.TabIndex = 4
        Me.txtIvRCausaExempció.Text = " "
        Me.txtIvRCausaExempció.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'btnTriaCausaExempció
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
        'lblCausaExempció
        Me.lblCausaExempció.ForeColor = System.Drawing.Color.DimGray
        Me.lblCausaExempció.Location = New System.Drawing.Point(264, 45)
        Me.lblCausaExempció.Name = "lblCausaExempció"
        Me.lblCausaExempció.Size = New System.Drawing.Size(468, 32)
        Me.lblCausaExempció.TabIndex = 6
        Me.lblCausaExempció.Tag = ""
        Me.lblCausaExempció.Text = "..."
        'optNoSubjecta
        Me.optNoSubjecta.AutoSize = True
        Me.optNoSubjecta.Location = New System.Drawing.Point(32, 61)
        Me.optNoSubjecta.Name = "optNoSubjecta"
        Me.optNoSubjecta.Size = New System.Drawing.Size(167, 17)
        Me.optNoSubjecta.TabIndex = 7
        Me.optNoSubjecta.TabStop = True
        Me.optNoSubjecta.Tag = "1620.012"
        Me.optNoSubjecta.Text = "Factura NO SUBJECTA a IVA"
        Me.optNoSubjecta.UseVisualStyleBackColor = True
        'optExempta
        Me.optExempta.AutoSize = True
        Me.optExempta.Location = New System.Drawing.Point(32, 44)
        Me.optExempta.Name = "optExempta"
        Me.optExempta.Size = New System.Drawing.Size(168, 17)
        Me.optExempta.TabIndex = 3
        Me.optExempta.TabStop = True
        Me.optExempta.Tag = "1620.011"
        Me.optExempta.Text = "Factura Subjecta / EXEMPTA"
        Me.optExempta.UseVisualStyleBackColor = True
        'optNoExemptaInvSubjPassiu
        Me.optNoExemptaInvSubjPassiu.AutoSize = True
        Me.optNoExemptaInvSubjPassiu.Location = New System.Drawing.Point(32, 27)
        Me.optNoExemptaInvSubjPassiu.Name = "optNoExemptaInvSubjPassiu"
        Me.optNoExemptaInvSubjPassiu.Size = New System.Drawing.Size(351, 17)
        Me.optNoExemptaInvSubjPassiu.TabIndex = 2
        Me.optNoExemptaInvSubjPassiu.TabStop = True
        Me.optNoExemptaInvSubjPassiu.Text = "S2 - Factura Subjecta / NO EXEMPTA - Inversió del Subjecte Passiu"
        Me.optNoExemptaInvSubjPassiu.UseVisualStyleBackColor = True
        'optNoExempta
        Me.optNoExempta.AutoSize = True
        Me.optNoExempta.Location = New System.Drawing.Point(32, 10)
        Me.optNoExempta.Name = "optNoExempta"
        Me.optNoExempta.Size = New System.Drawing.Size(209, 17)
        Me.optNoExempta.TabIndex = 1
        Me.optNoExempta.TabStop = True
        Me.optNoExempta.Text = "S1 - Factura Subjecta / NO EXEMPTA"
        Me.optNoExempta.UseVisualStyleBackColor = True
        'txtIvRNoExemptaTipus
        Me.txtIvRNoExemptaTipus.Location = New System.Drawing.Point(8, 19)
        Me.txtIvRNoExemptaTipus.MaxLength = 2
        Me.txtIvRNoExemptaTipus.Name = "txtIvRNoExemptaTipus"
        Me.txtIvRNoExemptaTipus.ReadOnly = True
        Me.txtIvRNoExemptaTipus.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRNoExemptaTipus.TabIndex = 0
        'Label43
        Me.Label43.ForeColor = System.Drawing.Color.Navy
        Me.Label43.Location = New System.Drawing.Point(3, 382)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(143, 13)
        Me.Label43.TabIndex = 49
        Me.Label43.Tag = "{SII}1620.021"
        Me.Label43.Text = "Descripció de l'operació"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtIvRDescripcióOperació
        Me.txtIvRDescripcióOperació.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtIvRDescripcióOperació.Location = New System.Drawing.Point(3, 398)
        Me.txtIvRDescripcióOperació.MaxLength = 500
        Me.txtIvRDescripcióOperació.Multiline = True
        Me.txtIvRDescripcióOperació.Name = "txtIvRDescripcióOperació"
        Me.txtIvRDescripcióOperació.Size = New System.Drawing.Size(780, 88)
        Me.txtIvRDescripcióOperació.TabIndex = 50
        Me.txtIvRDescripcióOperació.Tag = "{SII}"
        'txtIvRClauRègimEspecial
        Me.txtIvRClauRègimEspecial.Location = New System.Drawing.Point(180, 317)
        Me.txtIvRClauRègimEspecial.MaxLength = 2
        Me.txtIvRClauRègimEspecial.Name = "txtIvRClauRègimEspecial"
        Me.txtIvRClauRègimEspecial.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRClauRègimEspecial.TabIndex = 38
        Me.txtIvRClauRègimEspecial.Tag = "{SII}"
        Me.txtIvRClauRègimEspecial.Text = " "
        Me.txtIvRClauRègimEspecial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label38
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(48, 320)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(126, 13)
        Me.Label38.TabIndex = 37
        Me.Label38.Tag = "{SII}1650.021"
        Me.Label38.Text = "Clau règim especial"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnTriaRègimEspecial
        Me.btnTriaRègimEspecial.AutoSize = True
        Me.btnTriaRègimEspecial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaRègimEspecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaRègimEspecial.Image = CType(resources.GetObject("btnTriaRègimEspecial.Image"), System.Drawing.Image)
        Me.btnTriaRègimEspecial.Location = New System.Drawing.Point(203, 316)
        Me.btnTriaRègimEspecial.Name = "btnTriaRègimEspecial"
        Me.btnTriaRègimEspecial.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaRègimEspecial.TabIndex = 39
        Me.btnTriaRègimEspecial.TabStop = False
        Me.btnTriaRègimEspecial.Tag = "{SII}"
        Me.btnTriaRègimEspecial.UseVisualStyleBackColor = True
        'lblClauRègimEspecial
        Me.lblClauRègimEspecial.ForeColor = System.Drawing.Color.DimGray
        Me.lblClauRègimEspecial.Location = New System.Drawing.Point(231, 320)
        Me.lblClauRègimEspecial.Name = "lblClauRègimEspecial"
        Me.lblClauRègimEspecial.Size = New System.Drawing.Size(553, 24)
        Me.lblClauRègimEspecial.TabIndex = 40
        Me.lblClauRègimEspecial.Tag = "{SII}"
        Me.lblClauRègimEspecial.Text = "..."
        'grpClient
        Me.grpClient.Controls.Add(Me.txtIvRPaís)
        Me.grpClient.Controls.Add(Me.Label11)
        Me.grpClient.Controls.Add(Me.btnTriaPaís)
        Me.grpClient.Controls.Add(Me.lblPaís)
        Me.grpClient.Controls.Add(Me.txtIvRTipusIdentificació)
        Me.grpClient.Controls.Add(Me.Label13)
        Me.grpClient.Controls.Add(Me.btnTriaTipusIdentificador)
        Me.grpClient.Controls.Add(Me.lblTipusIdentificador)
        Me.grpClient.Controls.Add(Me.Label12)
        Me.grpClient.Controls.Add(Me.Label37)
        Me.grpClient.Controls.Add(Me.txtIvRNom)
        Me.grpClient.Controls.Add(Me.txtIvRNif)
        Me.grpClient.Controls.Add(Me.btnTriaNIF)
        Me.grpClient.Controls.Add(Me.lblNomDadesFiscals)
        Me.grpClient.Location = New System.Drawing.Point(10, 89)
        Me.grpClient.Name = "grpClient"
        Me.grpClient.Size = New System.Drawing.Size(700, 100)
        Me.grpClient.TabIndex = 22
        Me.grpClient.TabStop = False
        Me.grpClient.Tag = "42"
        Me.grpClient.Text = "Client"
        'txtIvRPaís
        Me.txtIvRPaís.Location = New System.Drawing.Point(99, 75)
        Me.txtIvRPaís.MaxLength = 2
        Me.txtIvRPaís.Name = "txtIvRPaís"
        Me.txtIvRPaís.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRPaís.TabIndex = 11
        Me.txtIvRPaís.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label11
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(20, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Tag = "9505"
        Me.Label11.Text = "País"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnTriaPaís
        Me.btnTriaPaís.AutoSize = True
        Me.btnTriaPaís.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPaís.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPaís.Image = CType(resources.GetObject("btnTriaPaís.Image"), System.Drawing.Image)
        Me.btnTriaPaís.Location = New System.Drawing.Point(125, 75)
        Me.btnTriaPaís.Name = "btnTriaPaís"
        Me.btnTriaPaís.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPaís.TabIndex = 12
        Me.btnTriaPaís.TabStop = False
        Me.btnTriaPaís.UseVisualStyleBackColor = True
        'lblPaís
        Me.lblPaís.ForeColor = System.Drawing.Color.DimGray
        Me.lblPaís.Location = New System.Drawing.Point(153, 79)
        Me.lblPaís.Name = "lblPaís"
        Me.lblPaís.Size = New System.Drawing.Size(486, 19)
        Me.lblPaís.TabIndex = 13
        Me.lblPaís.Tag = ""
        Me.lblPaís.Text = "..."
        'txtIvRTipusIdentificació
        Me.txtIvRTipusIdentificació.Location = New System.Drawing.Point(99, 54)
        Me.txtIvRTipusIdentificació.MaxLength = 2
        Me.txtIvRTipusIdentificació.Name = "txtIvRTipusIdentificació"
        Me.txtIvRTipusIdentificació.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRTipusIdentificació.TabIndex = 7
        Me.txtIvRTipusIdentificació.Tag = "{SII}"
        Me.txtIvRTipusIdentificació.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label13
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(23, 59)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Tag = "{SII}121.012"
        Me.Label13.Text = "Tipus Identif."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnTriaTipusIdentificador
        Me.btnTriaTipusIdentificador.AutoSize = True
        Me.btnTriaTipusIdentificador.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaTipusIdentificador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaTipusIdentificador.Image = CType(resources.GetObject("btnTriaTipusIdentificador.Image"), System.Drawing.Image)
        Me.btnTriaTipusIdentificador.Location = New System.Drawing.Point(125, 54)
        Me.btnTriaTipusIdentificador.Name = "btnTriaTipusIdentificador"
        Me.btnTriaTipusIdentificador.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaTipusIdentificador.TabIndex = 8
        Me.btnTriaTipusIdentificador.TabStop = False
        Me.btnTriaTipusIdentificador.Tag = "{SII}"
        Me.btnTriaTipusIdentificador.UseVisualStyleBackColor = True
        'lblTipusIdentificador
        Me.lblTipusIdentificador.ForeColor = System.Drawing.Color.DimGray
        Me.lblTipusIdentificador.Location = New System.Drawing.Point(153, 57)
        Me.lblTipusIdentificador.Name = "lblTipusIdentificador"
        Me.lblTipusIdentificador.Size = New System.Drawing.Size(486, 19)
        Me.lblTipusIdentificador.TabIndex = 9
        Me.lblTipusIdentificador.Tag = "{SII}"
        Me.lblTipusIdentificador.Text = "..."
        'Label12
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(20, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Tag = "121.011"
        Me.Label12.Text = "NIF / Identif."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label37
        Me.Label37.ForeColor = System.Drawing.Color.Navy
        Me.Label37.Location = New System.Drawing.Point(20, 36)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(76, 13)
        Me.Label37.TabIndex = 4
        Me.Label37.Tag = "29"
        Me.Label37.Text = "Nom"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtIvRNom
        Me.txtIvRNom.Location = New System.Drawing.Point(99, 33)
        Me.txtIvRNom.MaxLength = 40
        Me.txtIvRNom.Name = "txtIvRNom"
        Me.txtIvRNom.Size = New System.Drawing.Size(340, 20)
        Me.txtIvRNom.TabIndex = 5
        'txtIvRNif
        Me.txtIvRNif.Location = New System.Drawing.Point(99, 12)
        Me.txtIvRNif.MaxLength = 15
        Me.txtIvRNif.Name = "txtIvRNif"
        Me.txtIvRNif.Size = New System.Drawing.Size(104, 20)
        Me.txtIvRNif.TabIndex = 1
        'btnTriaNIF
        Me.btnTriaNIF.AutoSize = True
        Me.btnTriaNIF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaNIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaNIF.Image = CType(resources.GetObject("btnTriaNIF.Image"), System.Drawing.Image)
        Me.btnTriaNIF.Location = New System.Drawing.Point(205, 10)
        Me.btnTriaNIF.Name = "btnTriaNIF"
        Me.btnTriaNIF.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaNIF.TabIndex = 2
        Me.btnTriaNIF.TabStop = False
        Me.btnTriaNIF.UseVisualStyleBackColor = True
        'lblNomDadesFiscals
        Me.lblNomDadesFiscals.ForeColor = System.Drawing.Color.Red
        Me.lblNomDadesFiscals.Location = New System.Drawing.Point(233, 15)
        Me.lblNomDadesFiscals.Name = "lblNomDadesFiscals"
        Me.lblNomDadesFiscals.Size = New System.Drawing.Size(339, 13)
        Me.lblNomDadesFiscals.TabIndex = 3
        Me.lblNomDadesFiscals.Tag = ""
        Me.lblNomDadesFiscals.Text = "-"
        Me.lblNomDadesFiscals.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtIvRTipusFactura
        Me.txtIvRTipusFactura.Location = New System.Drawing.Point(109, 66)
        Me.txtIvRTipusFactura.MaxLength = 2
        Me.txtIvRTipusFactura.Name = "txtIvRTipusFactura"
        Me.txtIvRTipusFactura.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRTipusFactura.TabIndex = 19
        Me.txtIvRTipusFactura.Tag = "{SII}"
        Me.txtIvRTipusFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label36
        Me.Label36.ForeColor = System.Drawing.Color.Navy
        Me.Label36.Location = New System.Drawing.Point(5, 69)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(104, 13)
        Me.Label36.TabIndex = 18
        Me.Label36.Tag = "{SII}1650.022"
        Me.Label36.Text = "Tipus de factura"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnTriaTipusFactura
        Me.btnTriaTipusFactura.AutoSize = True
        Me.btnTriaTipusFactura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaTipusFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaTipusFactura.Image = CType(resources.GetObject("btnTriaTipusFactura.Image"), System.Drawing.Image)
        Me.btnTriaTipusFactura.Location = New System.Drawing.Point(133, 66)
        Me.btnTriaTipusFactura.Name = "btnTriaTipusFactura"
        Me.btnTriaTipusFactura.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaTipusFactura.TabIndex = 20
        Me.btnTriaTipusFactura.TabStop = False
        Me.btnTriaTipusFactura.Tag = "{SII}"
        Me.btnTriaTipusFactura.UseVisualStyleBackColor = True
        'lblTipusFactura
        Me.lblTipusFactura.ForeColor = System.Drawing.Color.DimGray
        Me.lblTipusFactura.Location = New System.Drawing.Point(161, 69)
        Me.lblTipusFactura.Name = "lblTipusFactura"
        Me.lblTipusFactura.Size = New System.Drawing.Size(486, 19)
        Me.lblTipusFactura.TabIndex = 21
        Me.lblTipusFactura.Tag = "{SII}"
        Me.lblTipusFactura.Text = "..."
        'txtIvRSiiTramesa
        Me.txtIvRSiiTramesa.Location = New System.Drawing.Point(724, 26)
        Me.txtIvRSiiTramesa.MaxLength = 2
        Me.txtIvRSiiTramesa.Name = "txtIvRSiiTramesa"
        Me.txtIvRSiiTramesa.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRSiiTramesa.TabIndex = 16
        Me.txtIvRSiiTramesa.Tag = "{SII}"
        Me.txtIvRSiiTramesa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label35
        Me.Label35.ForeColor = System.Drawing.Color.Navy
        Me.Label35.Location = New System.Drawing.Point(592, 29)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(126, 13)
        Me.Label35.TabIndex = 15
        Me.Label35.Tag = "{SII}1820.001"
        Me.Label35.Text = "Situació tramesa SII"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtIvRDataExpedicióFactura
        Me.txtIvRDataExpedicióFactura.Location = New System.Drawing.Point(274, 23)
        Me.txtIvRDataExpedicióFactura.MaxLength = 10
        Me.txtIvRDataExpedicióFactura.Name = "txtIvRDataExpedicióFactura"
        Me.txtIvRDataExpedicióFactura.Size = New System.Drawing.Size(70, 20)
        Me.txtIvRDataExpedicióFactura.TabIndex = 7
        Me.txtIvRDataExpedicióFactura.Text = "01/01/0001"
        'Label2
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(139, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Tag = "8.019"
        Me.Label2.Text = "Data expedició factura"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnCalendariDataExpedició
        Me.btnCalendariDataExpedició.Image = CType(resources.GetObject("btnCalendariDataExpedició.Image"), System.Drawing.Image)
        Me.btnCalendariDataExpedició.Location = New System.Drawing.Point(346, 23)
        Me.btnCalendariDataExpedició.Name = "btnCalendariDataExpedició"
        Me.btnCalendariDataExpedició.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataExpedició.TabIndex = 8
        Me.btnCalendariDataExpedició.TabStop = False
        Me.btnCalendariDataExpedició.UseVisualStyleBackColor = True
        'Label23
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(139, 3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(134, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Tag = "8.001"
        Me.Label23.Text = "Data assentament"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label5
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(139, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(134, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Tag = "8.017"
        Me.Label5.Text = "Data operació"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label34
        Me.Label34.ForeColor = System.Drawing.Color.Navy
        Me.Label34.Location = New System.Drawing.Point(374, 48)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(252, 26)
        Me.Label34.TabIndex = 12
        Me.Label34.Tag = "8.018"
        Me.Label34.Text = "(Només si és diferent a la data d'expedició)"
        'txtAscData
        Me.txtAscData.Location = New System.Drawing.Point(274, 0)
        Me.txtAscData.MaxLength = 10
        Me.txtAscData.Name = "txtAscData"
        Me.txtAscData.ReadOnly = True
        Me.txtAscData.Size = New System.Drawing.Size(70, 20)
        Me.txtAscData.TabIndex = 5
        Me.txtAscData.TabStop = False
        Me.txtAscData.Tag = "RO"
        Me.txtAscData.Text = "01/01/0001"
        'txtIvRNúmero
        Me.txtIvRNúmero.Location = New System.Drawing.Point(63, 22)
        Me.txtIvRNúmero.MaxLength = 10
        Me.txtIvRNúmero.Name = "txtIvRNúmero"
        Me.txtIvRNúmero.Size = New System.Drawing.Size(70, 20)
        Me.txtIvRNúmero.TabIndex = 3
        'txtIvRPercent
        Me.txtIvRPercent.Location = New System.Drawing.Point(255, 215)
        Me.txtIvRPercent.MaxLength = 10
        Me.txtIvRPercent.Name = "txtIvRPercent"
        Me.txtIvRPercent.Size = New System.Drawing.Size(42, 20)
        Me.txtIvRPercent.TabIndex = 31
        Me.txtIvRPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txtAsdImport
        Me.txtAsdImport.Location = New System.Drawing.Point(435, 215)
        Me.txtAsdImport.MaxLength = 13
        Me.txtAsdImport.Name = "txtAsdImport"
        Me.txtAsdImport.ReadOnly = True
        Me.txtAsdImport.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdImport.TabIndex = 34
        Me.txtAsdImport.TabStop = False
        Me.txtAsdImport.Tag = "RO"
        Me.txtAsdImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txtIvRBase
        Me.txtIvRBase.Location = New System.Drawing.Point(107, 215)
        Me.txtIvRBase.MaxLength = 13
        Me.txtIvRBase.Name = "txtIvRBase"
        Me.txtIvRBase.Size = New System.Drawing.Size(95, 20)
        Me.txtIvRBase.TabIndex = 29
        Me.txtIvRBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txtIvRDataOper
        Me.txtIvRDataOper.Location = New System.Drawing.Point(274, 47)
        Me.txtIvRDataOper.MaxLength = 10
        Me.txtIvRDataOper.Name = "txtIvRDataOper"
        Me.txtIvRDataOper.Size = New System.Drawing.Size(70, 20)
        Me.txtIvRDataOper.TabIndex = 10
        Me.txtIvRDataOper.Text = "01/01/0001"
        'txtIvRResum
        Me.txtIvRResum.Location = New System.Drawing.Point(709, 2)
        Me.txtIvRResum.MaxLength = 4
        Me.txtIvRResum.Name = "txtIvRResum"
        Me.txtIvRResum.Size = New System.Drawing.Size(35, 20)
        Me.txtIvRResum.TabIndex = 14
        'txtIvRClaveOper
        Me.txtIvRClaveOper.Location = New System.Drawing.Point(180, 338)
        Me.txtIvRClaveOper.MaxLength = 1
        Me.txtIvRClaveOper.Name = "txtIvRClaveOper"
        Me.txtIvRClaveOper.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRClaveOper.TabIndex = 42
        Me.txtIvRClaveOper.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtIvRDocument
        Me.txtIvRDocument.Location = New System.Drawing.Point(287, 192)
        Me.txtIvRDocument.MaxLength = 18
        Me.txtIvRDocument.Name = "txtIvRDocument"
        Me.txtIvRDocument.Size = New System.Drawing.Size(142, 20)
        Me.txtIvRDocument.TabIndex = 27
        'txtIvRId
        Me.txtIvRId.Location = New System.Drawing.Point(3, 22)
        Me.txtIvRId.MaxLength = 10
        Me.txtIvRId.Name = "txtIvRId"
        Me.txtIvRId.ReadOnly = True
        Me.txtIvRId.Size = New System.Drawing.Size(54, 20)
        Me.txtIvRId.TabIndex = 1
        Me.txtIvRId.TabStop = False
        Me.txtIvRId.Tag = "RO"
        'txtIvRSerieFactura
        Me.txtIvRSerieFactura.Location = New System.Drawing.Point(157, 192)
        Me.txtIvRSerieFactura.MaxLength = 10
        Me.txtIvRSerieFactura.Name = "txtIvRSerieFactura"
        Me.txtIvRSerieFactura.Size = New System.Drawing.Size(70, 20)
        Me.txtIvRSerieFactura.TabIndex = 25
        'lblPercentReal
        Me.lblPercentReal.ForeColor = System.Drawing.Color.Red
        Me.lblPercentReal.Location = New System.Drawing.Point(303, 218)
        Me.lblPercentReal.Name = "lblPercentReal"
        Me.lblPercentReal.Size = New System.Drawing.Size(41, 13)
        Me.lblPercentReal.TabIndex = 32
        Me.lblPercentReal.Tag = ""
        Me.lblPercentReal.Text = "%"
        Me.lblPercentReal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label9
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(63, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Tag = "7"
        Me.Label9.Text = "Número"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label16
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(212, 218)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Tag = ""
        Me.Label16.Text = "% IVA"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label15
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(344, 218)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 13)
        Me.Label15.TabIndex = 33
        Me.Label15.Tag = "123"
        Me.Label15.Text = "Import IVA"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label14
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(17, 218)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Tag = "122"
        Me.Label14.Text = "Base Imposable"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label3
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(6, 341)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Tag = "9511"
        Me.Label3.Text = "Clau d'operació (mod.340)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label4
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(580, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Tag = "1750.002"
        Me.Label4.Text = "Codi de Resum"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnTriaClave
        Me.btnTriaClave.AutoSize = True
        Me.btnTriaClave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaClave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaClave.Image = CType(resources.GetObject("btnTriaClave.Image"), System.Drawing.Image)
        Me.btnTriaClave.Location = New System.Drawing.Point(203, 338)
        Me.btnTriaClave.Name = "btnTriaClave"
        Me.btnTriaClave.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaClave.TabIndex = 43
        Me.btnTriaClave.TabStop = False
        Me.btnTriaClave.Tag = "{SII}"
        Me.btnTriaClave.UseVisualStyleBackColor = True
        'btnCalendariDataOperació
        Me.btnCalendariDataOperació.Image = CType(resources.GetObject("btnCalendariDataOperació.Image"), System.Drawing.Image)
        Me.btnCalendariDataOperació.Location = New System.Drawing.Point(346, 45)
        Me.btnCalendariDataOperació.Name = "btnCalendariDataOperació"
        Me.btnCalendariDataOperació.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataOperació.TabIndex = 11
        Me.btnCalendariDataOperació.TabStop = False
        Me.btnCalendariDataOperació.UseVisualStyleBackColor = True
        'Label10
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(233, 195)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Tag = "7"
        Me.Label10.Text = "Número"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblClave
        Me.lblClave.ForeColor = System.Drawing.Color.DimGray
        Me.lblClave.Location = New System.Drawing.Point(231, 341)
        Me.lblClave.Name = "lblClave"
        Me.lblClave.Size = New System.Drawing.Size(553, 19)
        Me.lblClave.TabIndex = 44
        Me.lblClave.Tag = ""
        Me.lblClave.Text = "..."
        'Label7
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(3, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = ""
        Me.Label7.Text = "Id"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label8
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(106, 195)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Tag = "120.003"
        Me.Label8.Text = "Sèrie"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkIvRBloquejat
        Me.chkIvRBloquejat.AutoSize = True
        Me.chkIvRBloquejat.ForeColor = System.Drawing.Color.Navy
        Me.chkIvRBloquejat.Location = New System.Drawing.Point(633, 50)
        Me.chkIvRBloquejat.Name = "chkIvRBloquejat"
        Me.chkIvRBloquejat.Size = New System.Drawing.Size(111, 17)
        Me.chkIvRBloquejat.TabIndex = 17
        Me.chkIvRBloquejat.TabStop = False
        Me.chkIvRBloquejat.Tag = "46.002"
        Me.chkIvRBloquejat.Text = "Registre bloquejat"
        Me.chkIvRBloquejat.UseVisualStyleBackColor = True
        'Label6
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(17, 195)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Tag = "120"
        Me.Label6.Text = "Factura"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkIvRRecEquiv
        Me.chkIvRRecEquiv.AutoSize = True
        Me.chkIvRRecEquiv.ForeColor = System.Drawing.Color.Navy
        Me.chkIvRRecEquiv.Location = New System.Drawing.Point(603, 217)
        Me.chkIvRRecEquiv.Name = "chkIvRRecEquiv"
        Me.chkIvRRecEquiv.Size = New System.Drawing.Size(141, 17)
        Me.chkIvRRecEquiv.TabIndex = 35
        Me.chkIvRRecEquiv.TabStop = False
        Me.chkIvRRecEquiv.Tag = "1650,011"
        Me.chkIvRRecEquiv.Text = "Recàrrec d'equivalència"
        Me.chkIvRRecEquiv.UseVisualStyleBackColor = True
        'grpAssentament
        Me.grpAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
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
        Me.grpAssentament.Controls.Add(Me.btnAssentament)
        Me.grpAssentament.Location = New System.Drawing.Point(6, 521)
        Me.grpAssentament.Name = "grpAssentament"
        Me.grpAssentament.Size = New System.Drawing.Size(574, 90)
        Me.grpAssentament.TabIndex = 1
        Me.grpAssentament.TabStop = False
        Me.grpAssentament.Tag = "18.002"
        Me.grpAssentament.Text = "Assentament"
        'txtAsdIdDet
        Me.txtAsdIdDet.Location = New System.Drawing.Point(343, 26)
        Me.txtAsdIdDet.MaxLength = 10
        Me.txtAsdIdDet.Name = "txtAsdIdDet"
        Me.txtAsdIdDet.ReadOnly = True
        Me.txtAsdIdDet.Size = New System.Drawing.Size(54, 20)
        Me.txtAsdIdDet.TabIndex = 7
        Me.txtAsdIdDet.TabStop = False
        Me.txtAsdIdDet.Tag = "RO"
        'Label24
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(343, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Tag = ""
        Me.Label24.Text = "Id"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtAsdControl
        Me.txtAsdControl.Location = New System.Drawing.Point(360, 62)
        Me.txtAsdControl.MaxLength = 60
        Me.txtAsdControl.Name = "txtAsdControl"
        Me.txtAsdControl.ReadOnly = True
        Me.txtAsdControl.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdControl.TabIndex = 13
        Me.txtAsdControl.TabStop = False
        Me.txtAsdControl.Tag = "RO"
        'Label22
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(359, 48)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(89, 13)
        Me.Label22.TabIndex = 12
        Me.Label22.Tag = "17"
        Me.Label22.Text = "Control"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtAsdImportBis
        Me.txtAsdImportBis.Location = New System.Drawing.Point(454, 62)
        Me.txtAsdImportBis.MaxLength = 13
        Me.txtAsdImportBis.Name = "txtAsdImportBis"
        Me.txtAsdImportBis.ReadOnly = True
        Me.txtAsdImportBis.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdImportBis.TabIndex = 15
        Me.txtAsdImportBis.TabStop = False
        Me.txtAsdImportBis.Tag = "RO"
        Me.txtAsdImportBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label21
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(453, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(89, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Tag = "11"
        Me.Label21.Text = "Import"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtAsdDescripció
        Me.txtAsdDescripció.Location = New System.Drawing.Point(78, 62)
        Me.txtAsdDescripció.MaxLength = 40
        Me.txtAsdDescripció.Name = "txtAsdDescripció"
        Me.txtAsdDescripció.ReadOnly = True
        Me.txtAsdDescripció.Size = New System.Drawing.Size(273, 20)
        Me.txtAsdDescripció.TabIndex = 11
        Me.txtAsdDescripció.TabStop = False
        Me.txtAsdDescripció.Tag = "RO"
        'Label20
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(81, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(148, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Tag = "10"
        Me.Label20.Text = "Descripció"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtAsdCompte
        Me.txtAsdCompte.Location = New System.Drawing.Point(6, 62)
        Me.txtAsdCompte.MaxLength = 9
        Me.txtAsdCompte.Name = "txtAsdCompte"
        Me.txtAsdCompte.ReadOnly = True
        Me.txtAsdCompte.Size = New System.Drawing.Size(66, 20)
        Me.txtAsdCompte.TabIndex = 9
        Me.txtAsdCompte.TabStop = False
        Me.txtAsdCompte.Tag = "RO"
        'Label19
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(6, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 8
        Me.Label19.Tag = "9"
        Me.Label19.Text = "Compte"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtAscDiari
        Me.txtAscDiari.Location = New System.Drawing.Point(82, 26)
        Me.txtAscDiari.MaxLength = 10
        Me.txtAscDiari.Name = "txtAscDiari"
        Me.txtAscDiari.ReadOnly = True
        Me.txtAscDiari.Size = New System.Drawing.Size(38, 20)
        Me.txtAscDiari.TabIndex = 1
        Me.txtAscDiari.TabStop = False
        Me.txtAscDiari.Tag = "RO"
        Me.txtAscDiari.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label18
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(82, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Tag = "51"
        Me.Label18.Text = "Diari"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'txtAscNúmero
        Me.txtAscNúmero.Location = New System.Drawing.Point(126, 26)
        Me.txtAscNúmero.MaxLength = 10
        Me.txtAscNúmero.Name = "txtAscNúmero"
        Me.txtAscNúmero.ReadOnly = True
        Me.txtAscNúmero.Size = New System.Drawing.Size(70, 20)
        Me.txtAscNúmero.TabIndex = 3
        Me.txtAscNúmero.TabStop = False
        Me.txtAscNúmero.Tag = "RO"
        'Label17
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(123, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(76, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Tag = "7"
        Me.Label17.Text = "Número"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtAscDataBis
        Me.txtAscDataBis.Location = New System.Drawing.Point(202, 26)
        Me.txtAscDataBis.MaxLength = 10
        Me.txtAscDataBis.Name = "txtAscDataBis"
        Me.txtAscDataBis.ReadOnly = True
        Me.txtAscDataBis.Size = New System.Drawing.Size(70, 20)
        Me.txtAscDataBis.TabIndex = 5
        Me.txtAscDataBis.TabStop = False
        Me.txtAscDataBis.Tag = "RO"
        'Label1
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(199, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Tag = "8"
        Me.Label1.Text = "Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'btnAssentament
        Me.btnAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssentament.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAssentament.Location = New System.Drawing.Point(438, 12)
        Me.btnAssentament.Name = "btnAssentament"
        Me.btnAssentament.Size = New System.Drawing.Size(130, 26)
        Me.btnAssentament.TabIndex = 16
        Me.btnAssentament.TabStop = False
        Me.btnAssentament.Tag = "3500.001"
        Me.btnAssentament.Text = "Consultar assentament"
        Me.btnAssentament.UseVisualStyleBackColor = False
        'TabControl1
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(2, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(800, 518)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Tag = "1650.001"
        'TabPage4
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.txtIvRCobrData)
        Me.TabPage4.Controls.Add(Me.txtIvRCobrMitjàCodi)
        Me.TabPage4.Controls.Add(Me.txtIvRCobrMitjàDesc)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.btnCalendariDataCobrament)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(792, 492)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Tag = "1015,301"
        Me.TabPage4.Text = "Pagament per Criteri de Caixa"
        'Label33
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(298, 119)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(423, 19)
        Me.Label33.TabIndex = 5
        Me.Label33.Tag = "1015.303"
        Me.Label33.Text = "C"":Compte bancari,  ""T"":Xec,  ""O"":Altres,  "" "":Pendent."
        'txtIvRCobrData
        Me.txtIvRCobrData.Location = New System.Drawing.Point(272, 90)
        Me.txtIvRCobrData.MaxLength = 10
        Me.txtIvRCobrData.Name = "txtIvRCobrData"
        Me.txtIvRCobrData.Size = New System.Drawing.Size(70, 20)
        Me.txtIvRCobrData.TabIndex = 1
        'txtIvRCobrMitjàCodi
        Me.txtIvRCobrMitjàCodi.Location = New System.Drawing.Point(272, 116)
        Me.txtIvRCobrMitjàCodi.MaxLength = 1
        Me.txtIvRCobrMitjàCodi.Name = "txtIvRCobrMitjàCodi"
        Me.txtIvRCobrMitjàCodi.Size = New System.Drawing.Size(20, 20)
        Me.txtIvRCobrMitjàCodi.TabIndex = 4
        'txtIvRCobrMitjàDesc
        Me.txtIvRCobrMitjàDesc.Location = New System.Drawing.Point(272, 142)
        Me.txtIvRCobrMitjàDesc.MaxLength = 34
        Me.txtIvRCobrMitjàDesc.Name = "txtIvRCobrMitjàDesc"
        Me.txtIvRCobrMitjàDesc.Size = New System.Drawing.Size(274, 20)
        Me.txtIvRCobrMitjàDesc.TabIndex = 7
        'Label30
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(154, 93)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Tag = "8.042"
        Me.Label30.Text = "Data de cobrament"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label31
        Me.Label31.ForeColor = System.Drawing.Color.Navy
        Me.Label31.Location = New System.Drawing.Point(140, 119)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(126, 13)
        Me.Label31.TabIndex = 3
        Me.Label31.Tag = " 1015,306"
        Me.Label31.Text = "Mitjà de cobrament"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnCalendariDataCobrament
        Me.btnCalendariDataCobrament.Image = CType(resources.GetObject("btnCalendariDataCobrament.Image"), System.Drawing.Image)
        Me.btnCalendariDataCobrament.Location = New System.Drawing.Point(345, 88)
        Me.btnCalendariDataCobrament.Name = "btnCalendariDataCobrament"
        Me.btnCalendariDataCobrament.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataCobrament.TabIndex = 2
        Me.btnCalendariDataCobrament.TabStop = False
        Me.btnCalendariDataCobrament.UseVisualStyleBackColor = True
        'Label32
        Me.Label32.ForeColor = System.Drawing.Color.Navy
        Me.Label32.Location = New System.Drawing.Point(177, 145)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(89, 13)
        Me.Label32.TabIndex = 6
        Me.Label32.Tag = "10"
        Me.Label32.Text = "Descripció"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TabPage5
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.PanelFacturaRectificada)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(792, 492)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Tag = "1650.300"
        Me.TabPage5.Text = "Factura Rectificada"
        'PanelFacturaRectificada
        Me.PanelFacturaRectificada.Controls.Add(Me.grpImportsRectificats)
        Me.PanelFacturaRectificada.Controls.Add(Me.txtIvRRectNumSerieFactura)
        Me.PanelFacturaRectificada.Controls.Add(Me.Label40)
        Me.PanelFacturaRectificada.Controls.Add(Me.txtIvRRectDataExpedFactura)
        Me.PanelFacturaRectificada.Controls.Add(Me.Label41)
        Me.PanelFacturaRectificada.Controls.Add(Me.grpTipusRectif)
        Me.PanelFacturaRectificada.Location = New System.Drawing.Point(3, 3)
        Me.PanelFacturaRectificada.Name = "PanelFacturaRectificada"
        Me.PanelFacturaRectificada.Size = New System.Drawing.Size(759, 205)
        Me.PanelFacturaRectificada.TabIndex = 1
        'grpImportsRectificats
        Me.grpImportsRectificats.Controls.Add(Me.txtIvRRectQuotaRecarRectificada)
        Me.grpImportsRectificats.Controls.Add(Me.lblRectImport)
        Me.grpImportsRectificats.Controls.Add(Me.txtIvRRectBaseRectificada)
        Me.grpImportsRectificats.Controls.Add(Me.lblRectBase)
        Me.grpImportsRectificats.Controls.Add(Me.txtIvRRectQuotaRectificada)
        Me.grpImportsRectificats.Controls.Add(Me.lblRectRecEq)
        Me.grpImportsRectificats.ForeColor = System.Drawing.Color.Navy
        Me.grpImportsRectificats.Location = New System.Drawing.Point(208, 67)
        Me.grpImportsRectificats.Name = "grpImportsRectificats"
        Me.grpImportsRectificats.Size = New System.Drawing.Size(331, 65)
        Me.grpImportsRectificats.TabIndex = 5
        Me.grpImportsRectificats.TabStop = False
        Me.grpImportsRectificats.Tag = "1650.301"
        Me.grpImportsRectificats.Text = "Imports rectificats"
        'txtIvRRectQuotaRecarRectificada
        Me.txtIvRRectQuotaRecarRectificada.Location = New System.Drawing.Point(231, 37)
        Me.txtIvRRectQuotaRecarRectificada.MaxLength = 13
        Me.txtIvRRectQuotaRecarRectificada.Name = "txtIvRRectQuotaRecarRectificada"
        Me.txtIvRRectQuotaRecarRectificada.Size = New System.Drawing.Size(88, 20)
        Me.txtIvRRectQuotaRecarRectificada.TabIndex = 5
        Me.txtIvRRectQuotaRecarRectificada.Text = "0"
        Me.txtIvRRectQuotaRecarRectificada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblRectImport
        Me.lblRectImport.ForeColor = System.Drawing.Color.Navy
        Me.lblRectImport.Location = New System.Drawing.Point(138, 21)
        Me.lblRectImport.Name = "lblRectImport"
        Me.lblRectImport.Size = New System.Drawing.Size(89, 13)
        Me.lblRectImport.TabIndex = 2
        Me.lblRectImport.Tag = "123"
        Me.lblRectImport.Text = "Import IVA"
        Me.lblRectImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtIvRRectBaseRectificada
        Me.txtIvRRectBaseRectificada.Location = New System.Drawing.Point(36, 37)
        Me.txtIvRRectBaseRectificada.MaxLength = 13
        Me.txtIvRRectBaseRectificada.Name = "txtIvRRectBaseRectificada"
        Me.txtIvRRectBaseRectificada.Size = New System.Drawing.Size(95, 20)
        Me.txtIvRRectBaseRectificada.TabIndex = 1
        Me.txtIvRRectBaseRectificada.Text = "0"
        Me.txtIvRRectBaseRectificada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblRectBase
        Me.lblRectBase.ForeColor = System.Drawing.Color.Navy
        Me.lblRectBase.Location = New System.Drawing.Point(36, 21)
        Me.lblRectBase.Name = "lblRectBase"
        Me.lblRectBase.Size = New System.Drawing.Size(96, 13)
        Me.lblRectBase.TabIndex = 0
        Me.lblRectBase.Tag = "122"
        Me.lblRectBase.Text = "Base Imposable"
        Me.lblRectBase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtIvRRectQuotaRectificada
        Me.txtIvRRectQuotaRectificada.Location = New System.Drawing.Point(137, 37)
        Me.txtIvRRectQuotaRectificada.MaxLength = 13
        Me.txtIvRRectQuotaRectificada.Name = "txtIvRRectQuotaRectificada"
        Me.txtIvRRectQuotaRectificada.Size = New System.Drawing.Size(88, 20)
        Me.txtIvRRectQuotaRectificada.TabIndex = 3
        Me.txtIvRRectQuotaRectificada.Tag = "RO"
        Me.txtIvRRectQuotaRectificada.Text = "0"
        Me.txtIvRRectQuotaRectificada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblRectRecEq
        Me.lblRectRecEq.ForeColor = System.Drawing.Color.Navy
        Me.lblRectRecEq.Location = New System.Drawing.Point(230, 21)
        Me.lblRectRecEq.Name = "lblRectRecEq"
        Me.lblRectRecEq.Size = New System.Drawing.Size(89, 13)
        Me.lblRectRecEq.TabIndex = 4
        Me.lblRectRecEq.Tag = ""
        Me.lblRectRecEq.Text = "Imp.Rec.Eq."
        Me.lblRectRecEq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtIvRRectNumSerieFactura
        Me.txtIvRRectNumSerieFactura.Location = New System.Drawing.Point(518, 22)
        Me.txtIvRRectNumSerieFactura.MaxLength = 10
        Me.txtIvRRectNumSerieFactura.Name = "txtIvRRectNumSerieFactura"
        Me.txtIvRRectNumSerieFactura.Size = New System.Drawing.Size(208, 20)
        Me.txtIvRRectNumSerieFactura.TabIndex = 4
        Me.txtIvRRectNumSerieFactura.Tag = "RO"
        'Label40
        Me.Label40.ForeColor = System.Drawing.Color.Navy
        Me.Label40.Location = New System.Drawing.Point(191, 25)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(137, 13)
        Me.Label40.TabIndex = 1
        Me.Label40.Tag = "8.019"
        Me.Label40.Text = "Data expedició factura"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtIvRRectDataExpedFactura
        Me.txtIvRRectDataExpedFactura.Location = New System.Drawing.Point(334, 22)
        Me.txtIvRRectDataExpedFactura.MaxLength = 10
        Me.txtIvRRectDataExpedFactura.Name = "txtIvRRectDataExpedFactura"
        Me.txtIvRRectDataExpedFactura.Size = New System.Drawing.Size(70, 20)
        Me.txtIvRRectDataExpedFactura.TabIndex = 2
        Me.txtIvRRectDataExpedFactura.Tag = "RO"
        'Label41
        Me.Label41.ForeColor = System.Drawing.Color.Navy
        Me.Label41.Location = New System.Drawing.Point(410, 25)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(102, 13)
        Me.Label41.TabIndex = 3
        Me.Label41.Tag = ""
        Me.Label41.Text = "Serie/Núm."
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grpTipusRectif
        Me.grpTipusRectif.Controls.Add(Me.optRectTipusI)
        Me.grpTipusRectif.Controls.Add(Me.txtIvRRectTipus)
        Me.grpTipusRectif.Controls.Add(Me.optRectTipusS)
        Me.grpTipusRectif.ForeColor = System.Drawing.Color.Navy
        Me.grpTipusRectif.Location = New System.Drawing.Point(11, 8)
        Me.grpTipusRectif.Name = "grpTipusRectif"
        Me.grpTipusRectif.Size = New System.Drawing.Size(145, 69)
        Me.grpTipusRectif.TabIndex = 0
        Me.grpTipusRectif.TabStop = False
        Me.grpTipusRectif.Tag = "Tipus rectificativa{ES}Tipo Rectificativa"
        Me.grpTipusRectif.Text = "Tipus rectificativa"
        'optRectTipusI
        Me.optRectTipusI.AutoSize = True
        Me.optRectTipusI.ForeColor = System.Drawing.Color.Navy
        Me.optRectTipusI.Location = New System.Drawing.Point(6, 22)
        Me.optRectTipusI.Name = "optRectTipusI"
        Me.optRectTipusI.Size = New System.Drawing.Size(107, 17)
        Me.optRectTipusI.TabIndex = 1
        Me.optRectTipusI.TabStop = True
        Me.optRectTipusI.Tag = "1652.005"
        Me.optRectTipusI.Text = "I - Per diferències"
        Me.optRectTipusI.UseVisualStyleBackColor = True
        'txtIvRRectTipus
        Me.txtIvRRectTipus.Location = New System.Drawing.Point(122, 9)
        Me.txtIvRRectTipus.MaxLength = 1
        Me.txtIvRRectTipus.Name = "txtIvRRectTipus"
        Me.txtIvRRectTipus.ReadOnly = True
        Me.txtIvRRectTipus.Size = New System.Drawing.Size(19, 20)
        Me.txtIvRRectTipus.TabIndex = 0
        Me.txtIvRRectTipus.TabStop = False
        Me.txtIvRRectTipus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'optRectTipusS
        Me.optRectTipusS.AutoSize = True
        Me.optRectTipusS.ForeColor = System.Drawing.Color.Navy
        Me.optRectTipusS.Location = New System.Drawing.Point(6, 45)
        Me.optRectTipusS.Name = "optRectTipusS"
        Me.optRectTipusS.Size = New System.Drawing.Size(110, 17)
        Me.optRectTipusS.TabIndex = 2
        Me.optRectTipusS.TabStop = True
        Me.optRectTipusS.Tag = "1652.004"
        Me.optRectTipusS.Text = "S - Per substitució"
        Me.optRectTipusS.UseVisualStyleBackColor = True
        'btnDesar_i_Sortir
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(704, 567)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 2
        Me.btnDesar_i_Sortir.Tag = "&Desar i sortir{ES}&Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "&Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        'frmIvaRepEdit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(809, 612)
        Me.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.grpAssentament)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(825, 650)
        Me.Name = "frmIvaRepEdit"
        Me.Tag = "1650"
        Me.Text = "Modificació d'una línia del registre d'Iva Repercutit"
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grpExempció.ResumeLayout(False)
        Me.grpExempció.PerformLayout()
        Me.grpClient.ResumeLayout(False)
        Me.grpClient.PerformLayout()
        Me.grpAssentament.ResumeLayout(False)
        Me.grpAssentament.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.PanelFacturaRectificada.ResumeLayout(False)
        Me.PanelFacturaRectificada.PerformLayout()
        Me.grpImportsRectificats.ResumeLayout(False)
        Me.grpImportsRectificats.PerformLayout()
        Me.grpTipusRectif.ResumeLayout(False)
        Me.grpTipusRectif.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
