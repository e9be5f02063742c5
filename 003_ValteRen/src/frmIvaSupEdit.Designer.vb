Partial Class frmIvaSupEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIvaSupEdit))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtIvSPercentSuportat = New System.Windows.Forms.TextBox()
        Me.lblPercentSuportatReal = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblTeclesDeFunció = New System.Windows.Forms.Label()
        Me.chkIvsInversióSubjectePassiu = New System.Windows.Forms.CheckBox()
        Me.txtIvSDataRegistreComptable = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.btnCalendariDataRegistreComptable = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtIvSDescripcióOperació = New System.Windows.Forms.TextBox()
        Me.txtIvSClauRègimEspecial = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnTriaRègimEspecial = New System.Windows.Forms.Button()
        Me.lblClauRègimEspecial = New System.Windows.Forms.Label()
        Me.txtIvSQuotaSuportada = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.grpProveïdor = New System.Windows.Forms.GroupBox()
        Me.txtIvSPaís = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btnTriaPaís = New System.Windows.Forms.Button()
        Me.lblPaís = New System.Windows.Forms.Label()
        Me.txtIvSTipusIdentificació = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnTriaTipusIdentificador = New System.Windows.Forms.Button()
        Me.lblTipusIdentificador = New System.Windows.Forms.Label()
        Me.txtIvSNom = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtIvSNif = New System.Windows.Forms.TextBox()
        Me.btnTriaNIF = New System.Windows.Forms.Button()
        Me.lblNomDadesFiscals = New System.Windows.Forms.Label()
        Me.txtIvSSiiTramesa = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtIvSTipusFactura = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnTriaTipusFactura = New System.Windows.Forms.Button()
        Me.lblTipusFactura = New System.Windows.Forms.Label()
        Me.txtIvSDataExpedicióFactura = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnCalendariDataExpedició = New System.Windows.Forms.Button()
        Me.txtAscData = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtIvSNúmero = New System.Windows.Forms.TextBox()
        Me.txtIvSPercent = New System.Windows.Forms.TextBox()
        Me.txtAsdImport = New System.Windows.Forms.TextBox()
        Me.txtIvSBase = New System.Windows.Forms.TextBox()
        Me.txtIvSDataOper = New System.Windows.Forms.TextBox()
        Me.txtIvSResum = New System.Windows.Forms.TextBox()
        Me.txtIvSClaveOper = New System.Windows.Forms.TextBox()
        Me.txtIvSDocument = New System.Windows.Forms.TextBox()
        Me.txtIvSId = New System.Windows.Forms.TextBox()
        Me.lblPercentReal = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnTriaClave = New System.Windows.Forms.Button()
        Me.btnCalendariDataOperació = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblClave = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkIvSBloquejat = New System.Windows.Forms.CheckBox()
        Me.chkIvSBensInver = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblTiquetsN = New System.Windows.Forms.Label()
        Me.txtIvSTiquetsN = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtIvSTiquetsZ = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtIvSTiquetsA = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtIvSPagaData = New System.Windows.Forms.TextBox()
        Me.txtIvSPagaMitjàCodi = New System.Windows.Forms.TextBox()
        Me.txtIvSPagaMitjàDesc = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnCalendariDataPagament = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PanelFacturaRectificada = New System.Windows.Forms.Panel()
        Me.grpImportsRectificats = New System.Windows.Forms.GroupBox()
        Me.txtIvSRectQuotaRectificada = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtIvSRectBaseRectificada = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtIvSRectQuotaRecarRectificada = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtIvSRectNumSerieFactura = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtIvSRectDataExpedFactura = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.grpTipusRectif = New System.Windows.Forms.GroupBox()
        Me.optRectTipusI = New System.Windows.Forms.RadioButton()
        Me.txtIvSRectTipus = New System.Windows.Forms.TextBox()
        Me.optRectTipusS = New System.Windows.Forms.RadioButton()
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
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpProveïdor.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.PanelFacturaRectificada.SuspendLayout()
        Me.grpImportsRectificats.SuspendLayout()
        Me.grpTipusRectif.SuspendLayout()
        Me.grpAssentament.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(3, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(775, 430)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Tag = "1650.001"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.txtIvSPercentSuportat)
        Me.TabPage1.Controls.Add(Me.lblPercentSuportatReal)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.lblTeclesDeFunció)
        Me.TabPage1.Controls.Add(Me.chkIvsInversióSubjectePassiu)
        Me.TabPage1.Controls.Add(Me.txtIvSDataRegistreComptable)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.btnCalendariDataRegistreComptable)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.txtIvSDescripcióOperació)
        Me.TabPage1.Controls.Add(Me.txtIvSClauRègimEspecial)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.btnTriaRègimEspecial)
        Me.TabPage1.Controls.Add(Me.lblClauRègimEspecial)
        Me.TabPage1.Controls.Add(Me.txtIvSQuotaSuportada)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.grpProveïdor)
        Me.TabPage1.Controls.Add(Me.txtIvSSiiTramesa)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.txtIvSTipusFactura)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.btnTriaTipusFactura)
        Me.TabPage1.Controls.Add(Me.lblTipusFactura)
        Me.TabPage1.Controls.Add(Me.txtIvSDataExpedicióFactura)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.btnCalendariDataExpedició)
        Me.TabPage1.Controls.Add(Me.txtAscData)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.txtIvSNúmero)
        Me.TabPage1.Controls.Add(Me.txtIvSPercent)
        Me.TabPage1.Controls.Add(Me.txtAsdImport)
        Me.TabPage1.Controls.Add(Me.txtIvSBase)
        Me.TabPage1.Controls.Add(Me.txtIvSDataOper)
        Me.TabPage1.Controls.Add(Me.txtIvSResum)
        Me.TabPage1.Controls.Add(Me.txtIvSClaveOper)
        Me.TabPage1.Controls.Add(Me.txtIvSDocument)
        Me.TabPage1.Controls.Add(Me.txtIvSId)
        Me.TabPage1.Controls.Add(Me.lblPercentReal)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.btnTriaClave)
        Me.TabPage1.Controls.Add(Me.btnCalendariDataOperació)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.lblClave)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.chkIvSBloquejat)
        Me.TabPage1.Controls.Add(Me.chkIvSBensInver)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(767, 404)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Tag = "Informació general{ES}Información general"
        Me.TabPage1.Text = "Informació general"
        '
        'txtIvSPercentSuportat
        '
        Me.txtIvSPercentSuportat.Location = New System.Drawing.Point(454, 247)
        Me.txtIvSPercentSuportat.MaxLength = 10
        Me.txtIvSPercentSuportat.Name = "txtIvSPercentSuportat"
        Me.txtIvSPercentSuportat.Size = New System.Drawing.Size(42, 20)
        Me.txtIvSPercentSuportat.TabIndex = 42
        Me.txtIvSPercentSuportat.Tag = "{SII}"
        Me.txtIvSPercentSuportat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPercentSuportatReal
        '
        Me.lblPercentSuportatReal.ForeColor = System.Drawing.Color.Red
        Me.lblPercentSuportatReal.Location = New System.Drawing.Point(500, 251)
        Me.lblPercentSuportatReal.Name = "lblPercentSuportatReal"
        Me.lblPercentSuportatReal.Size = New System.Drawing.Size(41, 13)
        Me.lblPercentSuportatReal.TabIndex = 43
        Me.lblPercentSuportatReal.Tag = "{SII}"
        Me.lblPercentSuportatReal.Text = "%"
        Me.lblPercentSuportatReal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.ForeColor = System.Drawing.Color.Navy
        Me.Label45.Location = New System.Drawing.Point(423, 251)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(28, 13)
        Me.Label45.TabIndex = 41
        Me.Label45.Tag = "{SII}"
        Me.Label45.Text = "%"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTeclesDeFunció
        '
        Me.lblTeclesDeFunció.BackColor = System.Drawing.Color.PeachPuff
        Me.lblTeclesDeFunció.ForeColor = System.Drawing.Color.Navy
        Me.lblTeclesDeFunció.Location = New System.Drawing.Point(575, 316)
        Me.lblTeclesDeFunció.Name = "lblTeclesDeFunció"
        Me.lblTeclesDeFunció.Size = New System.Drawing.Size(180, 13)
        Me.lblTeclesDeFunció.TabIndex = 56
        Me.lblTeclesDeFunció.Tag = "{SII}1058"
        Me.lblTeclesDeFunció.Text = "Tecles de Funció ( F1 - F12 )"
        Me.lblTeclesDeFunció.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkIvsInversióSubjectePassiu
        '
        Me.chkIvsInversióSubjectePassiu.AutoSize = True
        Me.chkIvsInversióSubjectePassiu.ForeColor = System.Drawing.Color.Navy
        Me.chkIvsInversióSubjectePassiu.Location = New System.Drawing.Point(567, 225)
        Me.chkIvsInversióSubjectePassiu.Name = "chkIvsInversióSubjectePassiu"
        Me.chkIvsInversióSubjectePassiu.Size = New System.Drawing.Size(185, 17)
        Me.chkIvsInversióSubjectePassiu.TabIndex = 45
        Me.chkIvsInversióSubjectePassiu.TabStop = False
        Me.chkIvsInversióSubjectePassiu.Tag = "{SII}1750.005"
        Me.chkIvsInversióSubjectePassiu.Text = "Inversió del Subjecte Passiu (ISP)"
        Me.chkIvsInversióSubjectePassiu.UseVisualStyleBackColor = True
        '
        'txtIvSDataRegistreComptable
        '
        Me.txtIvSDataRegistreComptable.Location = New System.Drawing.Point(518, 1)
        Me.txtIvSDataRegistreComptable.MaxLength = 10
        Me.txtIvSDataRegistreComptable.Name = "txtIvSDataRegistreComptable"
        Me.txtIvSDataRegistreComptable.Size = New System.Drawing.Size(70, 20)
        Me.txtIvSDataRegistreComptable.TabIndex = 7
        Me.txtIvSDataRegistreComptable.Text = "01/01/0001"
        '
        'Label44
        '
        Me.Label44.ForeColor = System.Drawing.Color.Navy
        Me.Label44.Location = New System.Drawing.Point(366, 5)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(151, 13)
        Me.Label44.TabIndex = 6
        Me.Label44.Tag = "8.051"
        Me.Label44.Text = "Data registre comptable"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalendariDataRegistreComptable
        '
        Me.btnCalendariDataRegistreComptable.Image = CType(resources.GetObject("btnCalendariDataRegistreComptable.Image"), System.Drawing.Image)
        Me.btnCalendariDataRegistreComptable.Location = New System.Drawing.Point(590, 0)
        Me.btnCalendariDataRegistreComptable.Name = "btnCalendariDataRegistreComptable"
        Me.btnCalendariDataRegistreComptable.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataRegistreComptable.TabIndex = 8
        Me.btnCalendariDataRegistreComptable.TabStop = False
        Me.btnCalendariDataRegistreComptable.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.ForeColor = System.Drawing.Color.Navy
        Me.Label43.Location = New System.Drawing.Point(7, 313)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(143, 13)
        Me.Label43.TabIndex = 54
        Me.Label43.Tag = "{SII}1620.021"
        Me.Label43.Text = "Descripció de l'operació"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIvSDescripcióOperació
        '
        Me.txtIvSDescripcióOperació.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIvSDescripcióOperació.Location = New System.Drawing.Point(6, 329)
        Me.txtIvSDescripcióOperació.MaxLength = 500
        Me.txtIvSDescripcióOperació.Multiline = True
        Me.txtIvSDescripcióOperació.Name = "txtIvSDescripcióOperació"
        Me.txtIvSDescripcióOperació.Size = New System.Drawing.Size(749, 68)
        Me.txtIvSDescripcióOperació.TabIndex = 55
        Me.txtIvSDescripcióOperació.Tag = "{SII}"
        '
        'txtIvSClauRègimEspecial
        '
        Me.txtIvSClauRègimEspecial.Location = New System.Drawing.Point(180, 270)
        Me.txtIvSClauRègimEspecial.MaxLength = 2
        Me.txtIvSClauRègimEspecial.Name = "txtIvSClauRègimEspecial"
        Me.txtIvSClauRègimEspecial.Size = New System.Drawing.Size(20, 20)
        Me.txtIvSClauRègimEspecial.TabIndex = 47
        Me.txtIvSClauRègimEspecial.Tag = "{SII}"
        Me.txtIvSClauRègimEspecial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(10, 275)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(167, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Tag = "{SII}1650.021"
        Me.Label6.Text = "Clau règim especial"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaRègimEspecial
        '
        Me.btnTriaRègimEspecial.AutoSize = True
        Me.btnTriaRègimEspecial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaRègimEspecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaRègimEspecial.Image = CType(resources.GetObject("btnTriaRègimEspecial.Image"), System.Drawing.Image)
        Me.btnTriaRègimEspecial.Location = New System.Drawing.Point(203, 270)
        Me.btnTriaRègimEspecial.Name = "btnTriaRègimEspecial"
        Me.btnTriaRègimEspecial.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaRègimEspecial.TabIndex = 48
        Me.btnTriaRègimEspecial.TabStop = False
        Me.btnTriaRègimEspecial.Tag = "{SII}"
        Me.btnTriaRègimEspecial.UseVisualStyleBackColor = True
        '
        'lblClauRègimEspecial
        '
        Me.lblClauRègimEspecial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClauRègimEspecial.ForeColor = System.Drawing.Color.DimGray
        Me.lblClauRègimEspecial.Location = New System.Drawing.Point(231, 273)
        Me.lblClauRègimEspecial.Name = "lblClauRègimEspecial"
        Me.lblClauRègimEspecial.Size = New System.Drawing.Size(528, 24)
        Me.lblClauRègimEspecial.TabIndex = 49
        Me.lblClauRègimEspecial.Tag = "{SII}"
        Me.lblClauRègimEspecial.Text = "..."
        '
        'txtIvSQuotaSuportada
        '
        Me.txtIvSQuotaSuportada.Location = New System.Drawing.Point(327, 247)
        Me.txtIvSQuotaSuportada.MaxLength = 13
        Me.txtIvSQuotaSuportada.Name = "txtIvSQuotaSuportada"
        Me.txtIvSQuotaSuportada.Size = New System.Drawing.Size(88, 20)
        Me.txtIvSQuotaSuportada.TabIndex = 40
        Me.txtIvSQuotaSuportada.Tag = "{SII}"
        Me.txtIvSQuotaSuportada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.ForeColor = System.Drawing.Color.Navy
        Me.Label36.Location = New System.Drawing.Point(232, 250)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(89, 13)
        Me.Label36.TabIndex = 39
        Me.Label36.Tag = "{SII}1652.006"
        Me.Label36.Text = "Quota suportada"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.ForeColor = System.Drawing.Color.Navy
        Me.Label34.Location = New System.Drawing.Point(207, 229)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(30, 13)
        Me.Label34.TabIndex = 30
        Me.Label34.Tag = ""
        Me.Label34.Text = "€"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpProveïdor
        '
        Me.grpProveïdor.Controls.Add(Me.txtIvSPaís)
        Me.grpProveïdor.Controls.Add(Me.Label35)
        Me.grpProveïdor.Controls.Add(Me.btnTriaPaís)
        Me.grpProveïdor.Controls.Add(Me.lblPaís)
        Me.grpProveïdor.Controls.Add(Me.txtIvSTipusIdentificació)
        Me.grpProveïdor.Controls.Add(Me.Label13)
        Me.grpProveïdor.Controls.Add(Me.btnTriaTipusIdentificador)
        Me.grpProveïdor.Controls.Add(Me.lblTipusIdentificador)
        Me.grpProveïdor.Controls.Add(Me.txtIvSNom)
        Me.grpProveïdor.Controls.Add(Me.Label12)
        Me.grpProveïdor.Controls.Add(Me.Label11)
        Me.grpProveïdor.Controls.Add(Me.txtIvSNif)
        Me.grpProveïdor.Controls.Add(Me.btnTriaNIF)
        Me.grpProveïdor.Controls.Add(Me.lblNomDadesFiscals)
        Me.grpProveïdor.Location = New System.Drawing.Point(8, 94)
        Me.grpProveïdor.Name = "grpProveïdor"
        Me.grpProveïdor.Size = New System.Drawing.Size(700, 100)
        Me.grpProveïdor.TabIndex = 25
        Me.grpProveïdor.TabStop = False
        Me.grpProveïdor.Tag = "43"
        Me.grpProveïdor.Text = "Proveïdor"
        '
        'txtIvSPaís
        '
        Me.txtIvSPaís.Location = New System.Drawing.Point(101, 74)
        Me.txtIvSPaís.MaxLength = 2
        Me.txtIvSPaís.Name = "txtIvSPaís"
        Me.txtIvSPaís.Size = New System.Drawing.Size(20, 20)
        Me.txtIvSPaís.TabIndex = 11
        Me.txtIvSPaís.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.ForeColor = System.Drawing.Color.Navy
        Me.Label35.Location = New System.Drawing.Point(18, 78)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(76, 13)
        Me.Label35.TabIndex = 10
        Me.Label35.Tag = "9505"
        Me.Label35.Text = "País"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaPaís
        '
        Me.btnTriaPaís.AutoSize = True
        Me.btnTriaPaís.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPaís.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPaís.Image = CType(resources.GetObject("btnTriaPaís.Image"), System.Drawing.Image)
        Me.btnTriaPaís.Location = New System.Drawing.Point(123, 73)
        Me.btnTriaPaís.Name = "btnTriaPaís"
        Me.btnTriaPaís.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPaís.TabIndex = 12
        Me.btnTriaPaís.TabStop = False
        Me.btnTriaPaís.UseVisualStyleBackColor = True
        '
        'lblPaís
        '
        Me.lblPaís.ForeColor = System.Drawing.Color.DimGray
        Me.lblPaís.Location = New System.Drawing.Point(151, 77)
        Me.lblPaís.Name = "lblPaís"
        Me.lblPaís.Size = New System.Drawing.Size(486, 19)
        Me.lblPaís.TabIndex = 13
        Me.lblPaís.Tag = ""
        Me.lblPaís.Text = "..."
        '
        'txtIvSTipusIdentificació
        '
        Me.txtIvSTipusIdentificació.Location = New System.Drawing.Point(101, 53)
        Me.txtIvSTipusIdentificació.MaxLength = 2
        Me.txtIvSTipusIdentificació.Name = "txtIvSTipusIdentificació"
        Me.txtIvSTipusIdentificació.Size = New System.Drawing.Size(20, 20)
        Me.txtIvSTipusIdentificació.TabIndex = 7
        Me.txtIvSTipusIdentificació.Tag = "{SII}"
        Me.txtIvSTipusIdentificació.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(20, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Tag = "{SII}121.012"
        Me.Label13.Text = "Tipus Identif."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaTipusIdentificador
        '
        Me.btnTriaTipusIdentificador.AutoSize = True
        Me.btnTriaTipusIdentificador.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaTipusIdentificador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaTipusIdentificador.Image = CType(resources.GetObject("btnTriaTipusIdentificador.Image"), System.Drawing.Image)
        Me.btnTriaTipusIdentificador.Location = New System.Drawing.Point(123, 52)
        Me.btnTriaTipusIdentificador.Name = "btnTriaTipusIdentificador"
        Me.btnTriaTipusIdentificador.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaTipusIdentificador.TabIndex = 8
        Me.btnTriaTipusIdentificador.TabStop = False
        Me.btnTriaTipusIdentificador.Tag = "{SII}"
        Me.btnTriaTipusIdentificador.UseVisualStyleBackColor = True
        '
        'lblTipusIdentificador
        '
        Me.lblTipusIdentificador.ForeColor = System.Drawing.Color.DimGray
        Me.lblTipusIdentificador.Location = New System.Drawing.Point(151, 55)
        Me.lblTipusIdentificador.Name = "lblTipusIdentificador"
        Me.lblTipusIdentificador.Size = New System.Drawing.Size(486, 19)
        Me.lblTipusIdentificador.TabIndex = 9
        Me.lblTipusIdentificador.Tag = "{SII}"
        Me.lblTipusIdentificador.Text = "..."
        '
        'txtIvSNom
        '
        Me.txtIvSNom.Location = New System.Drawing.Point(101, 32)
        Me.txtIvSNom.MaxLength = 120
        Me.txtIvSNom.Name = "txtIvSNom"
        Me.txtIvSNom.Size = New System.Drawing.Size(587, 20)
        Me.txtIvSNom.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(18, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Tag = "121.011"
        Me.Label12.Text = "NIF / Identif."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(18, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Tag = "29"
        Me.Label11.Text = "Nom"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIvSNif
        '
        Me.txtIvSNif.Location = New System.Drawing.Point(101, 10)
        Me.txtIvSNif.MaxLength = 20
        Me.txtIvSNif.Name = "txtIvSNif"
        Me.txtIvSNif.Size = New System.Drawing.Size(130, 20)
        Me.txtIvSNif.TabIndex = 1
        '
        'btnTriaNIF
        '
        Me.btnTriaNIF.AutoSize = True
        Me.btnTriaNIF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaNIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaNIF.Image = CType(resources.GetObject("btnTriaNIF.Image"), System.Drawing.Image)
        Me.btnTriaNIF.Location = New System.Drawing.Point(237, 8)
        Me.btnTriaNIF.Name = "btnTriaNIF"
        Me.btnTriaNIF.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaNIF.TabIndex = 2
        Me.btnTriaNIF.TabStop = False
        Me.btnTriaNIF.UseVisualStyleBackColor = True
        '
        'lblNomDadesFiscals
        '
        Me.lblNomDadesFiscals.ForeColor = System.Drawing.Color.Red
        Me.lblNomDadesFiscals.Location = New System.Drawing.Point(265, 12)
        Me.lblNomDadesFiscals.Name = "lblNomDadesFiscals"
        Me.lblNomDadesFiscals.Size = New System.Drawing.Size(423, 13)
        Me.lblNomDadesFiscals.TabIndex = 3
        Me.lblNomDadesFiscals.Tag = ""
        Me.lblNomDadesFiscals.Text = "-"
        Me.lblNomDadesFiscals.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIvSSiiTramesa
        '
        Me.txtIvSSiiTramesa.Location = New System.Drawing.Point(725, 25)
        Me.txtIvSSiiTramesa.MaxLength = 2
        Me.txtIvSSiiTramesa.Name = "txtIvSSiiTramesa"
        Me.txtIvSSiiTramesa.Size = New System.Drawing.Size(20, 20)
        Me.txtIvSSiiTramesa.TabIndex = 19
        Me.txtIvSSiiTramesa.Tag = "{SII}"
        Me.txtIvSSiiTramesa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(599, 28)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(126, 13)
        Me.Label29.TabIndex = 18
        Me.Label29.Tag = "{SII}1820.001"
        Me.Label29.Text = "Situació tramesa SII"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIvSTipusFactura
        '
        Me.txtIvSTipusFactura.Location = New System.Drawing.Point(109, 71)
        Me.txtIvSTipusFactura.MaxLength = 2
        Me.txtIvSTipusFactura.Name = "txtIvSTipusFactura"
        Me.txtIvSTipusFactura.Size = New System.Drawing.Size(20, 20)
        Me.txtIvSTipusFactura.TabIndex = 22
        Me.txtIvSTipusFactura.Tag = "{SII}"
        Me.txtIvSTipusFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(5, 74)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(104, 13)
        Me.Label28.TabIndex = 21
        Me.Label28.Tag = "{SII}1650.022"
        Me.Label28.Text = "Tipus de factura"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaTipusFactura
        '
        Me.btnTriaTipusFactura.AutoSize = True
        Me.btnTriaTipusFactura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaTipusFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaTipusFactura.Image = CType(resources.GetObject("btnTriaTipusFactura.Image"), System.Drawing.Image)
        Me.btnTriaTipusFactura.Location = New System.Drawing.Point(133, 71)
        Me.btnTriaTipusFactura.Name = "btnTriaTipusFactura"
        Me.btnTriaTipusFactura.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaTipusFactura.TabIndex = 23
        Me.btnTriaTipusFactura.TabStop = False
        Me.btnTriaTipusFactura.Tag = "{SII}"
        Me.btnTriaTipusFactura.UseVisualStyleBackColor = True
        '
        'lblTipusFactura
        '
        Me.lblTipusFactura.ForeColor = System.Drawing.Color.DimGray
        Me.lblTipusFactura.Location = New System.Drawing.Point(161, 74)
        Me.lblTipusFactura.Name = "lblTipusFactura"
        Me.lblTipusFactura.Size = New System.Drawing.Size(486, 19)
        Me.lblTipusFactura.TabIndex = 24
        Me.lblTipusFactura.Tag = "{SII}"
        Me.lblTipusFactura.Text = "..."
        '
        'txtIvSDataExpedicióFactura
        '
        Me.txtIvSDataExpedicióFactura.Location = New System.Drawing.Point(290, 25)
        Me.txtIvSDataExpedicióFactura.MaxLength = 10
        Me.txtIvSDataExpedicióFactura.Name = "txtIvSDataExpedicióFactura"
        Me.txtIvSDataExpedicióFactura.Size = New System.Drawing.Size(70, 20)
        Me.txtIvSDataExpedicióFactura.TabIndex = 10
        Me.txtIvSDataExpedicióFactura.Text = "01/01/0001"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(155, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Tag = "8.019"
        Me.Label8.Text = "Data expedició factura"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalendariDataExpedició
        '
        Me.btnCalendariDataExpedició.Image = CType(resources.GetObject("btnCalendariDataExpedició.Image"), System.Drawing.Image)
        Me.btnCalendariDataExpedició.Location = New System.Drawing.Point(362, 25)
        Me.btnCalendariDataExpedició.Name = "btnCalendariDataExpedició"
        Me.btnCalendariDataExpedició.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataExpedició.TabIndex = 11
        Me.btnCalendariDataExpedició.TabStop = False
        Me.btnCalendariDataExpedició.UseVisualStyleBackColor = True
        '
        'txtAscData
        '
        Me.txtAscData.Location = New System.Drawing.Point(290, 1)
        Me.txtAscData.MaxLength = 10
        Me.txtAscData.Name = "txtAscData"
        Me.txtAscData.ReadOnly = True
        Me.txtAscData.Size = New System.Drawing.Size(70, 20)
        Me.txtAscData.TabIndex = 5
        Me.txtAscData.TabStop = False
        Me.txtAscData.Tag = "RO"
        Me.txtAscData.Text = "01/01/0001"
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(155, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(134, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Tag = "8.001"
        Me.Label23.Text = "Data assentament"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIvSNúmero
        '
        Me.txtIvSNúmero.Location = New System.Drawing.Point(63, 22)
        Me.txtIvSNúmero.MaxLength = 10
        Me.txtIvSNúmero.Name = "txtIvSNúmero"
        Me.txtIvSNúmero.Size = New System.Drawing.Size(70, 20)
        Me.txtIvSNúmero.TabIndex = 3
        '
        'txtIvSPercent
        '
        Me.txtIvSPercent.Location = New System.Drawing.Point(454, 225)
        Me.txtIvSPercent.MaxLength = 10
        Me.txtIvSPercent.Name = "txtIvSPercent"
        Me.txtIvSPercent.Size = New System.Drawing.Size(42, 20)
        Me.txtIvSPercent.TabIndex = 37
        Me.txtIvSPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAsdImport
        '
        Me.txtAsdImport.Location = New System.Drawing.Point(327, 225)
        Me.txtAsdImport.MaxLength = 13
        Me.txtAsdImport.Name = "txtAsdImport"
        Me.txtAsdImport.ReadOnly = True
        Me.txtAsdImport.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdImport.TabIndex = 35
        Me.txtAsdImport.TabStop = False
        Me.txtAsdImport.Tag = "RO"
        Me.txtAsdImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIvSBase
        '
        Me.txtIvSBase.Location = New System.Drawing.Point(109, 225)
        Me.txtIvSBase.MaxLength = 13
        Me.txtIvSBase.Name = "txtIvSBase"
        Me.txtIvSBase.Size = New System.Drawing.Size(95, 20)
        Me.txtIvSBase.TabIndex = 29
        Me.txtIvSBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIvSDataOper
        '
        Me.txtIvSDataOper.Location = New System.Drawing.Point(290, 49)
        Me.txtIvSDataOper.MaxLength = 10
        Me.txtIvSDataOper.Name = "txtIvSDataOper"
        Me.txtIvSDataOper.Size = New System.Drawing.Size(70, 20)
        Me.txtIvSDataOper.TabIndex = 13
        Me.txtIvSDataOper.Text = "01/01/0001"
        '
        'txtIvSResum
        '
        Me.txtIvSResum.Location = New System.Drawing.Point(725, 3)
        Me.txtIvSResum.MaxLength = 4
        Me.txtIvSResum.Name = "txtIvSResum"
        Me.txtIvSResum.Size = New System.Drawing.Size(35, 20)
        Me.txtIvSResum.TabIndex = 17
        '
        'txtIvSClaveOper
        '
        Me.txtIvSClaveOper.Location = New System.Drawing.Point(180, 294)
        Me.txtIvSClaveOper.MaxLength = 1
        Me.txtIvSClaveOper.Name = "txtIvSClaveOper"
        Me.txtIvSClaveOper.Size = New System.Drawing.Size(20, 20)
        Me.txtIvSClaveOper.TabIndex = 51
        Me.txtIvSClaveOper.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIvSDocument
        '
        Me.txtIvSDocument.Location = New System.Drawing.Point(109, 203)
        Me.txtIvSDocument.MaxLength = 18
        Me.txtIvSDocument.Name = "txtIvSDocument"
        Me.txtIvSDocument.Size = New System.Drawing.Size(142, 20)
        Me.txtIvSDocument.TabIndex = 27
        '
        'txtIvSId
        '
        Me.txtIvSId.Location = New System.Drawing.Point(3, 22)
        Me.txtIvSId.MaxLength = 10
        Me.txtIvSId.Name = "txtIvSId"
        Me.txtIvSId.ReadOnly = True
        Me.txtIvSId.Size = New System.Drawing.Size(54, 20)
        Me.txtIvSId.TabIndex = 1
        Me.txtIvSId.TabStop = False
        Me.txtIvSId.Tag = "RO"
        '
        'lblPercentReal
        '
        Me.lblPercentReal.ForeColor = System.Drawing.Color.Red
        Me.lblPercentReal.Location = New System.Drawing.Point(500, 229)
        Me.lblPercentReal.Name = "lblPercentReal"
        Me.lblPercentReal.Size = New System.Drawing.Size(41, 13)
        Me.lblPercentReal.TabIndex = 38
        Me.lblPercentReal.Tag = ""
        Me.lblPercentReal.Text = "%"
        Me.lblPercentReal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(63, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Tag = "7"
        Me.Label9.Text = "Número"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(420, 229)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 36
        Me.Label16.Tag = ""
        Me.Label16.Text = "%"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(232, 229)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 13)
        Me.Label15.TabIndex = 34
        Me.Label15.Tag = "1652.002"
        Me.Label15.Text = "Quota deduïble"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(155, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Tag = "8.017"
        Me.Label2.Text = "Data operació"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(7, 229)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Tag = "122"
        Me.Label14.Text = "Base Imposable"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(4, 297)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(173, 13)
        Me.Label3.TabIndex = 50
        Me.Label3.Tag = "9511"
        Me.Label3.Text = "Clau d'operació (mod.340)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(596, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Tag = "1750.002"
        Me.Label4.Text = "Codi de Resum"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(391, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(252, 29)
        Me.Label5.TabIndex = 15
        Me.Label5.Tag = "8.018"
        Me.Label5.Text = "(Només si és diferent a la data d'expedició)"
        '
        'btnTriaClave
        '
        Me.btnTriaClave.AutoSize = True
        Me.btnTriaClave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaClave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaClave.Image = CType(resources.GetObject("btnTriaClave.Image"), System.Drawing.Image)
        Me.btnTriaClave.Location = New System.Drawing.Point(203, 294)
        Me.btnTriaClave.Name = "btnTriaClave"
        Me.btnTriaClave.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaClave.TabIndex = 52
        Me.btnTriaClave.TabStop = False
        Me.btnTriaClave.UseVisualStyleBackColor = True
        '
        'btnCalendariDataOperació
        '
        Me.btnCalendariDataOperació.Image = CType(resources.GetObject("btnCalendariDataOperació.Image"), System.Drawing.Image)
        Me.btnCalendariDataOperació.Location = New System.Drawing.Point(362, 49)
        Me.btnCalendariDataOperació.Name = "btnCalendariDataOperació"
        Me.btnCalendariDataOperació.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataOperació.TabIndex = 14
        Me.btnCalendariDataOperació.TabStop = False
        Me.btnCalendariDataOperació.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(8, 206)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Tag = "120.001"
        Me.Label10.Text = "Factura Núm."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblClave
        '
        Me.lblClave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClave.ForeColor = System.Drawing.Color.DimGray
        Me.lblClave.Location = New System.Drawing.Point(231, 297)
        Me.lblClave.Name = "lblClave"
        Me.lblClave.Size = New System.Drawing.Size(528, 19)
        Me.lblClave.TabIndex = 53
        Me.lblClave.Tag = ""
        Me.lblClave.Text = "..."
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(3, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = ""
        Me.Label7.Text = "Id"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIvSBloquejat
        '
        Me.chkIvSBloquejat.AutoSize = True
        Me.chkIvSBloquejat.ForeColor = System.Drawing.Color.Navy
        Me.chkIvSBloquejat.Location = New System.Drawing.Point(649, 56)
        Me.chkIvSBloquejat.Name = "chkIvSBloquejat"
        Me.chkIvSBloquejat.Size = New System.Drawing.Size(111, 17)
        Me.chkIvSBloquejat.TabIndex = 20
        Me.chkIvSBloquejat.TabStop = False
        Me.chkIvSBloquejat.Tag = "46.002"
        Me.chkIvSBloquejat.Text = "Registre bloquejat"
        Me.chkIvSBloquejat.UseVisualStyleBackColor = True
        '
        'chkIvSBensInver
        '
        Me.chkIvSBensInver.AutoSize = True
        Me.chkIvSBensInver.ForeColor = System.Drawing.Color.Navy
        Me.chkIvSBensInver.Location = New System.Drawing.Point(567, 205)
        Me.chkIvSBensInver.Name = "chkIvSBensInver"
        Me.chkIvSBensInver.Size = New System.Drawing.Size(164, 17)
        Me.chkIvSBensInver.TabIndex = 44
        Me.chkIvSBensInver.TabStop = False
        Me.chkIvSBensInver.Tag = "1750.004"
        Me.chkIvSBensInver.Text = "Adquisició de Bens d'Inversió"
        Me.chkIvSBensInver.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.lblTiquetsN)
        Me.TabPage2.Controls.Add(Me.txtIvSTiquetsN)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.txtIvSTiquetsZ)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.txtIvSTiquetsA)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(767, 404)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Tag = "1650.001"
        Me.TabPage2.Text = "Registre resum de factures o tiquets"
        '
        'lblTiquetsN
        '
        Me.lblTiquetsN.ForeColor = System.Drawing.Color.Red
        Me.lblTiquetsN.Location = New System.Drawing.Point(398, 170)
        Me.lblTiquetsN.Name = "lblTiquetsN"
        Me.lblTiquetsN.Size = New System.Drawing.Size(41, 13)
        Me.lblTiquetsN.TabIndex = 37
        Me.lblTiquetsN.Tag = ""
        Me.lblTiquetsN.Text = "nnn"
        Me.lblTiquetsN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIvSTiquetsN
        '
        Me.txtIvSTiquetsN.Location = New System.Drawing.Point(344, 167)
        Me.txtIvSTiquetsN.MaxLength = 15
        Me.txtIvSTiquetsN.Name = "txtIvSTiquetsN"
        Me.txtIvSTiquetsN.Size = New System.Drawing.Size(48, 20)
        Me.txtIvSTiquetsN.TabIndex = 31
        '
        'Label27
        '
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(49, 170)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(289, 13)
        Me.Label27.TabIndex = 30
        Me.Label27.Tag = "1650.002"
        Me.Label27.Text = "Nombre de factures o tiquets acumulats en aquest registre :"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIvSTiquetsZ
        '
        Me.txtIvSTiquetsZ.Location = New System.Drawing.Point(344, 141)
        Me.txtIvSTiquetsZ.MaxLength = 15
        Me.txtIvSTiquetsZ.Name = "txtIvSTiquetsZ"
        Me.txtIvSTiquetsZ.Size = New System.Drawing.Size(104, 20)
        Me.txtIvSTiquetsZ.TabIndex = 29
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(127, 144)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(211, 13)
        Me.Label26.TabIndex = 28
        Me.Label26.Tag = "1650.004"
        Me.Label26.Text = "Número de l'última factura o tiquet :"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIvSTiquetsA
        '
        Me.txtIvSTiquetsA.Location = New System.Drawing.Point(344, 115)
        Me.txtIvSTiquetsA.MaxLength = 15
        Me.txtIvSTiquetsA.Name = "txtIvSTiquetsA"
        Me.txtIvSTiquetsA.Size = New System.Drawing.Size(104, 20)
        Me.txtIvSTiquetsA.TabIndex = 27
        '
        'Label25
        '
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(127, 118)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(211, 13)
        Me.Label25.TabIndex = 26
        Me.Label25.Tag = "1650.003"
        Me.Label25.Text = "Número de la primera factura o tiquet :"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.txtIvSPagaData)
        Me.TabPage4.Controls.Add(Me.txtIvSPagaMitjàCodi)
        Me.TabPage4.Controls.Add(Me.txtIvSPagaMitjàDesc)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.btnCalendariDataPagament)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(767, 404)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Tag = "1015,301"
        Me.TabPage4.Text = "Pagament per Criteri de Caixa"
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(298, 119)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(423, 19)
        Me.Label33.TabIndex = 5
        Me.Label33.Tag = "1015.303"
        Me.Label33.Text = "C"":Compte bancari,  ""T"":Xec,  ""O"":Altres,  "" "":Pendent."
        '
        'txtIvSPagaData
        '
        Me.txtIvSPagaData.Location = New System.Drawing.Point(272, 90)
        Me.txtIvSPagaData.MaxLength = 10
        Me.txtIvSPagaData.Name = "txtIvSPagaData"
        Me.txtIvSPagaData.Size = New System.Drawing.Size(70, 20)
        Me.txtIvSPagaData.TabIndex = 1
        '
        'txtIvSPagaMitjàCodi
        '
        Me.txtIvSPagaMitjàCodi.Location = New System.Drawing.Point(272, 116)
        Me.txtIvSPagaMitjàCodi.MaxLength = 1
        Me.txtIvSPagaMitjàCodi.Name = "txtIvSPagaMitjàCodi"
        Me.txtIvSPagaMitjàCodi.Size = New System.Drawing.Size(20, 20)
        Me.txtIvSPagaMitjàCodi.TabIndex = 4
        '
        'txtIvSPagaMitjàDesc
        '
        Me.txtIvSPagaMitjàDesc.Location = New System.Drawing.Point(272, 142)
        Me.txtIvSPagaMitjàDesc.MaxLength = 34
        Me.txtIvSPagaMitjàDesc.Name = "txtIvSPagaMitjàDesc"
        Me.txtIvSPagaMitjàDesc.Size = New System.Drawing.Size(274, 20)
        Me.txtIvSPagaMitjàDesc.TabIndex = 7
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(154, 93)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Tag = "8.017"
        Me.Label30.Text = "Data de cobrament"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.Color.Navy
        Me.Label31.Location = New System.Drawing.Point(140, 119)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(126, 13)
        Me.Label31.TabIndex = 3
        Me.Label31.Tag = "9511"
        Me.Label31.Text = "Mitjà"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalendariDataPagament
        '
        Me.btnCalendariDataPagament.Image = CType(resources.GetObject("btnCalendariDataPagament.Image"), System.Drawing.Image)
        Me.btnCalendariDataPagament.Location = New System.Drawing.Point(345, 88)
        Me.btnCalendariDataPagament.Name = "btnCalendariDataPagament"
        Me.btnCalendariDataPagament.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataPagament.TabIndex = 2
        Me.btnCalendariDataPagament.TabStop = False
        Me.btnCalendariDataPagament.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.Navy
        Me.Label32.Location = New System.Drawing.Point(177, 145)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(89, 13)
        Me.Label32.TabIndex = 6
        Me.Label32.Tag = "120"
        Me.Label32.Text = "Descripció"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.PanelFacturaRectificada)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(767, 404)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Tag = "Factura rectificada"
        Me.TabPage3.Text = "Factura rectificada"
        '
        'PanelFacturaRectificada
        '
        Me.PanelFacturaRectificada.Controls.Add(Me.grpImportsRectificats)
        Me.PanelFacturaRectificada.Controls.Add(Me.txtIvSRectNumSerieFactura)
        Me.PanelFacturaRectificada.Controls.Add(Me.Label37)
        Me.PanelFacturaRectificada.Controls.Add(Me.txtIvSRectDataExpedFactura)
        Me.PanelFacturaRectificada.Controls.Add(Me.Label38)
        Me.PanelFacturaRectificada.Controls.Add(Me.grpTipusRectif)
        Me.PanelFacturaRectificada.Location = New System.Drawing.Point(5, 6)
        Me.PanelFacturaRectificada.Name = "PanelFacturaRectificada"
        Me.PanelFacturaRectificada.Size = New System.Drawing.Size(759, 205)
        Me.PanelFacturaRectificada.TabIndex = 0
        '
        'grpImportsRectificats
        '
        Me.grpImportsRectificats.Controls.Add(Me.txtIvSRectQuotaRectificada)
        Me.grpImportsRectificats.Controls.Add(Me.Label40)
        Me.grpImportsRectificats.Controls.Add(Me.txtIvSRectBaseRectificada)
        Me.grpImportsRectificats.Controls.Add(Me.Label41)
        Me.grpImportsRectificats.Controls.Add(Me.txtIvSRectQuotaRecarRectificada)
        Me.grpImportsRectificats.Controls.Add(Me.Label39)
        Me.grpImportsRectificats.ForeColor = System.Drawing.Color.Navy
        Me.grpImportsRectificats.Location = New System.Drawing.Point(200, 61)
        Me.grpImportsRectificats.Name = "grpImportsRectificats"
        Me.grpImportsRectificats.Size = New System.Drawing.Size(335, 65)
        Me.grpImportsRectificats.TabIndex = 5
        Me.grpImportsRectificats.TabStop = False
        Me.grpImportsRectificats.Tag = "123"
        Me.grpImportsRectificats.Text = "Imports rectificats"
        '
        'txtIvSRectQuotaRectificada
        '
        Me.txtIvSRectQuotaRectificada.Location = New System.Drawing.Point(140, 38)
        Me.txtIvSRectQuotaRectificada.MaxLength = 13
        Me.txtIvSRectQuotaRectificada.Name = "txtIvSRectQuotaRectificada"
        Me.txtIvSRectQuotaRectificada.Size = New System.Drawing.Size(88, 20)
        Me.txtIvSRectQuotaRectificada.TabIndex = 3
        Me.txtIvSRectQuotaRectificada.Tag = "RO"
        Me.txtIvSRectQuotaRectificada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.ForeColor = System.Drawing.Color.Navy
        Me.Label40.Location = New System.Drawing.Point(141, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 13)
        Me.Label40.TabIndex = 2
        Me.Label40.Tag = "123"
        Me.Label40.Text = "Import IVA"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIvSRectBaseRectificada
        '
        Me.txtIvSRectBaseRectificada.Location = New System.Drawing.Point(39, 38)
        Me.txtIvSRectBaseRectificada.MaxLength = 13
        Me.txtIvSRectBaseRectificada.Name = "txtIvSRectBaseRectificada"
        Me.txtIvSRectBaseRectificada.Size = New System.Drawing.Size(95, 20)
        Me.txtIvSRectBaseRectificada.TabIndex = 1
        Me.txtIvSRectBaseRectificada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.Navy
        Me.Label41.Location = New System.Drawing.Point(39, 22)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(96, 13)
        Me.Label41.TabIndex = 0
        Me.Label41.Tag = "122"
        Me.Label41.Text = "Base Imposable"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIvSRectQuotaRecarRectificada
        '
        Me.txtIvSRectQuotaRecarRectificada.Location = New System.Drawing.Point(234, 38)
        Me.txtIvSRectQuotaRecarRectificada.MaxLength = 13
        Me.txtIvSRectQuotaRecarRectificada.Name = "txtIvSRectQuotaRecarRectificada"
        Me.txtIvSRectQuotaRecarRectificada.Size = New System.Drawing.Size(88, 20)
        Me.txtIvSRectQuotaRecarRectificada.TabIndex = 5
        Me.txtIvSRectQuotaRecarRectificada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.Color.Navy
        Me.Label39.Location = New System.Drawing.Point(233, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(89, 13)
        Me.Label39.TabIndex = 4
        Me.Label39.Tag = ""
        Me.Label39.Text = "Imp.Rec.Eq."
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIvSRectNumSerieFactura
        '
        Me.txtIvSRectNumSerieFactura.Location = New System.Drawing.Point(510, 23)
        Me.txtIvSRectNumSerieFactura.MaxLength = 10
        Me.txtIvSRectNumSerieFactura.Name = "txtIvSRectNumSerieFactura"
        Me.txtIvSRectNumSerieFactura.Size = New System.Drawing.Size(208, 20)
        Me.txtIvSRectNumSerieFactura.TabIndex = 4
        Me.txtIvSRectNumSerieFactura.Tag = "RO"
        '
        'Label37
        '
        Me.Label37.ForeColor = System.Drawing.Color.Navy
        Me.Label37.Location = New System.Drawing.Point(183, 26)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(137, 13)
        Me.Label37.TabIndex = 1
        Me.Label37.Tag = "8.019"
        Me.Label37.Text = "Data expedició factura"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIvSRectDataExpedFactura
        '
        Me.txtIvSRectDataExpedFactura.Location = New System.Drawing.Point(326, 23)
        Me.txtIvSRectDataExpedFactura.MaxLength = 10
        Me.txtIvSRectDataExpedFactura.Name = "txtIvSRectDataExpedFactura"
        Me.txtIvSRectDataExpedFactura.Size = New System.Drawing.Size(70, 20)
        Me.txtIvSRectDataExpedFactura.TabIndex = 2
        Me.txtIvSRectDataExpedFactura.Tag = "RO"
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(402, 26)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(102, 13)
        Me.Label38.TabIndex = 3
        Me.Label38.Tag = ""
        Me.Label38.Text = "Serie/Núm."
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpTipusRectif
        '
        Me.grpTipusRectif.Controls.Add(Me.optRectTipusI)
        Me.grpTipusRectif.Controls.Add(Me.txtIvSRectTipus)
        Me.grpTipusRectif.Controls.Add(Me.optRectTipusS)
        Me.grpTipusRectif.ForeColor = System.Drawing.Color.Navy
        Me.grpTipusRectif.Location = New System.Drawing.Point(9, 7)
        Me.grpTipusRectif.Name = "grpTipusRectif"
        Me.grpTipusRectif.Size = New System.Drawing.Size(149, 67)
        Me.grpTipusRectif.TabIndex = 0
        Me.grpTipusRectif.TabStop = False
        Me.grpTipusRectif.Tag = "Tipus rectificativa{ES}Tipo Rectificativa"
        Me.grpTipusRectif.Text = "Tipus rectificativa"
        '
        'optRectTipusI
        '
        Me.optRectTipusI.AutoSize = True
        Me.optRectTipusI.ForeColor = System.Drawing.Color.Navy
        Me.optRectTipusI.Location = New System.Drawing.Point(4, 20)
        Me.optRectTipusI.Name = "optRectTipusI"
        Me.optRectTipusI.Size = New System.Drawing.Size(107, 17)
        Me.optRectTipusI.TabIndex = 1
        Me.optRectTipusI.TabStop = True
        Me.optRectTipusI.Tag = "1652.005"
        Me.optRectTipusI.Text = "I - Per diferències"
        Me.optRectTipusI.UseVisualStyleBackColor = True
        '
        'txtIvSRectTipus
        '
        Me.txtIvSRectTipus.Location = New System.Drawing.Point(123, 9)
        Me.txtIvSRectTipus.MaxLength = 1
        Me.txtIvSRectTipus.Name = "txtIvSRectTipus"
        Me.txtIvSRectTipus.ReadOnly = True
        Me.txtIvSRectTipus.Size = New System.Drawing.Size(19, 20)
        Me.txtIvSRectTipus.TabIndex = 0
        Me.txtIvSRectTipus.TabStop = False
        Me.txtIvSRectTipus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'optRectTipusS
        '
        Me.optRectTipusS.AutoSize = True
        Me.optRectTipusS.ForeColor = System.Drawing.Color.Navy
        Me.optRectTipusS.Location = New System.Drawing.Point(4, 43)
        Me.optRectTipusS.Name = "optRectTipusS"
        Me.optRectTipusS.Size = New System.Drawing.Size(110, 17)
        Me.optRectTipusS.TabIndex = 2
        Me.optRectTipusS.TabStop = True
        Me.optRectTipusS.Tag = "1652.004"
        Me.optRectTipusS.Text = "S - Per substitució"
        Me.optRectTipusS.UseVisualStyleBackColor = True
        '
        'grpAssentament
        '
        Me.grpAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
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
        Me.grpAssentament.Location = New System.Drawing.Point(5, 437)
        Me.grpAssentament.Name = "grpAssentament"
        Me.grpAssentament.Size = New System.Drawing.Size(567, 93)
        Me.grpAssentament.TabIndex = 1
        Me.grpAssentament.TabStop = False
        Me.grpAssentament.Tag = "18.002"
        Me.grpAssentament.Text = "Assentament"
        '
        'btnAssentament
        '
        Me.btnAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssentament.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAssentament.Location = New System.Drawing.Point(431, 10)
        Me.btnAssentament.Name = "btnAssentament"
        Me.btnAssentament.Size = New System.Drawing.Size(130, 26)
        Me.btnAssentament.TabIndex = 16
        Me.btnAssentament.TabStop = False
        Me.btnAssentament.Tag = "3500.001"
        Me.btnAssentament.Text = "Consultar assentament"
        Me.btnAssentament.UseVisualStyleBackColor = False
        '
        'txtAsdIdDet
        '
        Me.txtAsdIdDet.Location = New System.Drawing.Point(343, 31)
        Me.txtAsdIdDet.MaxLength = 10
        Me.txtAsdIdDet.Name = "txtAsdIdDet"
        Me.txtAsdIdDet.ReadOnly = True
        Me.txtAsdIdDet.Size = New System.Drawing.Size(54, 20)
        Me.txtAsdIdDet.TabIndex = 7
        Me.txtAsdIdDet.TabStop = False
        Me.txtAsdIdDet.Tag = "RO"
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(343, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Tag = ""
        Me.Label24.Text = "Id"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAsdControl
        '
        Me.txtAsdControl.Location = New System.Drawing.Point(360, 67)
        Me.txtAsdControl.MaxLength = 60
        Me.txtAsdControl.Name = "txtAsdControl"
        Me.txtAsdControl.ReadOnly = True
        Me.txtAsdControl.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdControl.TabIndex = 13
        Me.txtAsdControl.TabStop = False
        Me.txtAsdControl.Tag = "RO"
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(359, 53)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(89, 13)
        Me.Label22.TabIndex = 12
        Me.Label22.Tag = "17"
        Me.Label22.Text = "Control"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAsdImportBis
        '
        Me.txtAsdImportBis.Location = New System.Drawing.Point(454, 67)
        Me.txtAsdImportBis.MaxLength = 13
        Me.txtAsdImportBis.Name = "txtAsdImportBis"
        Me.txtAsdImportBis.ReadOnly = True
        Me.txtAsdImportBis.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdImportBis.TabIndex = 15
        Me.txtAsdImportBis.TabStop = False
        Me.txtAsdImportBis.Tag = "RO"
        Me.txtAsdImportBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(453, 53)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(89, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Tag = "11"
        Me.Label21.Text = "Import"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAsdDescripció
        '
        Me.txtAsdDescripció.Location = New System.Drawing.Point(78, 67)
        Me.txtAsdDescripció.MaxLength = 40
        Me.txtAsdDescripció.Name = "txtAsdDescripció"
        Me.txtAsdDescripció.ReadOnly = True
        Me.txtAsdDescripció.Size = New System.Drawing.Size(273, 20)
        Me.txtAsdDescripció.TabIndex = 11
        Me.txtAsdDescripció.TabStop = False
        Me.txtAsdDescripció.Tag = "RO"
        Me.txtAsdDescripció.Text = "123456789012345678"
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(81, 54)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(148, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Tag = "10"
        Me.Label20.Text = "Descripció"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAsdCompte
        '
        Me.txtAsdCompte.Location = New System.Drawing.Point(6, 67)
        Me.txtAsdCompte.MaxLength = 9
        Me.txtAsdCompte.Name = "txtAsdCompte"
        Me.txtAsdCompte.ReadOnly = True
        Me.txtAsdCompte.Size = New System.Drawing.Size(66, 20)
        Me.txtAsdCompte.TabIndex = 9
        Me.txtAsdCompte.TabStop = False
        Me.txtAsdCompte.Tag = "RO"
        Me.txtAsdCompte.Text = "123456789"
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(6, 53)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 8
        Me.Label19.Tag = "9"
        Me.Label19.Text = "Compte"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAscDiari
        '
        Me.txtAscDiari.Location = New System.Drawing.Point(82, 31)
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
        Me.Label18.Location = New System.Drawing.Point(82, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Tag = "51"
        Me.Label18.Text = "Diari"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAscNúmero
        '
        Me.txtAscNúmero.Location = New System.Drawing.Point(126, 31)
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
        Me.Label17.Location = New System.Drawing.Point(123, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(76, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Tag = "7"
        Me.Label17.Text = "Número"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAscDataBis
        '
        Me.txtAscDataBis.Location = New System.Drawing.Point(202, 31)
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
        Me.Label1.Location = New System.Drawing.Point(199, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Tag = "8"
        Me.Label1.Text = "Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(669, 488)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 2
        Me.btnDesar_i_Sortir.Tag = "&Desar i sortir{ES}&Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "&Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'frmIvaSupEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 537)
        Me.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.grpAssentament)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 575)
        Me.Name = "frmIvaSupEdit"
        Me.Tag = "1750"
        Me.Text = "Modificació d'una línia del registre d'Iva Suportat"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grpProveïdor.ResumeLayout(False)
        Me.grpProveïdor.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.PanelFacturaRectificada.ResumeLayout(False)
        Me.PanelFacturaRectificada.PerformLayout()
        Me.grpImportsRectificats.ResumeLayout(False)
        Me.grpImportsRectificats.PerformLayout()
        Me.grpTipusRectif.ResumeLayout(False)
        Me.grpTipusRectif.PerformLayout()
        Me.grpAssentament.ResumeLayout(False)
        Me.grpAssentament.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
