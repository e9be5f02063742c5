Partial Class frmAssentamentEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssentamentEdit))
        Me.label0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpEuros = New System.Windows.Forms.GroupBox()
        Me.btnImportAnt = New System.Windows.Forms.Button()
        Me.lblCtrl = New System.Windows.Forms.Label()
        Me.lblFletxaEsquerra = New System.Windows.Forms.Label()
        Me.btnQuadre = New System.Windows.Forms.Button()
        Me.lblCtrlReturnImp = New System.Windows.Forms.Label()
        Me.txtAsdImport = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnDH = New System.Windows.Forms.Button()
        Me.lblEspai = New System.Windows.Forms.Label()
        Me.txtAsdDH = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDiari = New System.Windows.Forms.Label()
        Me.lblNúmero = New System.Windows.Forms.Label()
        Me.lblSaldo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblLínia = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.grpCentreCost = New System.Windows.Forms.GroupBox()
        Me.btnParAnt = New System.Windows.Forms.Button()
        Me.btnCentreAnt = New System.Windows.Forms.Button()
        Me.btnPreAnt = New System.Windows.Forms.Button()
        Me.lblCtrlReturnPre = New System.Windows.Forms.Label()
        Me.lblCtrlReturnPar = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblParDesc = New System.Windows.Forms.Label()
        Me.btnTriaPartida1 = New System.Windows.Forms.Button()
        Me.txtPartida = New System.Windows.Forms.TextBox()
        Me.lblPressupost = New System.Windows.Forms.Label()
        Me.lblPreDesc = New System.Windows.Forms.Label()
        Me.btnTriaPressupost1 = New System.Windows.Forms.Button()
        Me.txtPressupost = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnCCDistrib = New System.Windows.Forms.Button()
        Me.lblCtrlReturnCentr = New System.Windows.Forms.Label()
        Me.lblNomCentre = New System.Windows.Forms.Label()
        Me.btnTriaCentreCost = New System.Windows.Forms.Button()
        Me.txtAsdCentreCost = New System.Windows.Forms.TextBox()
        Me.chkAsdVerificat = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblAsdIdDet = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblAscIdCap = New System.Windows.Forms.Label()
        Me.txtAsdCompte = New System.Windows.Forms.TextBox()
        Me.txtAsdDescripció = New System.Windows.Forms.TextBox()
        Me.txtAsdControl = New System.Windows.Forms.TextBox()
        Me.lblNomCompte = New System.Windows.Forms.Label()
        Me.lblCtrlReturnCm = New System.Windows.Forms.Label()
        Me.lblCtrlReturnDesc = New System.Windows.Forms.Label()
        Me.lblCtrlReturnC = New System.Windows.Forms.Label()
        Me.btnExtracte = New System.Windows.Forms.Button()
        Me.btnVencimCobr = New System.Windows.Forms.Button()
        Me.btnVencimPaga = New System.Windows.Forms.Button()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.grpDivisa = New System.Windows.Forms.GroupBox()
        Me.lblDivisaDescripció = New System.Windows.Forms.Label()
        Me.lblDIV = New System.Windows.Forms.Label()
        Me.lblCanviInv = New System.Windows.Forms.Label()
        Me.txtCanviInv = New System.Windows.Forms.TextBox()
        Me.lblCanvi = New System.Windows.Forms.Label()
        Me.txtAsdImportDivisa = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.optImportEur = New System.Windows.Forms.RadioButton()
        Me.optCanvi = New System.Windows.Forms.RadioButton()
        Me.optImportDiv = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnTriaDivisa = New System.Windows.Forms.Button()
        Me.txtAsdIdDivisa = New System.Windows.Forms.TextBox()
        Me.txtCanvi = New System.Windows.Forms.TextBox()
        Me.lblImpDivisa = New System.Windows.Forms.Label()
        Me.txtImportEuros = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.grpEuroDivisa = New System.Windows.Forms.GroupBox()
        Me.optDivisa = New System.Windows.Forms.RadioButton()
        Me.optEuro = New System.Windows.Forms.RadioButton()
        Me.lblAsdnNota = New System.Windows.Forms.Label()
        Me.btnNota1 = New System.Windows.Forms.Button()
        Me.btnNota0 = New System.Windows.Forms.Button()
        Me.btnNotaAnt = New System.Windows.Forms.Button()
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.btnComptes = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAsdRefDocument = New System.Windows.Forms.TextBox()
        Me.lblCtrlReturnRD = New System.Windows.Forms.Label()
        Me.btnComptaAnt = New System.Windows.Forms.Button()
        Me.btnDescAnt = New System.Windows.Forms.Button()
        Me.btnControlAnt = New System.Windows.Forms.Button()
        Me.btnAsdRefDocAnt = New System.Windows.Forms.Button()
        Me.grpEuros.SuspendLayout()
        Me.grpCentreCost.SuspendLayout()
        Me.grpDivisa.SuspendLayout()
        Me.grpEuroDivisa.SuspendLayout()
        Me.SuspendLayout()
        '
        'label0
        '
        Me.label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.label0.ForeColor = System.Drawing.Color.Navy
        Me.label0.Location = New System.Drawing.Point(1, 0)
        Me.label0.Name = "label0"
        Me.label0.Size = New System.Drawing.Size(91, 18)
        Me.label0.TabIndex = 0
        Me.label0.Tag = "51"
        Me.label0.Text = "Diari :"
        Me.label0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(1, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Tag = "18.002"
        Me.Label1.Text = "Assentament :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(1, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 18)
        Me.Label2.TabIndex = 11
        Me.Label2.Tag = "9.001"
        Me.Label2.Text = "Compte :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(0, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 18)
        Me.Label3.TabIndex = 18
        Me.Label3.Tag = "10.001"
        Me.Label3.Text = "Descripció :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(1, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 18)
        Me.Label4.TabIndex = 25
        Me.Label4.Tag = "17.001"
        Me.Label4.Text = "Control :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(463, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 18)
        Me.Label5.TabIndex = 16
        Me.Label5.Tag = "25.003"
        Me.Label5.Text = "Saldo actual :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpEuros
        '
        Me.grpEuros.Controls.Add(Me.btnImportAnt)
        Me.grpEuros.Controls.Add(Me.lblCtrl)
        Me.grpEuros.Controls.Add(Me.lblFletxaEsquerra)
        Me.grpEuros.Controls.Add(Me.btnQuadre)
        Me.grpEuros.Controls.Add(Me.lblCtrlReturnImp)
        Me.grpEuros.Controls.Add(Me.txtAsdImport)
        Me.grpEuros.Controls.Add(Me.Label8)
        Me.grpEuros.Controls.Add(Me.Label7)
        Me.grpEuros.Location = New System.Drawing.Point(57, 254)
        Me.grpEuros.Name = "grpEuros"
        Me.grpEuros.Size = New System.Drawing.Size(274, 105)
        Me.grpEuros.TabIndex = 34
        Me.grpEuros.TabStop = False
        '
        'btnImportAnt
        '
        Me.btnImportAnt.AutoSize = True
        Me.btnImportAnt.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnImportAnt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnImportAnt.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnImportAnt.FlatAppearance.BorderSize = 0
        Me.btnImportAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportAnt.Location = New System.Drawing.Point(21, 33)
        Me.btnImportAnt.Name = "btnImportAnt"
        Me.btnImportAnt.Size = New System.Drawing.Size(38, 23)
        Me.btnImportAnt.TabIndex = 61
        Me.btnImportAnt.TabStop = False
        Me.btnImportAnt.Text = "=ant"
        Me.btnImportAnt.UseVisualStyleBackColor = False
        '
        'lblCtrl
        '
        Me.lblCtrl.AutoSize = True
        Me.lblCtrl.ForeColor = System.Drawing.Color.Teal
        Me.lblCtrl.Location = New System.Drawing.Point(205, 20)
        Me.lblCtrl.Name = "lblCtrl"
        Me.lblCtrl.Size = New System.Drawing.Size(22, 13)
        Me.lblCtrl.TabIndex = 6
        Me.lblCtrl.Text = "Ctrl"
        Me.lblCtrl.Visible = False
        '
        'lblFletxaEsquerra
        '
        Me.lblFletxaEsquerra.AutoSize = True
        Me.lblFletxaEsquerra.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblFletxaEsquerra.ForeColor = System.Drawing.Color.Teal
        Me.lblFletxaEsquerra.Location = New System.Drawing.Point(223, 20)
        Me.lblFletxaEsquerra.Name = "lblFletxaEsquerra"
        Me.lblFletxaEsquerra.Size = New System.Drawing.Size(27, 13)
        Me.lblFletxaEsquerra.TabIndex = 5
        Me.lblFletxaEsquerra.Text = "[¬]"
        Me.lblFletxaEsquerra.Visible = False
        '
        'btnQuadre
        '
        Me.btnQuadre.AutoSize = True
        Me.btnQuadre.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnQuadre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnQuadre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuadre.Image = CType(resources.GetObject("btnQuadre.Image"), System.Drawing.Image)
        Me.btnQuadre.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnQuadre.Location = New System.Drawing.Point(177, 12)
        Me.btnQuadre.Name = "btnQuadre"
        Me.btnQuadre.Size = New System.Drawing.Size(22, 27)
        Me.btnQuadre.TabIndex = 3
        Me.btnQuadre.TabStop = False
        Me.btnQuadre.UseVisualStyleBackColor = False
        '
        'lblCtrlReturnImp
        '
        Me.lblCtrlReturnImp.AutoSize = True
        Me.lblCtrlReturnImp.ForeColor = System.Drawing.Color.Teal
        Me.lblCtrlReturnImp.Location = New System.Drawing.Point(69, 37)
        Me.lblCtrlReturnImp.Name = "lblCtrlReturnImp"
        Me.lblCtrlReturnImp.Size = New System.Drawing.Size(81, 13)
        Me.lblCtrlReturnImp.TabIndex = 4
        Me.lblCtrlReturnImp.Text = "lblCtrlReturnImp"
        Me.lblCtrlReturnImp.Visible = False
        '
        'txtAsdImport
        '
        Me.txtAsdImport.Location = New System.Drawing.Point(65, 15)
        Me.txtAsdImport.MaxLength = 13
        Me.txtAsdImport.Name = "txtAsdImport"
        Me.txtAsdImport.Size = New System.Drawing.Size(86, 20)
        Me.txtAsdImport.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(156, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 18)
        Me.Label8.TabIndex = 2
        Me.Label8.Tag = ""
        Me.Label8.Text = "€"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(5, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 18)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = "11.001"
        Me.Label7.Text = "Import :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnDH
        '
        Me.btnDH.AutoSize = True
        Me.btnDH.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnDH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDH.Location = New System.Drawing.Point(116, 216)
        Me.btnDH.Name = "btnDH"
        Me.btnDH.Size = New System.Drawing.Size(38, 23)
        Me.btnDH.TabIndex = 30
        Me.btnDH.TabStop = False
        Me.btnDH.Text = "D/H"
        Me.btnDH.UseVisualStyleBackColor = False
        '
        'lblEspai
        '
        Me.lblEspai.AutoSize = True
        Me.lblEspai.ForeColor = System.Drawing.Color.Teal
        Me.lblEspai.Location = New System.Drawing.Point(160, 221)
        Me.lblEspai.Name = "lblEspai"
        Me.lblEspai.Size = New System.Drawing.Size(67, 13)
        Me.lblEspai.TabIndex = 31
        Me.lblEspai.Tag = "35"
        Me.lblEspai.Text = "barra d'espai"
        Me.lblEspai.Visible = False
        '
        'txtAsdDH
        '
        Me.txtAsdDH.Location = New System.Drawing.Point(93, 219)
        Me.txtAsdDH.MaxLength = 1
        Me.txtAsdDH.Name = "txtAsdDH"
        Me.txtAsdDH.Size = New System.Drawing.Size(17, 20)
        Me.txtAsdDH.TabIndex = 29
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(41, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 18)
        Me.Label6.TabIndex = 28
        Me.Label6.Tag = ""
        Me.Label6.Text = "D/H :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDiari
        '
        Me.lblDiari.AutoSize = True
        Me.lblDiari.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblDiari.Location = New System.Drawing.Point(98, 0)
        Me.lblDiari.Name = "lblDiari"
        Me.lblDiari.Size = New System.Drawing.Size(46, 13)
        Me.lblDiari.TabIndex = 1
        Me.lblDiari.Text = "lblDiari"
        '
        'lblNúmero
        '
        Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblNúmero.Location = New System.Drawing.Point(97, 18)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(50, 14)
        Me.lblNúmero.TabIndex = 7
        Me.lblNúmero.Text = "lblNúmero"
        '
        'lblSaldo
        '
        Me.lblSaldo.AutoSize = True
        Me.lblSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSaldo.Location = New System.Drawing.Point(549, 58)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Size = New System.Drawing.Size(52, 13)
        Me.lblSaldo.TabIndex = 17
        Me.lblSaldo.Text = "lblSaldo"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(144, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 14)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "/"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLínia
        '
        Me.lblLínia.AutoSize = True
        Me.lblLínia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLínia.Location = New System.Drawing.Point(152, 18)
        Me.lblLínia.Name = "lblLínia"
        Me.lblLínia.Size = New System.Drawing.Size(49, 13)
        Me.lblLínia.TabIndex = 9
        Me.lblLínia.Text = "lblLínia"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblData.Location = New System.Drawing.Point(250, 18)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(47, 13)
        Me.lblData.TabIndex = 10
        Me.lblData.Text = "lblData"
        '
        'grpCentreCost
        '
        Me.grpCentreCost.Controls.Add(Me.btnParAnt)
        Me.grpCentreCost.Controls.Add(Me.btnCentreAnt)
        Me.grpCentreCost.Controls.Add(Me.btnPreAnt)
        Me.grpCentreCost.Controls.Add(Me.lblCtrlReturnPre)
        Me.grpCentreCost.Controls.Add(Me.lblCtrlReturnPar)
        Me.grpCentreCost.Controls.Add(Me.Label19)
        Me.grpCentreCost.Controls.Add(Me.lblParDesc)
        Me.grpCentreCost.Controls.Add(Me.btnTriaPartida1)
        Me.grpCentreCost.Controls.Add(Me.txtPartida)
        Me.grpCentreCost.Controls.Add(Me.lblPressupost)
        Me.grpCentreCost.Controls.Add(Me.lblPreDesc)
        Me.grpCentreCost.Controls.Add(Me.btnTriaPressupost1)
        Me.grpCentreCost.Controls.Add(Me.txtPressupost)
        Me.grpCentreCost.Controls.Add(Me.Label18)
        Me.grpCentreCost.Controls.Add(Me.btnCCDistrib)
        Me.grpCentreCost.Controls.Add(Me.lblCtrlReturnCentr)
        Me.grpCentreCost.Controls.Add(Me.lblNomCentre)
        Me.grpCentreCost.Controls.Add(Me.btnTriaCentreCost)
        Me.grpCentreCost.Controls.Add(Me.txtAsdCentreCost)
        Me.grpCentreCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grpCentreCost.ForeColor = System.Drawing.Color.Navy
        Me.grpCentreCost.Location = New System.Drawing.Point(6, 376)
        Me.grpCentreCost.Name = "grpCentreCost"
        Me.grpCentreCost.Size = New System.Drawing.Size(602, 213)
        Me.grpCentreCost.TabIndex = 36
        Me.grpCentreCost.TabStop = False
        Me.grpCentreCost.Tag = "Assignació{ES}Asignación"
        Me.grpCentreCost.Text = "Assiganció :"
        Me.grpCentreCost.Visible = False
        '
        'btnParAnt
        '
        Me.btnParAnt.AutoSize = True
        Me.btnParAnt.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnParAnt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnParAnt.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnParAnt.FlatAppearance.BorderSize = 0
        Me.btnParAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnParAnt.Location = New System.Drawing.Point(359, 30)
        Me.btnParAnt.Name = "btnParAnt"
        Me.btnParAnt.Size = New System.Drawing.Size(38, 23)
        Me.btnParAnt.TabIndex = 64
        Me.btnParAnt.TabStop = False
        Me.btnParAnt.Text = "=ant"
        Me.btnParAnt.UseVisualStyleBackColor = False
        '
        'btnCentreAnt
        '
        Me.btnCentreAnt.AutoSize = True
        Me.btnCentreAnt.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnCentreAnt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCentreAnt.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnCentreAnt.FlatAppearance.BorderSize = 0
        Me.btnCentreAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCentreAnt.Location = New System.Drawing.Point(59, 94)
        Me.btnCentreAnt.Name = "btnCentreAnt"
        Me.btnCentreAnt.Size = New System.Drawing.Size(38, 23)
        Me.btnCentreAnt.TabIndex = 63
        Me.btnCentreAnt.TabStop = False
        Me.btnCentreAnt.Text = "=ant"
        Me.btnCentreAnt.UseVisualStyleBackColor = False
        '
        'btnPreAnt
        '
        Me.btnPreAnt.AutoSize = True
        Me.btnPreAnt.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnPreAnt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPreAnt.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnPreAnt.FlatAppearance.BorderSize = 0
        Me.btnPreAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreAnt.Location = New System.Drawing.Point(77, 30)
        Me.btnPreAnt.Name = "btnPreAnt"
        Me.btnPreAnt.Size = New System.Drawing.Size(38, 23)
        Me.btnPreAnt.TabIndex = 62
        Me.btnPreAnt.TabStop = False
        Me.btnPreAnt.Text = "=ant"
        Me.btnPreAnt.UseVisualStyleBackColor = False
        '
        'lblCtrlReturnPre
        '
        Me.lblCtrlReturnPre.AutoSize = True
        Me.lblCtrlReturnPre.ForeColor = System.Drawing.Color.Teal
        Me.lblCtrlReturnPre.Location = New System.Drawing.Point(11, 76)
        Me.lblCtrlReturnPre.Name = "lblCtrlReturnPre"
        Me.lblCtrlReturnPre.Size = New System.Drawing.Size(80, 13)
        Me.lblCtrlReturnPre.TabIndex = 58
        Me.lblCtrlReturnPre.Text = "lblCtrlReturnPre"
        Me.lblCtrlReturnPre.Visible = False
        '
        'lblCtrlReturnPar
        '
        Me.lblCtrlReturnPar.AutoSize = True
        Me.lblCtrlReturnPar.ForeColor = System.Drawing.Color.Teal
        Me.lblCtrlReturnPar.Location = New System.Drawing.Point(312, 76)
        Me.lblCtrlReturnPar.Name = "lblCtrlReturnPar"
        Me.lblCtrlReturnPar.Size = New System.Drawing.Size(80, 13)
        Me.lblCtrlReturnPar.TabIndex = 57
        Me.lblCtrlReturnPar.Text = "lblCtrlReturnPar"
        Me.lblCtrlReturnPar.Visible = False
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(310, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(91, 18)
        Me.Label19.TabIndex = 51
        Me.Label19.Tag = ""
        Me.Label19.Text = "Partida :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblParDesc
        '
        Me.lblParDesc.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParDesc.Location = New System.Drawing.Point(424, 56)
        Me.lblParDesc.Name = "lblParDesc"
        Me.lblParDesc.Size = New System.Drawing.Size(171, 30)
        Me.lblParDesc.TabIndex = 50
        Me.lblParDesc.Tag = ""
        Me.lblParDesc.Text = "lblParDesc"
        '
        'btnTriaPartida1
        '
        Me.btnTriaPartida1.AutoSize = True
        Me.btnTriaPartida1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPartida1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPartida1.Image = CType(resources.GetObject("btnTriaPartida1.Image"), System.Drawing.Image)
        Me.btnTriaPartida1.Location = New System.Drawing.Point(396, 51)
        Me.btnTriaPartida1.Name = "btnTriaPartida1"
        Me.btnTriaPartida1.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPartida1.TabIndex = 49
        Me.btnTriaPartida1.TabStop = False
        Me.btnTriaPartida1.UseVisualStyleBackColor = True
        '
        'txtPartida
        '
        Me.txtPartida.Location = New System.Drawing.Point(313, 53)
        Me.txtPartida.MaxLength = 9
        Me.txtPartida.Name = "txtPartida"
        Me.txtPartida.Size = New System.Drawing.Size(71, 20)
        Me.txtPartida.TabIndex = 51
        '
        'lblPressupost
        '
        Me.lblPressupost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblPressupost.ForeColor = System.Drawing.Color.Navy
        Me.lblPressupost.Location = New System.Drawing.Point(11, 32)
        Me.lblPressupost.Name = "lblPressupost"
        Me.lblPressupost.Size = New System.Drawing.Size(91, 18)
        Me.lblPressupost.TabIndex = 47
        Me.lblPressupost.Tag = "Pressupost :{ES}Presupuesto:"
        Me.lblPressupost.Text = "Pressupost :"
        Me.lblPressupost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreDesc
        '
        Me.lblPreDesc.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPreDesc.Location = New System.Drawing.Point(125, 56)
        Me.lblPreDesc.Name = "lblPreDesc"
        Me.lblPreDesc.Size = New System.Drawing.Size(176, 30)
        Me.lblPreDesc.TabIndex = 46
        Me.lblPreDesc.Tag = ""
        Me.lblPreDesc.Text = "lblPreDesc"
        '
        'btnTriaPressupost1
        '
        Me.btnTriaPressupost1.AutoSize = True
        Me.btnTriaPressupost1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPressupost1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPressupost1.Image = CType(resources.GetObject("btnTriaPressupost1.Image"), System.Drawing.Image)
        Me.btnTriaPressupost1.Location = New System.Drawing.Point(97, 51)
        Me.btnTriaPressupost1.Name = "btnTriaPressupost1"
        Me.btnTriaPressupost1.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPressupost1.TabIndex = 45
        Me.btnTriaPressupost1.TabStop = False
        Me.btnTriaPressupost1.UseVisualStyleBackColor = True
        '
        'txtPressupost
        '
        Me.txtPressupost.Location = New System.Drawing.Point(14, 53)
        Me.txtPressupost.MaxLength = 9
        Me.txtPressupost.Name = "txtPressupost"
        Me.txtPressupost.Size = New System.Drawing.Size(71, 20)
        Me.txtPressupost.TabIndex = 50
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(11, 96)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 18)
        Me.Label18.TabIndex = 43
        Me.Label18.Tag = "Centre :{ES}Centro :"
        Me.Label18.Text = "Centre :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCCDistrib
        '
        Me.btnCCDistrib.AutoSize = True
        Me.btnCCDistrib.BackColor = System.Drawing.Color.MediumTurquoise
        Me.btnCCDistrib.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCCDistrib.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnCCDistrib.FlatAppearance.BorderSize = 0
        Me.btnCCDistrib.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCCDistrib.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCCDistrib.Location = New System.Drawing.Point(6, 181)
        Me.btnCCDistrib.Name = "btnCCDistrib"
        Me.btnCCDistrib.Size = New System.Drawing.Size(94, 23)
        Me.btnCCDistrib.TabIndex = 53
        Me.btnCCDistrib.TabStop = False
        Me.btnCCDistrib.Tag = ""
        Me.btnCCDistrib.Text = "distribuc.múltiple"
        Me.btnCCDistrib.UseVisualStyleBackColor = False
        '
        'lblCtrlReturnCentr
        '
        Me.lblCtrlReturnCentr.AutoSize = True
        Me.lblCtrlReturnCentr.ForeColor = System.Drawing.Color.Teal
        Me.lblCtrlReturnCentr.Location = New System.Drawing.Point(15, 140)
        Me.lblCtrlReturnCentr.Name = "lblCtrlReturnCentr"
        Me.lblCtrlReturnCentr.Size = New System.Drawing.Size(89, 13)
        Me.lblCtrlReturnCentr.TabIndex = 3
        Me.lblCtrlReturnCentr.Text = "lblCtrlReturnCentr"
        Me.lblCtrlReturnCentr.Visible = False
        '
        'lblNomCentre
        '
        Me.lblNomCentre.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCentre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNomCentre.Location = New System.Drawing.Point(125, 120)
        Me.lblNomCentre.Name = "lblNomCentre"
        Me.lblNomCentre.Size = New System.Drawing.Size(397, 30)
        Me.lblNomCentre.TabIndex = 2
        Me.lblNomCentre.Tag = ""
        Me.lblNomCentre.Text = "lblNomCentre"
        '
        'btnTriaCentreCost
        '
        Me.btnTriaCentreCost.AutoSize = True
        Me.btnTriaCentreCost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreCost.Image = CType(resources.GetObject("btnTriaCentreCost.Image"), System.Drawing.Image)
        Me.btnTriaCentreCost.Location = New System.Drawing.Point(97, 115)
        Me.btnTriaCentreCost.Name = "btnTriaCentreCost"
        Me.btnTriaCentreCost.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreCost.TabIndex = 1
        Me.btnTriaCentreCost.TabStop = False
        Me.btnTriaCentreCost.UseVisualStyleBackColor = True
        '
        'txtAsdCentreCost
        '
        Me.txtAsdCentreCost.Location = New System.Drawing.Point(14, 117)
        Me.txtAsdCentreCost.MaxLength = 9
        Me.txtAsdCentreCost.Name = "txtAsdCentreCost"
        Me.txtAsdCentreCost.Size = New System.Drawing.Size(71, 20)
        Me.txtAsdCentreCost.TabIndex = 52
        '
        'chkAsdVerificat
        '
        Me.chkAsdVerificat.AutoSize = True
        Me.chkAsdVerificat.Location = New System.Drawing.Point(633, 216)
        Me.chkAsdVerificat.Name = "chkAsdVerificat"
        Me.chkAsdVerificat.Size = New System.Drawing.Size(15, 14)
        Me.chkAsdVerificat.TabIndex = 33
        Me.chkAsdVerificat.TabStop = False
        Me.chkAsdVerificat.Tag = ""
        Me.chkAsdVerificat.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(542, 216)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 18)
        Me.Label10.TabIndex = 32
        Me.Label10.Tag = "3500.011"
        Me.Label10.Text = "Verificació :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(470, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 18)
        Me.Label11.TabIndex = 2
        Me.Label11.Tag = "25.003"
        Me.Label11.Text = "Id :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAsdIdDet
        '
        Me.lblAsdIdDet.AutoSize = True
        Me.lblAsdIdDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblAsdIdDet.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblAsdIdDet.Location = New System.Drawing.Point(550, 0)
        Me.lblAsdIdDet.Name = "lblAsdIdDet"
        Me.lblAsdIdDet.Size = New System.Drawing.Size(72, 13)
        Me.lblAsdIdDet.TabIndex = 5
        Me.lblAsdIdDet.Text = "lblAsdIdDet"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label13.Location = New System.Drawing.Point(542, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(10, 14)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "/"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAscIdCap
        '
        Me.lblAscIdCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblAscIdCap.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblAscIdCap.Location = New System.Drawing.Point(497, 0)
        Me.lblAscIdCap.Name = "lblAscIdCap"
        Me.lblAscIdCap.Size = New System.Drawing.Size(48, 14)
        Me.lblAscIdCap.TabIndex = 3
        Me.lblAscIdCap.Text = "lblAscIdCap"
        '
        'txtAsdCompte
        '
        Me.txtAsdCompte.Location = New System.Drawing.Point(96, 55)
        Me.txtAsdCompte.MaxLength = 9
        Me.txtAsdCompte.Name = "txtAsdCompte"
        Me.txtAsdCompte.Size = New System.Drawing.Size(71, 20)
        Me.txtAsdCompte.TabIndex = 12
        '
        'txtAsdDescripció
        '
        Me.txtAsdDescripció.Location = New System.Drawing.Point(96, 115)
        Me.txtAsdDescripció.MaxLength = 35
        Me.txtAsdDescripció.Name = "txtAsdDescripció"
        Me.txtAsdDescripció.Size = New System.Drawing.Size(252, 20)
        Me.txtAsdDescripció.TabIndex = 19
        '
        'txtAsdControl
        '
        Me.txtAsdControl.Location = New System.Drawing.Point(96, 169)
        Me.txtAsdControl.MaxLength = 60
        Me.txtAsdControl.Name = "txtAsdControl"
        Me.txtAsdControl.Size = New System.Drawing.Size(252, 20)
        Me.txtAsdControl.TabIndex = 26
        '
        'lblNomCompte
        '
        Me.lblNomCompte.AutoSize = True
        Me.lblNomCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCompte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNomCompte.Location = New System.Drawing.Point(198, 58)
        Me.lblNomCompte.Name = "lblNomCompte"
        Me.lblNomCompte.Size = New System.Drawing.Size(87, 13)
        Me.lblNomCompte.TabIndex = 14
        Me.lblNomCompte.Tag = ""
        Me.lblNomCompte.Text = "lblNomCompte"
        '
        'lblCtrlReturnCm
        '
        Me.lblCtrlReturnCm.AutoSize = True
        Me.lblCtrlReturnCm.ForeColor = System.Drawing.Color.Teal
        Me.lblCtrlReturnCm.Location = New System.Drawing.Point(93, 81)
        Me.lblCtrlReturnCm.Name = "lblCtrlReturnCm"
        Me.lblCtrlReturnCm.Size = New System.Drawing.Size(79, 13)
        Me.lblCtrlReturnCm.TabIndex = 15
        Me.lblCtrlReturnCm.Text = "lblCtrlReturnCm"
        Me.lblCtrlReturnCm.Visible = False
        '
        'lblCtrlReturnDesc
        '
        Me.lblCtrlReturnDesc.AutoSize = True
        Me.lblCtrlReturnDesc.ForeColor = System.Drawing.Color.Teal
        Me.lblCtrlReturnDesc.Location = New System.Drawing.Point(93, 141)
        Me.lblCtrlReturnDesc.Name = "lblCtrlReturnDesc"
        Me.lblCtrlReturnDesc.Size = New System.Drawing.Size(89, 13)
        Me.lblCtrlReturnDesc.TabIndex = 20
        Me.lblCtrlReturnDesc.Text = "lblCtrlReturnDesc"
        Me.lblCtrlReturnDesc.Visible = False
        '
        'lblCtrlReturnC
        '
        Me.lblCtrlReturnC.AutoSize = True
        Me.lblCtrlReturnC.ForeColor = System.Drawing.Color.Teal
        Me.lblCtrlReturnC.Location = New System.Drawing.Point(93, 194)
        Me.lblCtrlReturnC.Name = "lblCtrlReturnC"
        Me.lblCtrlReturnC.Size = New System.Drawing.Size(71, 13)
        Me.lblCtrlReturnC.TabIndex = 27
        Me.lblCtrlReturnC.Text = "lblCtrlReturnC"
        Me.lblCtrlReturnC.Visible = False
        '
        'btnExtracte
        '
        Me.btnExtracte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExtracte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnExtracte.Location = New System.Drawing.Point(645, 80)
        Me.btnExtracte.Name = "btnExtracte"
        Me.btnExtracte.Size = New System.Drawing.Size(85, 34)
        Me.btnExtracte.TabIndex = 39
        Me.btnExtracte.Tag = "3500.002"
        Me.btnExtracte.Text = "e&xtracte de moviments"
        Me.btnExtracte.UseVisualStyleBackColor = False
        '
        'btnVencimCobr
        '
        Me.btnVencimCobr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVencimCobr.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnVencimCobr.Location = New System.Drawing.Point(645, 113)
        Me.btnVencimCobr.Name = "btnVencimCobr"
        Me.btnVencimCobr.Size = New System.Drawing.Size(85, 34)
        Me.btnVencimCobr.TabIndex = 40
        Me.btnVencimCobr.Tag = "1019"
        Me.btnVencimCobr.Text = "efectes a &Cobrar"
        Me.btnVencimCobr.UseVisualStyleBackColor = False
        '
        'btnVencimPaga
        '
        Me.btnVencimPaga.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVencimPaga.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnVencimPaga.Location = New System.Drawing.Point(645, 147)
        Me.btnVencimPaga.Name = "btnVencimPaga"
        Me.btnVencimPaga.Size = New System.Drawing.Size(85, 34)
        Me.btnVencimPaga.TabIndex = 41
        Me.btnVencimPaga.Tag = "1020"
        Me.btnVencimPaga.Text = "efectes a &Pagar"
        Me.btnVencimPaga.UseVisualStyleBackColor = False
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSortir.Location = New System.Drawing.Point(614, 534)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(108, 50)
        Me.btnSortir.TabIndex = 37
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'grpDivisa
        '
        Me.grpDivisa.Controls.Add(Me.lblDivisaDescripció)
        Me.grpDivisa.Controls.Add(Me.lblDIV)
        Me.grpDivisa.Controls.Add(Me.lblCanviInv)
        Me.grpDivisa.Controls.Add(Me.txtCanviInv)
        Me.grpDivisa.Controls.Add(Me.lblCanvi)
        Me.grpDivisa.Controls.Add(Me.txtAsdImportDivisa)
        Me.grpDivisa.Controls.Add(Me.Label17)
        Me.grpDivisa.Controls.Add(Me.optImportEur)
        Me.grpDivisa.Controls.Add(Me.optCanvi)
        Me.grpDivisa.Controls.Add(Me.optImportDiv)
        Me.grpDivisa.Controls.Add(Me.Label16)
        Me.grpDivisa.Controls.Add(Me.Label12)
        Me.grpDivisa.Controls.Add(Me.btnTriaDivisa)
        Me.grpDivisa.Controls.Add(Me.txtAsdIdDivisa)
        Me.grpDivisa.Controls.Add(Me.txtCanvi)
        Me.grpDivisa.Controls.Add(Me.lblImpDivisa)
        Me.grpDivisa.Controls.Add(Me.txtImportEuros)
        Me.grpDivisa.Controls.Add(Me.Label14)
        Me.grpDivisa.Controls.Add(Me.Label15)
        Me.grpDivisa.Location = New System.Drawing.Point(335, 254)
        Me.grpDivisa.Name = "grpDivisa"
        Me.grpDivisa.Size = New System.Drawing.Size(393, 105)
        Me.grpDivisa.TabIndex = 35
        Me.grpDivisa.TabStop = False
        Me.grpDivisa.Visible = False
        '
        'lblDivisaDescripció
        '
        Me.lblDivisaDescripció.AutoSize = True
        Me.lblDivisaDescripció.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDivisaDescripció.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDivisaDescripció.Location = New System.Drawing.Point(162, 19)
        Me.lblDivisaDescripció.Name = "lblDivisaDescripció"
        Me.lblDivisaDescripció.Size = New System.Drawing.Size(11, 13)
        Me.lblDivisaDescripció.TabIndex = 4
        Me.lblDivisaDescripció.Tag = ""
        Me.lblDivisaDescripció.Text = "-"
        '
        'lblDIV
        '
        Me.lblDIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDIV.ForeColor = System.Drawing.Color.Navy
        Me.lblDIV.Location = New System.Drawing.Point(182, 38)
        Me.lblDIV.Name = "lblDIV"
        Me.lblDIV.Size = New System.Drawing.Size(44, 18)
        Me.lblDIV.TabIndex = 8
        Me.lblDIV.Tag = ""
        Me.lblDIV.Text = "DIV"
        Me.lblDIV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCanviInv
        '
        Me.lblCanviInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblCanviInv.ForeColor = System.Drawing.Color.Navy
        Me.lblCanviInv.Location = New System.Drawing.Point(316, 61)
        Me.lblCanviInv.Name = "lblCanviInv"
        Me.lblCanviInv.Size = New System.Drawing.Size(44, 18)
        Me.lblCanviInv.TabIndex = 14
        Me.lblCanviInv.Tag = ""
        Me.lblCanviInv.Text = "€ / DIV"
        Me.lblCanviInv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCanviInv
        '
        Me.txtCanviInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCanviInv.Location = New System.Drawing.Point(232, 59)
        Me.txtCanviInv.Name = "txtCanviInv"
        Me.txtCanviInv.Size = New System.Drawing.Size(81, 20)
        Me.txtCanviInv.TabIndex = 13
        '
        'lblCanvi
        '
        Me.lblCanvi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblCanvi.ForeColor = System.Drawing.Color.Navy
        Me.lblCanvi.Location = New System.Drawing.Point(182, 61)
        Me.lblCanvi.Name = "lblCanvi"
        Me.lblCanvi.Size = New System.Drawing.Size(44, 18)
        Me.lblCanvi.TabIndex = 12
        Me.lblCanvi.Tag = ""
        Me.lblCanvi.Text = "DIV / €"
        Me.lblCanvi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAsdImportDivisa
        '
        Me.txtAsdImportDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAsdImportDivisa.Location = New System.Drawing.Point(93, 38)
        Me.txtAsdImportDivisa.MaxLength = 13
        Me.txtAsdImportDivisa.Name = "txtAsdImportDivisa"
        Me.txtAsdImportDivisa.Size = New System.Drawing.Size(86, 20)
        Me.txtAsdImportDivisa.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(27, 38)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 18)
        Me.Label17.TabIndex = 6
        Me.Label17.Tag = ""
        Me.Label17.Text = "Imp. Divisa :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optImportEur
        '
        Me.optImportEur.AutoSize = True
        Me.optImportEur.Checked = True
        Me.optImportEur.Location = New System.Drawing.Point(14, 86)
        Me.optImportEur.Name = "optImportEur"
        Me.optImportEur.Size = New System.Drawing.Size(14, 13)
        Me.optImportEur.TabIndex = 15
        Me.optImportEur.TabStop = True
        Me.optImportEur.UseVisualStyleBackColor = True
        '
        'optCanvi
        '
        Me.optCanvi.AutoSize = True
        Me.optCanvi.Location = New System.Drawing.Point(14, 64)
        Me.optCanvi.Name = "optCanvi"
        Me.optCanvi.Size = New System.Drawing.Size(14, 13)
        Me.optCanvi.TabIndex = 9
        Me.optCanvi.UseVisualStyleBackColor = True
        '
        'optImportDiv
        '
        Me.optImportDiv.AutoSize = True
        Me.optImportDiv.Location = New System.Drawing.Point(14, 41)
        Me.optImportDiv.Name = "optImportDiv"
        Me.optImportDiv.Size = New System.Drawing.Size(14, 13)
        Me.optImportDiv.TabIndex = 5
        Me.optImportDiv.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 18)
        Me.Label16.TabIndex = 0
        Me.Label16.Tag = ""
        Me.Label16.Text = "Calcular"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(50, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 18)
        Me.Label12.TabIndex = 1
        Me.Label12.Tag = ""
        Me.Label12.Text = "Divisa :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaDivisa
        '
        Me.btnTriaDivisa.AutoSize = True
        Me.btnTriaDivisa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaDivisa.Image = CType(resources.GetObject("btnTriaDivisa.Image"), System.Drawing.Image)
        Me.btnTriaDivisa.Location = New System.Drawing.Point(135, 14)
        Me.btnTriaDivisa.Name = "btnTriaDivisa"
        Me.btnTriaDivisa.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaDivisa.TabIndex = 3
        Me.btnTriaDivisa.TabStop = False
        Me.btnTriaDivisa.UseVisualStyleBackColor = True
        '
        'txtAsdIdDivisa
        '
        Me.txtAsdIdDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAsdIdDivisa.Location = New System.Drawing.Point(98, 15)
        Me.txtAsdIdDivisa.Name = "txtAsdIdDivisa"
        Me.txtAsdIdDivisa.ReadOnly = True
        Me.txtAsdIdDivisa.Size = New System.Drawing.Size(35, 20)
        Me.txtAsdIdDivisa.TabIndex = 2
        '
        'txtCanvi
        '
        Me.txtCanvi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCanvi.Location = New System.Drawing.Point(93, 59)
        Me.txtCanvi.Name = "txtCanvi"
        Me.txtCanvi.Size = New System.Drawing.Size(86, 20)
        Me.txtCanvi.TabIndex = 11
        '
        'lblImpDivisa
        '
        Me.lblImpDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpDivisa.ForeColor = System.Drawing.Color.Navy
        Me.lblImpDivisa.Location = New System.Drawing.Point(27, 61)
        Me.lblImpDivisa.Name = "lblImpDivisa"
        Me.lblImpDivisa.Size = New System.Drawing.Size(68, 18)
        Me.lblImpDivisa.TabIndex = 10
        Me.lblImpDivisa.Tag = "33.001"
        Me.lblImpDivisa.Text = "Canvi :"
        Me.lblImpDivisa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImportEuros
        '
        Me.txtImportEuros.Location = New System.Drawing.Point(93, 81)
        Me.txtImportEuros.MaxLength = 13
        Me.txtImportEuros.Name = "txtImportEuros"
        Me.txtImportEuros.Size = New System.Drawing.Size(86, 20)
        Me.txtImportEuros.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(182, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 18)
        Me.Label14.TabIndex = 18
        Me.Label14.Tag = ""
        Me.Label14.Text = "€"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(32, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 18)
        Me.Label15.TabIndex = 16
        Me.Label15.Tag = "11.001"
        Me.Label15.Text = "Import :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpEuroDivisa
        '
        Me.grpEuroDivisa.Controls.Add(Me.optDivisa)
        Me.grpEuroDivisa.Controls.Add(Me.optEuro)
        Me.grpEuroDivisa.Location = New System.Drawing.Point(3, 254)
        Me.grpEuroDivisa.Name = "grpEuroDivisa"
        Me.grpEuroDivisa.Size = New System.Drawing.Size(53, 50)
        Me.grpEuroDivisa.TabIndex = 50
        Me.grpEuroDivisa.TabStop = False
        '
        'optDivisa
        '
        Me.optDivisa.AutoSize = True
        Me.optDivisa.Location = New System.Drawing.Point(4, 26)
        Me.optDivisa.Name = "optDivisa"
        Me.optDivisa.Size = New System.Drawing.Size(43, 17)
        Me.optDivisa.TabIndex = 1
        Me.optDivisa.Text = "$,..."
        Me.optDivisa.UseVisualStyleBackColor = True
        '
        'optEuro
        '
        Me.optEuro.AutoSize = True
        Me.optEuro.Checked = True
        Me.optEuro.Location = New System.Drawing.Point(4, 9)
        Me.optEuro.Name = "optEuro"
        Me.optEuro.Size = New System.Drawing.Size(31, 17)
        Me.optEuro.TabIndex = 0
        Me.optEuro.Text = "€"
        Me.optEuro.UseVisualStyleBackColor = True
        '
        'lblAsdnNota
        '
        Me.lblAsdnNota.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblAsdnNota.Location = New System.Drawing.Point(353, 115)
        Me.lblAsdnNota.Name = "lblAsdnNota"
        Me.lblAsdnNota.Size = New System.Drawing.Size(279, 46)
        Me.lblAsdnNota.TabIndex = 24
        Me.lblAsdnNota.Text = "Label21"
        '
        'btnNota1
        '
        Me.btnNota1.AutoSize = True
        Me.btnNota1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNota1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnNota1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnNota1.FlatAppearance.BorderSize = 0
        Me.btnNota1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNota1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNota1.Location = New System.Drawing.Point(356, 91)
        Me.btnNota1.Name = "btnNota1"
        Me.btnNota1.Size = New System.Drawing.Size(94, 23)
        Me.btnNota1.TabIndex = 21
        Me.btnNota1.TabStop = False
        Me.btnNota1.Tag = ""
        Me.btnNota1.Text = "Nota / Docum."
        Me.btnNota1.UseVisualStyleBackColor = False
        '
        'btnNota0
        '
        Me.btnNota0.AutoSize = True
        Me.btnNota0.BackColor = System.Drawing.Color.White
        Me.btnNota0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnNota0.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnNota0.FlatAppearance.BorderSize = 0
        Me.btnNota0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNota0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNota0.Location = New System.Drawing.Point(376, 91)
        Me.btnNota0.Name = "btnNota0"
        Me.btnNota0.Size = New System.Drawing.Size(94, 23)
        Me.btnNota0.TabIndex = 22
        Me.btnNota0.TabStop = False
        Me.btnNota0.Tag = ""
        Me.btnNota0.Text = "Nota / Docum."
        Me.btnNota0.UseVisualStyleBackColor = False
        '
        'btnNotaAnt
        '
        Me.btnNotaAnt.AutoSize = True
        Me.btnNotaAnt.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnNotaAnt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnNotaAnt.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnNotaAnt.FlatAppearance.BorderSize = 0
        Me.btnNotaAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNotaAnt.Location = New System.Drawing.Point(476, 91)
        Me.btnNotaAnt.Name = "btnNotaAnt"
        Me.btnNotaAnt.Size = New System.Drawing.Size(38, 23)
        Me.btnNotaAnt.TabIndex = 23
        Me.btnNotaAnt.TabStop = False
        Me.btnNotaAnt.Text = "=ant"
        Me.btnNotaAnt.UseVisualStyleBackColor = False
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(173, 54)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 13
        Me.btnTriaCompte.TabStop = False
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'btnComptes
        '
        Me.btnComptes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnComptes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnComptes.Location = New System.Drawing.Point(645, 47)
        Me.btnComptes.Name = "btnComptes"
        Me.btnComptes.Size = New System.Drawing.Size(85, 34)
        Me.btnComptes.TabIndex = 38
        Me.btnComptes.Tag = "1011"
        Me.btnComptes.Text = "Pla de comptes"
        Me.btnComptes.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(353, 169)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(91, 18)
        Me.Label20.TabIndex = 55
        Me.Label20.Tag = "Ref. document{ES} Ref. documento"
        Me.Label20.Text = "Ref. document:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAsdRefDocument
        '
        Me.txtAsdRefDocument.Location = New System.Drawing.Point(356, 187)
        Me.txtAsdRefDocument.MaxLength = 60
        Me.txtAsdRefDocument.Name = "txtAsdRefDocument"
        Me.txtAsdRefDocument.Size = New System.Drawing.Size(252, 20)
        Me.txtAsdRefDocument.TabIndex = 27
        '
        'lblCtrlReturnRD
        '
        Me.lblCtrlReturnRD.AutoSize = True
        Me.lblCtrlReturnRD.ForeColor = System.Drawing.Color.Teal
        Me.lblCtrlReturnRD.Location = New System.Drawing.Point(362, 210)
        Me.lblCtrlReturnRD.Name = "lblCtrlReturnRD"
        Me.lblCtrlReturnRD.Size = New System.Drawing.Size(80, 13)
        Me.lblCtrlReturnRD.TabIndex = 56
        Me.lblCtrlReturnRD.Text = "lblCtrlReturnRD"
        Me.lblCtrlReturnRD.Visible = False
        '
        'btnComptaAnt
        '
        Me.btnComptaAnt.AutoSize = True
        Me.btnComptaAnt.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnComptaAnt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnComptaAnt.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnComptaAnt.FlatAppearance.BorderSize = 0
        Me.btnComptaAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComptaAnt.Location = New System.Drawing.Point(44, 76)
        Me.btnComptaAnt.Name = "btnComptaAnt"
        Me.btnComptaAnt.Size = New System.Drawing.Size(38, 23)
        Me.btnComptaAnt.TabIndex = 57
        Me.btnComptaAnt.TabStop = False
        Me.btnComptaAnt.Text = "=ant"
        Me.btnComptaAnt.UseVisualStyleBackColor = False
        '
        'btnDescAnt
        '
        Me.btnDescAnt.AutoSize = True
        Me.btnDescAnt.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnDescAnt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDescAnt.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnDescAnt.FlatAppearance.BorderSize = 0
        Me.btnDescAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDescAnt.Location = New System.Drawing.Point(44, 131)
        Me.btnDescAnt.Name = "btnDescAnt"
        Me.btnDescAnt.Size = New System.Drawing.Size(38, 23)
        Me.btnDescAnt.TabIndex = 58
        Me.btnDescAnt.TabStop = False
        Me.btnDescAnt.Text = "=ant"
        Me.btnDescAnt.UseVisualStyleBackColor = False
        '
        'btnControlAnt
        '
        Me.btnControlAnt.AutoSize = True
        Me.btnControlAnt.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnControlAnt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnControlAnt.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnControlAnt.FlatAppearance.BorderSize = 0
        Me.btnControlAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnControlAnt.Location = New System.Drawing.Point(44, 189)
        Me.btnControlAnt.Name = "btnControlAnt"
        Me.btnControlAnt.Size = New System.Drawing.Size(38, 23)
        Me.btnControlAnt.TabIndex = 59
        Me.btnControlAnt.TabStop = False
        Me.btnControlAnt.Text = "=ant"
        Me.btnControlAnt.UseVisualStyleBackColor = False
        '
        'btnAsdRefDocAnt
        '
        Me.btnAsdRefDocAnt.AutoSize = True
        Me.btnAsdRefDocAnt.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnAsdRefDocAnt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAsdRefDocAnt.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnAsdRefDocAnt.FlatAppearance.BorderSize = 0
        Me.btnAsdRefDocAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAsdRefDocAnt.Location = New System.Drawing.Point(449, 163)
        Me.btnAsdRefDocAnt.Name = "btnAsdRefDocAnt"
        Me.btnAsdRefDocAnt.Size = New System.Drawing.Size(38, 23)
        Me.btnAsdRefDocAnt.TabIndex = 60
        Me.btnAsdRefDocAnt.TabStop = False
        Me.btnAsdRefDocAnt.Text = "=ant"
        Me.btnAsdRefDocAnt.UseVisualStyleBackColor = False
        '
        'frmAssentamentEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 596)
        Me.Controls.Add(Me.btnAsdRefDocAnt)
        Me.Controls.Add(Me.btnControlAnt)
        Me.Controls.Add(Me.btnDescAnt)
        Me.Controls.Add(Me.btnComptaAnt)
        Me.Controls.Add(Me.lblCtrlReturnRD)
        Me.Controls.Add(Me.txtAsdRefDocument)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.btnComptes)
        Me.Controls.Add(Me.btnNotaAnt)
        Me.Controls.Add(Me.btnNota0)
        Me.Controls.Add(Me.btnNota1)
        Me.Controls.Add(Me.lblAsdnNota)
        Me.Controls.Add(Me.grpEuroDivisa)
        Me.Controls.Add(Me.grpDivisa)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.btnVencimPaga)
        Me.Controls.Add(Me.btnVencimCobr)
        Me.Controls.Add(Me.btnExtracte)
        Me.Controls.Add(Me.btnDH)
        Me.Controls.Add(Me.lblEspai)
        Me.Controls.Add(Me.txtAsdDH)
        Me.Controls.Add(Me.lblCtrlReturnC)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblCtrlReturnDesc)
        Me.Controls.Add(Me.lblCtrlReturnCm)
        Me.Controls.Add(Me.lblNomCompte)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.txtAsdControl)
        Me.Controls.Add(Me.txtAsdDescripció)
        Me.Controls.Add(Me.txtAsdCompte)
        Me.Controls.Add(Me.lblAsdIdDet)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblAscIdCap)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.chkAsdVerificat)
        Me.Controls.Add(Me.grpCentreCost)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblLínia)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblSaldo)
        Me.Controls.Add(Me.lblNúmero)
        Me.Controls.Add(Me.lblDiari)
        Me.Controls.Add(Me.grpEuros)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.label0)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(750, 635)
        Me.Name = "frmAssentamentEdit"
        Me.Tag = "1360"
        Me.Text = "Modificació d'una línia d'assentament"
        Me.grpEuros.ResumeLayout(False)
        Me.grpEuros.PerformLayout()
        Me.grpCentreCost.ResumeLayout(False)
        Me.grpCentreCost.PerformLayout()
        Me.grpDivisa.ResumeLayout(False)
        Me.grpDivisa.PerformLayout()
        Me.grpEuroDivisa.ResumeLayout(False)
        Me.grpEuroDivisa.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
