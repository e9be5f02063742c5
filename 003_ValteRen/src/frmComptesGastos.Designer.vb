Partial Class frmComptesGastos
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComptesGastos))
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.txtSeguretatSocial = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSousISalaris = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtArrendamentServeis = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtArrendamentsICanonsImmobles = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtArrendamentsICanonsEquips = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSuministres = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPrimaAssegurances = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCompraBensIAltresServeis = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAprovisionament = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPublicitat = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTreballsRealitzatsAltresEmpreses = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAmortitzacioImmobilitzatMaterial = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtServeisProfessionalsIndependents = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAltresTributs = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtReparacionsIConservacio = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtAjudes = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtViatgesIEstancies = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtInversio = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pnlCompteSousISalaris = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesSousISalaris = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteSousISalaris = New System.Windows.Forms.Button()
        Me.chkListBoxComptesSousISalaris = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteSeguretatSocial = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesSeguretatSocial = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteSeguretatSocial = New System.Windows.Forms.Button()
        Me.chkListBoxComptesSeguretatSocial = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteArrendamentServeis = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesArrendamentServeis = New System.Windows.Forms.CheckBox()
        Me.btnGuardaeCompteArrendamentServeis = New System.Windows.Forms.Button()
        Me.chkListBoxComptesArrendamentServeis = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteArrendamentsICanonsImmobles = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesArrendamentsICanonsImmobles = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteArrendamentsICanonsImmobles = New System.Windows.Forms.Button()
        Me.chkListBoxComptesArrendamentsICanonsImmobles = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteArrendamentsICanonsEquips = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesArrendamentsICanonsEquips = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteArrendamentsICanonsEquips = New System.Windows.Forms.Button()
        Me.chkListBoxComptesArrendamentsiCanonsEquips = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteSuministres = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesSuministres = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteSuministres = New System.Windows.Forms.Button()
        Me.chkListBoxComptesSuministres = New System.Windows.Forms.CheckedListBox()
        Me.pnlComptePrimaAssegurances = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesPrimaAssegurances = New System.Windows.Forms.CheckBox()
        Me.btnGuardarComptePrimaAssegurances = New System.Windows.Forms.Button()
        Me.chkListBoxComptesPrimaAssegurances = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteCompraBensIAltresServeis = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesCompraBensIAltresServeis = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteCompraBensIAltresServeis = New System.Windows.Forms.Button()
        Me.chkListBoxComptesCompraBensIAltresServeis = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteAprovisionament = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesAprovisionament = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteAprovisionament = New System.Windows.Forms.Button()
        Me.chkListBoxComptesAprovisionament = New System.Windows.Forms.CheckedListBox()
        Me.pnlComptePublicitat = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesPublicitat = New System.Windows.Forms.CheckBox()
        Me.btnGuardarComptePublicitat = New System.Windows.Forms.Button()
        Me.chkListBoxComptesPublicitat = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteTreballsRealitzatsAltresEmpreses = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses = New System.Windows.Forms.Button()
        Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteAmortitzacioImmobilitzatMaterial = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial = New System.Windows.Forms.Button()
        Me.chkListBoxComptesAmortitzacioImmobilitzatMaterial = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteServeisProfessionalsIndependents = New System.Windows.Forms.Panel()
        Me.btnGuardarCompteServeisProfessionalsIndependents = New System.Windows.Forms.Button()
        Me.chkListBoxComptesServeisProfessionalsIndependents = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteAltresTributs = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesAltresTributs = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteAltresTributs = New System.Windows.Forms.Button()
        Me.chkListBoxComptesAltresTributs = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteReparacionsIConservacio = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesReparacionsIConservacio = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteReparacionsIConservacio = New System.Windows.Forms.Button()
        Me.chkListBoxComptesReparacionsIConservacio = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteAjudes = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesAjudes = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteAjudes = New System.Windows.Forms.Button()
        Me.chkListBoxComptesAjudes = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteViatgesIEstancies = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesViatgesIEstancies = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteViatgesIEstancies = New System.Windows.Forms.Button()
        Me.chkListBoxComptesViatgesIEstancies = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteInversio = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesInversio = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteInversio = New System.Windows.Forms.Button()
        Me.chkListBoxComptesInversio = New System.Windows.Forms.CheckedListBox()
        Me.btnFiltratgeMultipleCompteInversio = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteViatgesIEstancies = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteAjudes = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteAltresTributs = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleComptePublicitat = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteAprovisionament = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleComptePrimaAssegurances = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteSuministres = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteArrendamentServeis = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteSeguretatSocial = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteSousISalaris = New System.Windows.Forms.Button()
        Me.btnTriaCompteInversio = New System.Windows.Forms.Button()
        Me.btnTriaCompteViatgesIEstancies = New System.Windows.Forms.Button()
        Me.btnTriaCompteAjudes = New System.Windows.Forms.Button()
        Me.btnTriaCompteReparacionsIConservacio = New System.Windows.Forms.Button()
        Me.btnTriaCompteAltresTributs = New System.Windows.Forms.Button()
        Me.btnTriaCompteServeisProfessionalsIndependents = New System.Windows.Forms.Button()
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial = New System.Windows.Forms.Button()
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses = New System.Windows.Forms.Button()
        Me.btnTriaComptePublicitat = New System.Windows.Forms.Button()
        Me.btnTriaCompteAprovisionament = New System.Windows.Forms.Button()
        Me.btnTriaCompteCompraBensIAltresServeis = New System.Windows.Forms.Button()
        Me.btnTriaComptePrimaAssegurances = New System.Windows.Forms.Button()
        Me.btnTriaCompteSuministres = New System.Windows.Forms.Button()
        Me.btnTriaCompteArrendamentsICànonsEquips = New System.Windows.Forms.Button()
        Me.btnTriaCompteArrendamentsICànonsImmobles = New System.Windows.Forms.Button()
        Me.btnTriaCompteArrendamentServeis = New System.Windows.Forms.Button()
        Me.btnTriaCompteSeguretatSocial = New System.Windows.Forms.Button()
        Me.btnTriaCompteSousISalaris = New System.Windows.Forms.Button()
        Me.btnTriaPartida = New System.Windows.Forms.Button()
        Me.txtPartida = New System.Windows.Forms.TextBox()
        Me.lblAssignaPartida = New System.Windows.Forms.Label()
        Me.pnlCompteSousISalaris.SuspendLayout()
        Me.pnlCompteSeguretatSocial.SuspendLayout()
        Me.pnlCompteArrendamentServeis.SuspendLayout()
        Me.pnlCompteArrendamentsICanonsImmobles.SuspendLayout()
        Me.pnlCompteArrendamentsICanonsEquips.SuspendLayout()
        Me.pnlCompteSuministres.SuspendLayout()
        Me.pnlComptePrimaAssegurances.SuspendLayout()
        Me.pnlCompteCompraBensIAltresServeis.SuspendLayout()
        Me.pnlCompteAprovisionament.SuspendLayout()
        Me.pnlComptePublicitat.SuspendLayout()
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.SuspendLayout()
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.SuspendLayout()
        Me.pnlCompteServeisProfessionalsIndependents.SuspendLayout()
        Me.pnlCompteAltresTributs.SuspendLayout()
        Me.pnlCompteReparacionsIConservacio.SuspendLayout()
        Me.pnlCompteAjudes.SuspendLayout()
        Me.pnlCompteViatgesIEstancies.SuspendLayout()
        Me.pnlCompteInversio.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(351, 721)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 25)
        Me.btnAcceptar.TabIndex = 200
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'txtSeguretatSocial
        '
        Me.txtSeguretatSocial.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeguretatSocial.Location = New System.Drawing.Point(309, 70)
        Me.txtSeguretatSocial.MaxLength = 9
        Me.txtSeguretatSocial.Name = "txtSeguretatSocial"
        Me.txtSeguretatSocial.Size = New System.Drawing.Size(68, 21)
        Me.txtSeguretatSocial.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(-14, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(317, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Tag = "Seguretat Social{ES}Seguridad Social"
        Me.Label2.Text = "Seguretat Social"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSousISalaris
        '
        Me.txtSousISalaris.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSousISalaris.Location = New System.Drawing.Point(309, 43)
        Me.txtSousISalaris.MaxLength = 9
        Me.txtSousISalaris.Name = "txtSousISalaris"
        Me.txtSousISalaris.Size = New System.Drawing.Size(68, 21)
        Me.txtSousISalaris.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(-14, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(317, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Tag = "Sous i salaris{ES}Sueldos y salarios"
        Me.Label1.Text = "Sous i salaris"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtArrendamentServeis
        '
        Me.txtArrendamentServeis.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrendamentServeis.Location = New System.Drawing.Point(309, 97)
        Me.txtArrendamentServeis.MaxLength = 14
        Me.txtArrendamentServeis.Name = "txtArrendamentServeis"
        Me.txtArrendamentServeis.Size = New System.Drawing.Size(68, 21)
        Me.txtArrendamentServeis.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(-14, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(317, 17)
        Me.Label3.TabIndex = 17
        Me.Label3.Tag = "Arrendament de Serveis{ES}Arrendamiento de Servicios"
        Me.Label3.Text = "Arrendament de Serveis"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtArrendamentsICanonsImmobles
        '
        Me.txtArrendamentsICanonsImmobles.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrendamentsICanonsImmobles.Location = New System.Drawing.Point(309, 124)
        Me.txtArrendamentsICanonsImmobles.MaxLength = 15
        Me.txtArrendamentsICanonsImmobles.Name = "txtArrendamentsICanonsImmobles"
        Me.txtArrendamentsICanonsImmobles.Size = New System.Drawing.Size(68, 21)
        Me.txtArrendamentsICanonsImmobles.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(-14, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(317, 17)
        Me.Label4.TabIndex = 20
        Me.Label4.Tag = "Arrendaments i cànons (immobles){ES}Arrendamientos y cánones (inmuebles)"
        Me.Label4.Text = "Arrendaments i cànons (immobles)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtArrendamentsICanonsEquips
        '
        Me.txtArrendamentsICanonsEquips.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrendamentsICanonsEquips.Location = New System.Drawing.Point(309, 151)
        Me.txtArrendamentsICanonsEquips.MaxLength = 9
        Me.txtArrendamentsICanonsEquips.Name = "txtArrendamentsICanonsEquips"
        Me.txtArrendamentsICanonsEquips.Size = New System.Drawing.Size(68, 21)
        Me.txtArrendamentsICanonsEquips.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(-14, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(317, 17)
        Me.Label5.TabIndex = 23
        Me.Label5.Tag = "Arrendaments i cànons (equips){ES}Arrendamientos y cánones (equipos)"
        Me.Label5.Text = "Arrendaments i cànons (equips)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSuministres
        '
        Me.txtSuministres.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuministres.Location = New System.Drawing.Point(309, 178)
        Me.txtSuministres.MaxLength = 9
        Me.txtSuministres.Name = "txtSuministres"
        Me.txtSuministres.Size = New System.Drawing.Size(68, 21)
        Me.txtSuministres.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(-14, 182)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(317, 17)
        Me.Label6.TabIndex = 26
        Me.Label6.Tag = "Suministres{ES}Suministros"
        Me.Label6.Text = "Suministres"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrimaAssegurances
        '
        Me.txtPrimaAssegurances.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimaAssegurances.Location = New System.Drawing.Point(309, 205)
        Me.txtPrimaAssegurances.MaxLength = 9
        Me.txtPrimaAssegurances.Name = "txtPrimaAssegurances"
        Me.txtPrimaAssegurances.Size = New System.Drawing.Size(68, 21)
        Me.txtPrimaAssegurances.TabIndex = 30
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(-14, 209)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(317, 17)
        Me.Label7.TabIndex = 29
        Me.Label7.Tag = "Prima d'assegurances{ES}Prima de seguros"
        Me.Label7.Text = "Prima d'assegurances"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCompraBensIAltresServeis
        '
        Me.txtCompraBensIAltresServeis.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompraBensIAltresServeis.Location = New System.Drawing.Point(309, 232)
        Me.txtCompraBensIAltresServeis.MaxLength = 9
        Me.txtCompraBensIAltresServeis.Name = "txtCompraBensIAltresServeis"
        Me.txtCompraBensIAltresServeis.Size = New System.Drawing.Size(68, 21)
        Me.txtCompraBensIAltresServeis.TabIndex = 33
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(-14, 236)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(317, 17)
        Me.Label8.TabIndex = 32
        Me.Label8.Tag = "Compra de bens i altres serveis{ES}Compra de bienes y otros servicios"
        Me.Label8.Text = "Compra de bens i altres serveis"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAprovisionament
        '
        Me.txtAprovisionament.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAprovisionament.Location = New System.Drawing.Point(309, 258)
        Me.txtAprovisionament.MaxLength = 9
        Me.txtAprovisionament.Name = "txtAprovisionament"
        Me.txtAprovisionament.Size = New System.Drawing.Size(68, 21)
        Me.txtAprovisionament.TabIndex = 36
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(-14, 262)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(317, 17)
        Me.Label9.TabIndex = 35
        Me.Label9.Tag = "Aprovisionament{ES}Aprovisionamiento"
        Me.Label9.Text = "Aprovisionament"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(23, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 18)
        Me.Label10.TabIndex = 38
        Me.Label10.Tag = "Directes{ES}Directos"
        Me.Label10.Text = "Directes"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(23, 555)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 18)
        Me.Label11.TabIndex = 39
        Me.Label11.Tag = "Indirectes{ES}Indirectos"
        Me.Label11.Text = "Indirectes"
        '
        'txtPublicitat
        '
        Me.txtPublicitat.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPublicitat.Location = New System.Drawing.Point(309, 285)
        Me.txtPublicitat.MaxLength = 9
        Me.txtPublicitat.Name = "txtPublicitat"
        Me.txtPublicitat.Size = New System.Drawing.Size(68, 21)
        Me.txtPublicitat.TabIndex = 41
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(-14, 289)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(317, 17)
        Me.Label12.TabIndex = 40
        Me.Label12.Tag = "Publicitat{ES}Publicidad"
        Me.Label12.Text = "Publicitat"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTreballsRealitzatsAltresEmpreses
        '
        Me.txtTreballsRealitzatsAltresEmpreses.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTreballsRealitzatsAltresEmpreses.Location = New System.Drawing.Point(309, 312)
        Me.txtTreballsRealitzatsAltresEmpreses.MaxLength = 9
        Me.txtTreballsRealitzatsAltresEmpreses.Name = "txtTreballsRealitzatsAltresEmpreses"
        Me.txtTreballsRealitzatsAltresEmpreses.Size = New System.Drawing.Size(68, 21)
        Me.txtTreballsRealitzatsAltresEmpreses.TabIndex = 44
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(-14, 316)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(317, 17)
        Me.Label13.TabIndex = 43
        Me.Label13.Tag = "Treballs realitzats per altres empreses{ES}Trabajos realizados por otras empresas" & _
    ""
        Me.Label13.Text = "Treballs realitzats per altres empreses"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAmortitzacioImmobilitzatMaterial
        '
        Me.txtAmortitzacioImmobilitzatMaterial.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmortitzacioImmobilitzatMaterial.Location = New System.Drawing.Point(309, 339)
        Me.txtAmortitzacioImmobilitzatMaterial.MaxLength = 9
        Me.txtAmortitzacioImmobilitzatMaterial.Name = "txtAmortitzacioImmobilitzatMaterial"
        Me.txtAmortitzacioImmobilitzatMaterial.Size = New System.Drawing.Size(68, 21)
        Me.txtAmortitzacioImmobilitzatMaterial.TabIndex = 47
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(-14, 343)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(317, 17)
        Me.Label14.TabIndex = 46
        Me.Label14.Tag = "Amortització del immobilitzat material{ES}Amortización del inmovilizado material" & _
    ""
        Me.Label14.Text = "Amortització del immobilitzat material"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtServeisProfessionalsIndependents
        '
        Me.txtServeisProfessionalsIndependents.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServeisProfessionalsIndependents.Location = New System.Drawing.Point(309, 366)
        Me.txtServeisProfessionalsIndependents.MaxLength = 9
        Me.txtServeisProfessionalsIndependents.Name = "txtServeisProfessionalsIndependents"
        Me.txtServeisProfessionalsIndependents.Size = New System.Drawing.Size(68, 21)
        Me.txtServeisProfessionalsIndependents.TabIndex = 50
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(-14, 370)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(317, 17)
        Me.Label15.TabIndex = 49
        Me.Label15.Tag = "Serveis de professionals independents{ES}Servicios de profesionales independiente" & _
    "s"
        Me.Label15.Text = "Serveis de professionals independents"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAltresTributs
        '
        Me.txtAltresTributs.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltresTributs.Location = New System.Drawing.Point(309, 393)
        Me.txtAltresTributs.MaxLength = 9
        Me.txtAltresTributs.Name = "txtAltresTributs"
        Me.txtAltresTributs.Size = New System.Drawing.Size(68, 21)
        Me.txtAltresTributs.TabIndex = 53
        Me.txtAltresTributs.Tag = ""
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(-14, 397)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(317, 17)
        Me.Label16.TabIndex = 52
        Me.Label16.Tag = "Altres tributs{ES}Otros tributos"
        Me.Label16.Text = "Altres tributs"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtReparacionsIConservacio
        '
        Me.txtReparacionsIConservacio.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReparacionsIConservacio.Location = New System.Drawing.Point(309, 420)
        Me.txtReparacionsIConservacio.MaxLength = 9
        Me.txtReparacionsIConservacio.Name = "txtReparacionsIConservacio"
        Me.txtReparacionsIConservacio.Size = New System.Drawing.Size(68, 21)
        Me.txtReparacionsIConservacio.TabIndex = 56
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(-14, 424)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(317, 17)
        Me.Label17.TabIndex = 55
        Me.Label17.Tag = "Reparacions i conservació{ES}Reparaciones y conservación"
        Me.Label17.Text = "Reparacions i conservació"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAjudes
        '
        Me.txtAjudes.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAjudes.Location = New System.Drawing.Point(309, 447)
        Me.txtAjudes.MaxLength = 9
        Me.txtAjudes.Name = "txtAjudes"
        Me.txtAjudes.Size = New System.Drawing.Size(68, 21)
        Me.txtAjudes.TabIndex = 59
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(-14, 451)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(317, 17)
        Me.Label18.TabIndex = 58
        Me.Label18.Tag = "Ajudes{ES}Ayudas"
        Me.Label18.Text = "Ajudes"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtViatgesIEstancies
        '
        Me.txtViatgesIEstancies.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtViatgesIEstancies.Location = New System.Drawing.Point(309, 474)
        Me.txtViatgesIEstancies.MaxLength = 9
        Me.txtViatgesIEstancies.Name = "txtViatgesIEstancies"
        Me.txtViatgesIEstancies.Size = New System.Drawing.Size(68, 21)
        Me.txtViatgesIEstancies.TabIndex = 62
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(-14, 478)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(317, 17)
        Me.Label19.TabIndex = 61
        Me.Label19.Tag = "Viatges i estancies{ES}Viajes y estancias"
        Me.Label19.Text = "Viatges i estancies"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtInversio
        '
        Me.txtInversio.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInversio.Location = New System.Drawing.Point(309, 501)
        Me.txtInversio.MaxLength = 9
        Me.txtInversio.Name = "txtInversio"
        Me.txtInversio.Size = New System.Drawing.Size(68, 21)
        Me.txtInversio.TabIndex = 65
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(-14, 505)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(317, 17)
        Me.Label20.TabIndex = 64
        Me.Label20.Tag = "Inversió{ES}Inversión"
        Me.Label20.Text = "Inversió"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlCompteSousISalaris
        '
        Me.pnlCompteSousISalaris.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteSousISalaris.Controls.Add(Me.chkSeleccionaTotsComptesSousISalaris)
        Me.pnlCompteSousISalaris.Controls.Add(Me.btnGuardarCompteSousISalaris)
        Me.pnlCompteSousISalaris.Controls.Add(Me.chkListBoxComptesSousISalaris)
        Me.pnlCompteSousISalaris.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteSousISalaris.Location = New System.Drawing.Point(431, 43)
        Me.pnlCompteSousISalaris.Name = "pnlCompteSousISalaris"
        Me.pnlCompteSousISalaris.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteSousISalaris.TabIndex = 228
        '
        'chkSeleccionaTotsComptesSousISalaris
        '
        Me.chkSeleccionaTotsComptesSousISalaris.AutoSize = True
        Me.chkSeleccionaTotsComptesSousISalaris.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesSousISalaris.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesSousISalaris.Name = "chkSeleccionaTotsComptesSousISalaris"
        Me.chkSeleccionaTotsComptesSousISalaris.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesSousISalaris.TabIndex = 229
        Me.chkSeleccionaTotsComptesSousISalaris.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesSousISalaris.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteSousISalaris
        '
        Me.btnGuardarCompteSousISalaris.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteSousISalaris.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteSousISalaris.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteSousISalaris.Name = "btnGuardarCompteSousISalaris"
        Me.btnGuardarCompteSousISalaris.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteSousISalaris.TabIndex = 226
        Me.btnGuardarCompteSousISalaris.Tag = "Guardar"
        Me.btnGuardarCompteSousISalaris.Text = "Guardar"
        Me.btnGuardarCompteSousISalaris.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesSousISalaris
        '
        Me.chkListBoxComptesSousISalaris.FormattingEnabled = True
        Me.chkListBoxComptesSousISalaris.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesSousISalaris.Name = "chkListBoxComptesSousISalaris"
        Me.chkListBoxComptesSousISalaris.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesSousISalaris.TabIndex = 225
        '
        'pnlCompteSeguretatSocial
        '
        Me.pnlCompteSeguretatSocial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteSeguretatSocial.Controls.Add(Me.chkSeleccionaTotsComptesSeguretatSocial)
        Me.pnlCompteSeguretatSocial.Controls.Add(Me.btnGuardarCompteSeguretatSocial)
        Me.pnlCompteSeguretatSocial.Controls.Add(Me.chkListBoxComptesSeguretatSocial)
        Me.pnlCompteSeguretatSocial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteSeguretatSocial.Location = New System.Drawing.Point(431, 70)
        Me.pnlCompteSeguretatSocial.Name = "pnlCompteSeguretatSocial"
        Me.pnlCompteSeguretatSocial.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteSeguretatSocial.TabIndex = 229
        '
        'chkSeleccionaTotsComptesSeguretatSocial
        '
        Me.chkSeleccionaTotsComptesSeguretatSocial.AutoSize = True
        Me.chkSeleccionaTotsComptesSeguretatSocial.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesSeguretatSocial.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesSeguretatSocial.Name = "chkSeleccionaTotsComptesSeguretatSocial"
        Me.chkSeleccionaTotsComptesSeguretatSocial.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesSeguretatSocial.TabIndex = 229
        Me.chkSeleccionaTotsComptesSeguretatSocial.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesSeguretatSocial.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteSeguretatSocial
        '
        Me.btnGuardarCompteSeguretatSocial.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteSeguretatSocial.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteSeguretatSocial.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteSeguretatSocial.Name = "btnGuardarCompteSeguretatSocial"
        Me.btnGuardarCompteSeguretatSocial.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteSeguretatSocial.TabIndex = 226
        Me.btnGuardarCompteSeguretatSocial.Tag = "Guardar"
        Me.btnGuardarCompteSeguretatSocial.Text = "Guardar"
        Me.btnGuardarCompteSeguretatSocial.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesSeguretatSocial
        '
        Me.chkListBoxComptesSeguretatSocial.FormattingEnabled = True
        Me.chkListBoxComptesSeguretatSocial.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesSeguretatSocial.Name = "chkListBoxComptesSeguretatSocial"
        Me.chkListBoxComptesSeguretatSocial.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesSeguretatSocial.TabIndex = 225
        '
        'pnlCompteArrendamentServeis
        '
        Me.pnlCompteArrendamentServeis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteArrendamentServeis.Controls.Add(Me.chkSeleccionaTotsComptesArrendamentServeis)
        Me.pnlCompteArrendamentServeis.Controls.Add(Me.btnGuardaeCompteArrendamentServeis)
        Me.pnlCompteArrendamentServeis.Controls.Add(Me.chkListBoxComptesArrendamentServeis)
        Me.pnlCompteArrendamentServeis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteArrendamentServeis.Location = New System.Drawing.Point(431, 97)
        Me.pnlCompteArrendamentServeis.Name = "pnlCompteArrendamentServeis"
        Me.pnlCompteArrendamentServeis.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteArrendamentServeis.TabIndex = 230
        '
        'chkSeleccionaTotsComptesArrendamentServeis
        '
        Me.chkSeleccionaTotsComptesArrendamentServeis.AutoSize = True
        Me.chkSeleccionaTotsComptesArrendamentServeis.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesArrendamentServeis.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesArrendamentServeis.Name = "chkSeleccionaTotsComptesArrendamentServeis"
        Me.chkSeleccionaTotsComptesArrendamentServeis.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesArrendamentServeis.TabIndex = 263
        Me.chkSeleccionaTotsComptesArrendamentServeis.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesArrendamentServeis.UseVisualStyleBackColor = True
        '
        'btnGuardaeCompteArrendamentServeis
        '
        Me.btnGuardaeCompteArrendamentServeis.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardaeCompteArrendamentServeis.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardaeCompteArrendamentServeis.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardaeCompteArrendamentServeis.Name = "btnGuardaeCompteArrendamentServeis"
        Me.btnGuardaeCompteArrendamentServeis.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardaeCompteArrendamentServeis.TabIndex = 226
        Me.btnGuardaeCompteArrendamentServeis.Tag = "Guardar"
        Me.btnGuardaeCompteArrendamentServeis.Text = "Guardar"
        Me.btnGuardaeCompteArrendamentServeis.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesArrendamentServeis
        '
        Me.chkListBoxComptesArrendamentServeis.FormattingEnabled = True
        Me.chkListBoxComptesArrendamentServeis.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesArrendamentServeis.Name = "chkListBoxComptesArrendamentServeis"
        Me.chkListBoxComptesArrendamentServeis.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesArrendamentServeis.TabIndex = 225
        '
        'pnlCompteArrendamentsICanonsImmobles
        '
        Me.pnlCompteArrendamentsICanonsImmobles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteArrendamentsICanonsImmobles.Controls.Add(Me.chkSeleccionaTotsComptesArrendamentsICanonsImmobles)
        Me.pnlCompteArrendamentsICanonsImmobles.Controls.Add(Me.btnGuardarCompteArrendamentsICanonsImmobles)
        Me.pnlCompteArrendamentsICanonsImmobles.Controls.Add(Me.chkListBoxComptesArrendamentsICanonsImmobles)
        Me.pnlCompteArrendamentsICanonsImmobles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteArrendamentsICanonsImmobles.Location = New System.Drawing.Point(431, 124)
        Me.pnlCompteArrendamentsICanonsImmobles.Name = "pnlCompteArrendamentsICanonsImmobles"
        Me.pnlCompteArrendamentsICanonsImmobles.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteArrendamentsICanonsImmobles.TabIndex = 231
        '
        'chkSeleccionaTotsComptesArrendamentsICanonsImmobles
        '
        Me.chkSeleccionaTotsComptesArrendamentsICanonsImmobles.AutoSize = True
        Me.chkSeleccionaTotsComptesArrendamentsICanonsImmobles.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesArrendamentsICanonsImmobles.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesArrendamentsICanonsImmobles.Name = "chkSeleccionaTotsComptesArrendamentsICanonsImmobles"
        Me.chkSeleccionaTotsComptesArrendamentsICanonsImmobles.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesArrendamentsICanonsImmobles.TabIndex = 265
        Me.chkSeleccionaTotsComptesArrendamentsICanonsImmobles.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesArrendamentsICanonsImmobles.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteArrendamentsICanonsImmobles
        '
        Me.btnGuardarCompteArrendamentsICanonsImmobles.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteArrendamentsICanonsImmobles.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteArrendamentsICanonsImmobles.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteArrendamentsICanonsImmobles.Name = "btnGuardarCompteArrendamentsICanonsImmobles"
        Me.btnGuardarCompteArrendamentsICanonsImmobles.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteArrendamentsICanonsImmobles.TabIndex = 226
        Me.btnGuardarCompteArrendamentsICanonsImmobles.Tag = "Guardar"
        Me.btnGuardarCompteArrendamentsICanonsImmobles.Text = "Guardar"
        Me.btnGuardarCompteArrendamentsICanonsImmobles.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesArrendamentsICanonsImmobles
        '
        Me.chkListBoxComptesArrendamentsICanonsImmobles.FormattingEnabled = True
        Me.chkListBoxComptesArrendamentsICanonsImmobles.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesArrendamentsICanonsImmobles.Name = "chkListBoxComptesArrendamentsICanonsImmobles"
        Me.chkListBoxComptesArrendamentsICanonsImmobles.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesArrendamentsICanonsImmobles.TabIndex = 225
        '
        'pnlCompteArrendamentsICanonsEquips
        '
        Me.pnlCompteArrendamentsICanonsEquips.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteArrendamentsICanonsEquips.Controls.Add(Me.chkSeleccionaTotsComptesArrendamentsICanonsEquips)
        Me.pnlCompteArrendamentsICanonsEquips.Controls.Add(Me.btnGuardarCompteArrendamentsICanonsEquips)
        Me.pnlCompteArrendamentsICanonsEquips.Controls.Add(Me.chkListBoxComptesArrendamentsiCanonsEquips)
        Me.pnlCompteArrendamentsICanonsEquips.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteArrendamentsICanonsEquips.Location = New System.Drawing.Point(431, 151)
        Me.pnlCompteArrendamentsICanonsEquips.Name = "pnlCompteArrendamentsICanonsEquips"
        Me.pnlCompteArrendamentsICanonsEquips.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteArrendamentsICanonsEquips.TabIndex = 232
        '
        'chkSeleccionaTotsComptesArrendamentsICanonsEquips
        '
        Me.chkSeleccionaTotsComptesArrendamentsICanonsEquips.AutoSize = True
        Me.chkSeleccionaTotsComptesArrendamentsICanonsEquips.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesArrendamentsICanonsEquips.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesArrendamentsICanonsEquips.Name = "chkSeleccionaTotsComptesArrendamentsICanonsEquips"
        Me.chkSeleccionaTotsComptesArrendamentsICanonsEquips.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesArrendamentsICanonsEquips.TabIndex = 264
        Me.chkSeleccionaTotsComptesArrendamentsICanonsEquips.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesArrendamentsICanonsEquips.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteArrendamentsICanonsEquips
        '
        Me.btnGuardarCompteArrendamentsICanonsEquips.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteArrendamentsICanonsEquips.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteArrendamentsICanonsEquips.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteArrendamentsICanonsEquips.Name = "btnGuardarCompteArrendamentsICanonsEquips"
        Me.btnGuardarCompteArrendamentsICanonsEquips.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteArrendamentsICanonsEquips.TabIndex = 226
        Me.btnGuardarCompteArrendamentsICanonsEquips.Tag = "Guardar"
        Me.btnGuardarCompteArrendamentsICanonsEquips.Text = "Guardar"
        Me.btnGuardarCompteArrendamentsICanonsEquips.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesArrendamentsiCanonsEquips
        '
        Me.chkListBoxComptesArrendamentsiCanonsEquips.FormattingEnabled = True
        Me.chkListBoxComptesArrendamentsiCanonsEquips.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesArrendamentsiCanonsEquips.Name = "chkListBoxComptesArrendamentsiCanonsEquips"
        Me.chkListBoxComptesArrendamentsiCanonsEquips.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesArrendamentsiCanonsEquips.TabIndex = 225
        '
        'pnlCompteSuministres
        '
        Me.pnlCompteSuministres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteSuministres.Controls.Add(Me.chkSeleccionaTotsComptesSuministres)
        Me.pnlCompteSuministres.Controls.Add(Me.btnGuardarCompteSuministres)
        Me.pnlCompteSuministres.Controls.Add(Me.chkListBoxComptesSuministres)
        Me.pnlCompteSuministres.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteSuministres.Location = New System.Drawing.Point(431, 178)
        Me.pnlCompteSuministres.Name = "pnlCompteSuministres"
        Me.pnlCompteSuministres.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteSuministres.TabIndex = 233
        '
        'chkSeleccionaTotsComptesSuministres
        '
        Me.chkSeleccionaTotsComptesSuministres.AutoSize = True
        Me.chkSeleccionaTotsComptesSuministres.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesSuministres.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesSuministres.Name = "chkSeleccionaTotsComptesSuministres"
        Me.chkSeleccionaTotsComptesSuministres.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesSuministres.TabIndex = 266
        Me.chkSeleccionaTotsComptesSuministres.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesSuministres.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteSuministres
        '
        Me.btnGuardarCompteSuministres.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteSuministres.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteSuministres.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteSuministres.Name = "btnGuardarCompteSuministres"
        Me.btnGuardarCompteSuministres.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteSuministres.TabIndex = 226
        Me.btnGuardarCompteSuministres.Tag = "Guardar"
        Me.btnGuardarCompteSuministres.Text = "Guardar"
        Me.btnGuardarCompteSuministres.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesSuministres
        '
        Me.chkListBoxComptesSuministres.FormattingEnabled = True
        Me.chkListBoxComptesSuministres.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesSuministres.Name = "chkListBoxComptesSuministres"
        Me.chkListBoxComptesSuministres.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesSuministres.TabIndex = 225
        '
        'pnlComptePrimaAssegurances
        '
        Me.pnlComptePrimaAssegurances.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlComptePrimaAssegurances.Controls.Add(Me.chkSeleccionaTotsComptesPrimaAssegurances)
        Me.pnlComptePrimaAssegurances.Controls.Add(Me.btnGuardarComptePrimaAssegurances)
        Me.pnlComptePrimaAssegurances.Controls.Add(Me.chkListBoxComptesPrimaAssegurances)
        Me.pnlComptePrimaAssegurances.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlComptePrimaAssegurances.Location = New System.Drawing.Point(431, 205)
        Me.pnlComptePrimaAssegurances.Name = "pnlComptePrimaAssegurances"
        Me.pnlComptePrimaAssegurances.Size = New System.Drawing.Size(125, 210)
        Me.pnlComptePrimaAssegurances.TabIndex = 234
        '
        'chkSeleccionaTotsComptesPrimaAssegurances
        '
        Me.chkSeleccionaTotsComptesPrimaAssegurances.AutoSize = True
        Me.chkSeleccionaTotsComptesPrimaAssegurances.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesPrimaAssegurances.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesPrimaAssegurances.Name = "chkSeleccionaTotsComptesPrimaAssegurances"
        Me.chkSeleccionaTotsComptesPrimaAssegurances.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesPrimaAssegurances.TabIndex = 266
        Me.chkSeleccionaTotsComptesPrimaAssegurances.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesPrimaAssegurances.UseVisualStyleBackColor = True
        '
        'btnGuardarComptePrimaAssegurances
        '
        Me.btnGuardarComptePrimaAssegurances.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarComptePrimaAssegurances.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarComptePrimaAssegurances.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarComptePrimaAssegurances.Name = "btnGuardarComptePrimaAssegurances"
        Me.btnGuardarComptePrimaAssegurances.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarComptePrimaAssegurances.TabIndex = 226
        Me.btnGuardarComptePrimaAssegurances.Tag = "Guardar"
        Me.btnGuardarComptePrimaAssegurances.Text = "Guardar"
        Me.btnGuardarComptePrimaAssegurances.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesPrimaAssegurances
        '
        Me.chkListBoxComptesPrimaAssegurances.FormattingEnabled = True
        Me.chkListBoxComptesPrimaAssegurances.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesPrimaAssegurances.Name = "chkListBoxComptesPrimaAssegurances"
        Me.chkListBoxComptesPrimaAssegurances.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesPrimaAssegurances.TabIndex = 225
        '
        'pnlCompteCompraBensIAltresServeis
        '
        Me.pnlCompteCompraBensIAltresServeis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteCompraBensIAltresServeis.Controls.Add(Me.chkSeleccionaTotsComptesCompraBensIAltresServeis)
        Me.pnlCompteCompraBensIAltresServeis.Controls.Add(Me.btnGuardarCompteCompraBensIAltresServeis)
        Me.pnlCompteCompraBensIAltresServeis.Controls.Add(Me.chkListBoxComptesCompraBensIAltresServeis)
        Me.pnlCompteCompraBensIAltresServeis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteCompraBensIAltresServeis.Location = New System.Drawing.Point(431, 228)
        Me.pnlCompteCompraBensIAltresServeis.Name = "pnlCompteCompraBensIAltresServeis"
        Me.pnlCompteCompraBensIAltresServeis.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteCompraBensIAltresServeis.TabIndex = 235
        '
        'chkSeleccionaTotsComptesCompraBensIAltresServeis
        '
        Me.chkSeleccionaTotsComptesCompraBensIAltresServeis.AutoSize = True
        Me.chkSeleccionaTotsComptesCompraBensIAltresServeis.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesCompraBensIAltresServeis.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesCompraBensIAltresServeis.Name = "chkSeleccionaTotsComptesCompraBensIAltresServeis"
        Me.chkSeleccionaTotsComptesCompraBensIAltresServeis.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesCompraBensIAltresServeis.TabIndex = 266
        Me.chkSeleccionaTotsComptesCompraBensIAltresServeis.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesCompraBensIAltresServeis.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteCompraBensIAltresServeis
        '
        Me.btnGuardarCompteCompraBensIAltresServeis.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteCompraBensIAltresServeis.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteCompraBensIAltresServeis.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteCompraBensIAltresServeis.Name = "btnGuardarCompteCompraBensIAltresServeis"
        Me.btnGuardarCompteCompraBensIAltresServeis.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteCompraBensIAltresServeis.TabIndex = 226
        Me.btnGuardarCompteCompraBensIAltresServeis.Tag = "Guardar"
        Me.btnGuardarCompteCompraBensIAltresServeis.Text = "Guardar"
        Me.btnGuardarCompteCompraBensIAltresServeis.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesCompraBensIAltresServeis
        '
        Me.chkListBoxComptesCompraBensIAltresServeis.FormattingEnabled = True
        Me.chkListBoxComptesCompraBensIAltresServeis.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesCompraBensIAltresServeis.Name = "chkListBoxComptesCompraBensIAltresServeis"
        Me.chkListBoxComptesCompraBensIAltresServeis.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesCompraBensIAltresServeis.TabIndex = 225
        '
        'pnlCompteAprovisionament
        '
        Me.pnlCompteAprovisionament.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteAprovisionament.Controls.Add(Me.chkSeleccionaTotsComptesAprovisionament)
        Me.pnlCompteAprovisionament.Controls.Add(Me.btnGuardarCompteAprovisionament)
        Me.pnlCompteAprovisionament.Controls.Add(Me.chkListBoxComptesAprovisionament)
        Me.pnlCompteAprovisionament.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteAprovisionament.Location = New System.Drawing.Point(431, 257)
        Me.pnlCompteAprovisionament.Name = "pnlCompteAprovisionament"
        Me.pnlCompteAprovisionament.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteAprovisionament.TabIndex = 236
        '
        'chkSeleccionaTotsComptesAprovisionament
        '
        Me.chkSeleccionaTotsComptesAprovisionament.AutoSize = True
        Me.chkSeleccionaTotsComptesAprovisionament.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesAprovisionament.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesAprovisionament.Name = "chkSeleccionaTotsComptesAprovisionament"
        Me.chkSeleccionaTotsComptesAprovisionament.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesAprovisionament.TabIndex = 266
        Me.chkSeleccionaTotsComptesAprovisionament.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesAprovisionament.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteAprovisionament
        '
        Me.btnGuardarCompteAprovisionament.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteAprovisionament.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteAprovisionament.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteAprovisionament.Name = "btnGuardarCompteAprovisionament"
        Me.btnGuardarCompteAprovisionament.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteAprovisionament.TabIndex = 226
        Me.btnGuardarCompteAprovisionament.Tag = "Guardar"
        Me.btnGuardarCompteAprovisionament.Text = "Guardar"
        Me.btnGuardarCompteAprovisionament.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesAprovisionament
        '
        Me.chkListBoxComptesAprovisionament.FormattingEnabled = True
        Me.chkListBoxComptesAprovisionament.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesAprovisionament.Name = "chkListBoxComptesAprovisionament"
        Me.chkListBoxComptesAprovisionament.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesAprovisionament.TabIndex = 225
        '
        'pnlComptePublicitat
        '
        Me.pnlComptePublicitat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlComptePublicitat.Controls.Add(Me.chkSeleccionaTotsComptesPublicitat)
        Me.pnlComptePublicitat.Controls.Add(Me.btnGuardarComptePublicitat)
        Me.pnlComptePublicitat.Controls.Add(Me.chkListBoxComptesPublicitat)
        Me.pnlComptePublicitat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlComptePublicitat.Location = New System.Drawing.Point(431, 284)
        Me.pnlComptePublicitat.Name = "pnlComptePublicitat"
        Me.pnlComptePublicitat.Size = New System.Drawing.Size(125, 210)
        Me.pnlComptePublicitat.TabIndex = 237
        '
        'chkSeleccionaTotsComptesPublicitat
        '
        Me.chkSeleccionaTotsComptesPublicitat.AutoSize = True
        Me.chkSeleccionaTotsComptesPublicitat.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesPublicitat.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesPublicitat.Name = "chkSeleccionaTotsComptesPublicitat"
        Me.chkSeleccionaTotsComptesPublicitat.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesPublicitat.TabIndex = 266
        Me.chkSeleccionaTotsComptesPublicitat.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesPublicitat.UseVisualStyleBackColor = True
        '
        'btnGuardarComptePublicitat
        '
        Me.btnGuardarComptePublicitat.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarComptePublicitat.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarComptePublicitat.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarComptePublicitat.Name = "btnGuardarComptePublicitat"
        Me.btnGuardarComptePublicitat.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarComptePublicitat.TabIndex = 226
        Me.btnGuardarComptePublicitat.Tag = "Guardar"
        Me.btnGuardarComptePublicitat.Text = "Guardar"
        Me.btnGuardarComptePublicitat.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesPublicitat
        '
        Me.chkListBoxComptesPublicitat.FormattingEnabled = True
        Me.chkListBoxComptesPublicitat.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesPublicitat.Name = "chkListBoxComptesPublicitat"
        Me.chkListBoxComptesPublicitat.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesPublicitat.TabIndex = 225
        '
        'pnlCompteTreballsRealitzatsAltresEmpreses
        '
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.Controls.Add(Me.chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses)
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.Controls.Add(Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses)
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.Controls.Add(Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses)
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.Location = New System.Drawing.Point(431, 311)
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.Name = "pnlCompteTreballsRealitzatsAltresEmpreses"
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.TabIndex = 238
        '
        'chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses
        '
        Me.chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses.AutoSize = True
        Me.chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses.Name = "chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses"
        Me.chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses.TabIndex = 266
        Me.chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteTreballsRealitzatsAltresEmpreses
        '
        Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses.Name = "btnGuardarCompteTreballsRealitzatsAltresEmpreses"
        Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses.TabIndex = 226
        Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses.Tag = "Guardar"
        Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses.Text = "Guardar"
        Me.btnGuardarCompteTreballsRealitzatsAltresEmpreses.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesTreballsRealitzatsAltresEmpreses
        '
        Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses.FormattingEnabled = True
        Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses.Name = "chkListBoxComptesTreballsRealitzatsAltresEmpreses"
        Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses.TabIndex = 225
        '
        'pnlCompteAmortitzacioImmobilitzatMaterial
        '
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.Controls.Add(Me.chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial)
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.Controls.Add(Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial)
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.Controls.Add(Me.chkListBoxComptesAmortitzacioImmobilitzatMaterial)
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.Location = New System.Drawing.Point(431, 338)
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.Name = "pnlCompteAmortitzacioImmobilitzatMaterial"
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.TabIndex = 239
        '
        'chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial
        '
        Me.chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial.AutoSize = True
        Me.chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial.Name = "chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial"
        Me.chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial.TabIndex = 266
        Me.chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteAmortitzacioImmobilitzatMaterial
        '
        Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial.Name = "btnGuardarCompteAmortitzacioImmobilitzatMaterial"
        Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial.TabIndex = 226
        Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial.Tag = "Guardar"
        Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial.Text = "Guardar"
        Me.btnGuardarCompteAmortitzacioImmobilitzatMaterial.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesAmortitzacioImmobilitzatMaterial
        '
        Me.chkListBoxComptesAmortitzacioImmobilitzatMaterial.FormattingEnabled = True
        Me.chkListBoxComptesAmortitzacioImmobilitzatMaterial.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesAmortitzacioImmobilitzatMaterial.Name = "chkListBoxComptesAmortitzacioImmobilitzatMaterial"
        Me.chkListBoxComptesAmortitzacioImmobilitzatMaterial.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesAmortitzacioImmobilitzatMaterial.TabIndex = 225
        '
        'pnlCompteServeisProfessionalsIndependents
        '
        Me.pnlCompteServeisProfessionalsIndependents.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteServeisProfessionalsIndependents.Controls.Add(Me.btnGuardarCompteServeisProfessionalsIndependents)
        Me.pnlCompteServeisProfessionalsIndependents.Controls.Add(Me.chkListBoxComptesServeisProfessionalsIndependents)
        Me.pnlCompteServeisProfessionalsIndependents.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteServeisProfessionalsIndependents.Location = New System.Drawing.Point(431, 365)
        Me.pnlCompteServeisProfessionalsIndependents.Name = "pnlCompteServeisProfessionalsIndependents"
        Me.pnlCompteServeisProfessionalsIndependents.Size = New System.Drawing.Size(125, 201)
        Me.pnlCompteServeisProfessionalsIndependents.TabIndex = 240
        '
        'btnGuardarCompteServeisProfessionalsIndependents
        '
        Me.btnGuardarCompteServeisProfessionalsIndependents.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteServeisProfessionalsIndependents.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteServeisProfessionalsIndependents.Location = New System.Drawing.Point(3, 167)
        Me.btnGuardarCompteServeisProfessionalsIndependents.Name = "btnGuardarCompteServeisProfessionalsIndependents"
        Me.btnGuardarCompteServeisProfessionalsIndependents.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteServeisProfessionalsIndependents.TabIndex = 226
        Me.btnGuardarCompteServeisProfessionalsIndependents.Tag = "Guardar"
        Me.btnGuardarCompteServeisProfessionalsIndependents.Text = "Guardar"
        Me.btnGuardarCompteServeisProfessionalsIndependents.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesServeisProfessionalsIndependents
        '
        Me.chkListBoxComptesServeisProfessionalsIndependents.FormattingEnabled = True
        Me.chkListBoxComptesServeisProfessionalsIndependents.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesServeisProfessionalsIndependents.Name = "chkListBoxComptesServeisProfessionalsIndependents"
        Me.chkListBoxComptesServeisProfessionalsIndependents.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesServeisProfessionalsIndependents.TabIndex = 225
        '
        'pnlCompteAltresTributs
        '
        Me.pnlCompteAltresTributs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteAltresTributs.Controls.Add(Me.chkSeleccionaTotsComptesAltresTributs)
        Me.pnlCompteAltresTributs.Controls.Add(Me.btnGuardarCompteAltresTributs)
        Me.pnlCompteAltresTributs.Controls.Add(Me.chkListBoxComptesAltresTributs)
        Me.pnlCompteAltresTributs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteAltresTributs.Location = New System.Drawing.Point(431, 392)
        Me.pnlCompteAltresTributs.Name = "pnlCompteAltresTributs"
        Me.pnlCompteAltresTributs.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteAltresTributs.TabIndex = 241
        '
        'chkSeleccionaTotsComptesAltresTributs
        '
        Me.chkSeleccionaTotsComptesAltresTributs.AutoSize = True
        Me.chkSeleccionaTotsComptesAltresTributs.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesAltresTributs.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesAltresTributs.Name = "chkSeleccionaTotsComptesAltresTributs"
        Me.chkSeleccionaTotsComptesAltresTributs.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesAltresTributs.TabIndex = 266
        Me.chkSeleccionaTotsComptesAltresTributs.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesAltresTributs.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteAltresTributs
        '
        Me.btnGuardarCompteAltresTributs.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteAltresTributs.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteAltresTributs.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteAltresTributs.Name = "btnGuardarCompteAltresTributs"
        Me.btnGuardarCompteAltresTributs.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteAltresTributs.TabIndex = 226
        Me.btnGuardarCompteAltresTributs.Tag = "Guardar"
        Me.btnGuardarCompteAltresTributs.Text = "Guardar"
        Me.btnGuardarCompteAltresTributs.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesAltresTributs
        '
        Me.chkListBoxComptesAltresTributs.FormattingEnabled = True
        Me.chkListBoxComptesAltresTributs.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesAltresTributs.Name = "chkListBoxComptesAltresTributs"
        Me.chkListBoxComptesAltresTributs.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesAltresTributs.TabIndex = 225
        '
        'pnlCompteReparacionsIConservacio
        '
        Me.pnlCompteReparacionsIConservacio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteReparacionsIConservacio.Controls.Add(Me.chkSeleccionaTotsComptesReparacionsIConservacio)
        Me.pnlCompteReparacionsIConservacio.Controls.Add(Me.btnGuardarCompteReparacionsIConservacio)
        Me.pnlCompteReparacionsIConservacio.Controls.Add(Me.chkListBoxComptesReparacionsIConservacio)
        Me.pnlCompteReparacionsIConservacio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteReparacionsIConservacio.Location = New System.Drawing.Point(431, 419)
        Me.pnlCompteReparacionsIConservacio.Name = "pnlCompteReparacionsIConservacio"
        Me.pnlCompteReparacionsIConservacio.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteReparacionsIConservacio.TabIndex = 259
        '
        'chkSeleccionaTotsComptesReparacionsIConservacio
        '
        Me.chkSeleccionaTotsComptesReparacionsIConservacio.AutoSize = True
        Me.chkSeleccionaTotsComptesReparacionsIConservacio.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesReparacionsIConservacio.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesReparacionsIConservacio.Name = "chkSeleccionaTotsComptesReparacionsIConservacio"
        Me.chkSeleccionaTotsComptesReparacionsIConservacio.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesReparacionsIConservacio.TabIndex = 266
        Me.chkSeleccionaTotsComptesReparacionsIConservacio.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesReparacionsIConservacio.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteReparacionsIConservacio
        '
        Me.btnGuardarCompteReparacionsIConservacio.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteReparacionsIConservacio.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteReparacionsIConservacio.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteReparacionsIConservacio.Name = "btnGuardarCompteReparacionsIConservacio"
        Me.btnGuardarCompteReparacionsIConservacio.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteReparacionsIConservacio.TabIndex = 226
        Me.btnGuardarCompteReparacionsIConservacio.Tag = "Guardar"
        Me.btnGuardarCompteReparacionsIConservacio.Text = "Guardar"
        Me.btnGuardarCompteReparacionsIConservacio.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesReparacionsIConservacio
        '
        Me.chkListBoxComptesReparacionsIConservacio.FormattingEnabled = True
        Me.chkListBoxComptesReparacionsIConservacio.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesReparacionsIConservacio.Name = "chkListBoxComptesReparacionsIConservacio"
        Me.chkListBoxComptesReparacionsIConservacio.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesReparacionsIConservacio.TabIndex = 225
        '
        'pnlCompteAjudes
        '
        Me.pnlCompteAjudes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteAjudes.Controls.Add(Me.chkSeleccionaTotsComptesAjudes)
        Me.pnlCompteAjudes.Controls.Add(Me.btnGuardarCompteAjudes)
        Me.pnlCompteAjudes.Controls.Add(Me.chkListBoxComptesAjudes)
        Me.pnlCompteAjudes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteAjudes.Location = New System.Drawing.Point(431, 447)
        Me.pnlCompteAjudes.Name = "pnlCompteAjudes"
        Me.pnlCompteAjudes.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteAjudes.TabIndex = 260
        '
        'chkSeleccionaTotsComptesAjudes
        '
        Me.chkSeleccionaTotsComptesAjudes.AutoSize = True
        Me.chkSeleccionaTotsComptesAjudes.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesAjudes.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesAjudes.Name = "chkSeleccionaTotsComptesAjudes"
        Me.chkSeleccionaTotsComptesAjudes.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesAjudes.TabIndex = 266
        Me.chkSeleccionaTotsComptesAjudes.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesAjudes.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteAjudes
        '
        Me.btnGuardarCompteAjudes.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteAjudes.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteAjudes.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteAjudes.Name = "btnGuardarCompteAjudes"
        Me.btnGuardarCompteAjudes.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteAjudes.TabIndex = 226
        Me.btnGuardarCompteAjudes.Tag = "Guardar"
        Me.btnGuardarCompteAjudes.Text = "Guardar"
        Me.btnGuardarCompteAjudes.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesAjudes
        '
        Me.chkListBoxComptesAjudes.FormattingEnabled = True
        Me.chkListBoxComptesAjudes.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesAjudes.Name = "chkListBoxComptesAjudes"
        Me.chkListBoxComptesAjudes.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesAjudes.TabIndex = 225
        '
        'pnlCompteViatgesIEstancies
        '
        Me.pnlCompteViatgesIEstancies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteViatgesIEstancies.Controls.Add(Me.chkSeleccionaTotsComptesViatgesIEstancies)
        Me.pnlCompteViatgesIEstancies.Controls.Add(Me.btnGuardarCompteViatgesIEstancies)
        Me.pnlCompteViatgesIEstancies.Controls.Add(Me.chkListBoxComptesViatgesIEstancies)
        Me.pnlCompteViatgesIEstancies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteViatgesIEstancies.Location = New System.Drawing.Point(431, 473)
        Me.pnlCompteViatgesIEstancies.Name = "pnlCompteViatgesIEstancies"
        Me.pnlCompteViatgesIEstancies.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteViatgesIEstancies.TabIndex = 261
        '
        'chkSeleccionaTotsComptesViatgesIEstancies
        '
        Me.chkSeleccionaTotsComptesViatgesIEstancies.AutoSize = True
        Me.chkSeleccionaTotsComptesViatgesIEstancies.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesViatgesIEstancies.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesViatgesIEstancies.Name = "chkSeleccionaTotsComptesViatgesIEstancies"
        Me.chkSeleccionaTotsComptesViatgesIEstancies.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesViatgesIEstancies.TabIndex = 266
        Me.chkSeleccionaTotsComptesViatgesIEstancies.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesViatgesIEstancies.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteViatgesIEstancies
        '
        Me.btnGuardarCompteViatgesIEstancies.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteViatgesIEstancies.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteViatgesIEstancies.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteViatgesIEstancies.Name = "btnGuardarCompteViatgesIEstancies"
        Me.btnGuardarCompteViatgesIEstancies.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteViatgesIEstancies.TabIndex = 226
        Me.btnGuardarCompteViatgesIEstancies.Tag = "Guardar"
        Me.btnGuardarCompteViatgesIEstancies.Text = "Guardar"
        Me.btnGuardarCompteViatgesIEstancies.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesViatgesIEstancies
        '
        Me.chkListBoxComptesViatgesIEstancies.FormattingEnabled = True
        Me.chkListBoxComptesViatgesIEstancies.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesViatgesIEstancies.Name = "chkListBoxComptesViatgesIEstancies"
        Me.chkListBoxComptesViatgesIEstancies.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesViatgesIEstancies.TabIndex = 225
        '
        'pnlCompteInversio
        '
        Me.pnlCompteInversio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteInversio.Controls.Add(Me.chkSeleccionaTotsComptesInversio)
        Me.pnlCompteInversio.Controls.Add(Me.btnGuardarCompteInversio)
        Me.pnlCompteInversio.Controls.Add(Me.chkListBoxComptesInversio)
        Me.pnlCompteInversio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteInversio.Location = New System.Drawing.Point(431, 500)
        Me.pnlCompteInversio.Name = "pnlCompteInversio"
        Me.pnlCompteInversio.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteInversio.TabIndex = 262
        '
        'chkSeleccionaTotsComptesInversio
        '
        Me.chkSeleccionaTotsComptesInversio.AutoSize = True
        Me.chkSeleccionaTotsComptesInversio.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesInversio.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesInversio.Name = "chkSeleccionaTotsComptesInversio"
        Me.chkSeleccionaTotsComptesInversio.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesInversio.TabIndex = 265
        Me.chkSeleccionaTotsComptesInversio.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesInversio.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteInversio
        '
        Me.btnGuardarCompteInversio.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteInversio.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteInversio.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteInversio.Name = "btnGuardarCompteInversio"
        Me.btnGuardarCompteInversio.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteInversio.TabIndex = 226
        Me.btnGuardarCompteInversio.Tag = "Guardar"
        Me.btnGuardarCompteInversio.Text = "Guardar"
        Me.btnGuardarCompteInversio.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesInversio
        '
        Me.chkListBoxComptesInversio.FormattingEnabled = True
        Me.chkListBoxComptesInversio.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesInversio.Name = "chkListBoxComptesInversio"
        Me.chkListBoxComptesInversio.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesInversio.TabIndex = 225
        '
        'btnFiltratgeMultipleCompteInversio
        '
        Me.btnFiltratgeMultipleCompteInversio.AutoSize = True
        Me.btnFiltratgeMultipleCompteInversio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteInversio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteInversio.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteInversio.Location = New System.Drawing.Point(403, 500)
        Me.btnFiltratgeMultipleCompteInversio.Name = "btnFiltratgeMultipleCompteInversio"
        Me.btnFiltratgeMultipleCompteInversio.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteInversio.TabIndex = 258
        Me.btnFiltratgeMultipleCompteInversio.TabStop = False
        Me.btnFiltratgeMultipleCompteInversio.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteViatgesIEstancies
        '
        Me.btnFiltratgeMultipleCompteViatgesIEstancies.AutoSize = True
        Me.btnFiltratgeMultipleCompteViatgesIEstancies.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteViatgesIEstancies.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteViatgesIEstancies.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteViatgesIEstancies.Location = New System.Drawing.Point(403, 473)
        Me.btnFiltratgeMultipleCompteViatgesIEstancies.Name = "btnFiltratgeMultipleCompteViatgesIEstancies"
        Me.btnFiltratgeMultipleCompteViatgesIEstancies.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteViatgesIEstancies.TabIndex = 257
        Me.btnFiltratgeMultipleCompteViatgesIEstancies.TabStop = False
        Me.btnFiltratgeMultipleCompteViatgesIEstancies.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteAjudes
        '
        Me.btnFiltratgeMultipleCompteAjudes.AutoSize = True
        Me.btnFiltratgeMultipleCompteAjudes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteAjudes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteAjudes.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteAjudes.Location = New System.Drawing.Point(403, 446)
        Me.btnFiltratgeMultipleCompteAjudes.Name = "btnFiltratgeMultipleCompteAjudes"
        Me.btnFiltratgeMultipleCompteAjudes.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteAjudes.TabIndex = 256
        Me.btnFiltratgeMultipleCompteAjudes.TabStop = False
        Me.btnFiltratgeMultipleCompteAjudes.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteReparacionsIConservacio
        '
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio.AutoSize = True
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Location = New System.Drawing.Point(403, 419)
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Name = "btnFiltratgeMultipleCompteReparacionsIConservacio"
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio.TabIndex = 255
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio.TabStop = False
        Me.btnFiltratgeMultipleCompteReparacionsIConservacio.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteAltresTributs
        '
        Me.btnFiltratgeMultipleCompteAltresTributs.AutoSize = True
        Me.btnFiltratgeMultipleCompteAltresTributs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteAltresTributs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteAltresTributs.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteAltresTributs.Location = New System.Drawing.Point(403, 392)
        Me.btnFiltratgeMultipleCompteAltresTributs.Name = "btnFiltratgeMultipleCompteAltresTributs"
        Me.btnFiltratgeMultipleCompteAltresTributs.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteAltresTributs.TabIndex = 254
        Me.btnFiltratgeMultipleCompteAltresTributs.TabStop = False
        Me.btnFiltratgeMultipleCompteAltresTributs.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteServeisProfessionalsIndependents
        '
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.AutoSize = True
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Location = New System.Drawing.Point(403, 365)
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Name = "btnFiltratgeMultipleCompteServeisProfessionalsIndependents"
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.TabIndex = 253
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.TabStop = False
        Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial
        '
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.AutoSize = True
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Location = New System.Drawing.Point(403, 338)
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Name = "btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial"
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.TabIndex = 252
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.TabStop = False
        Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleComptePublicitat
        '
        Me.btnFiltratgeMultipleComptePublicitat.AutoSize = True
        Me.btnFiltratgeMultipleComptePublicitat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleComptePublicitat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleComptePublicitat.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleComptePublicitat.Location = New System.Drawing.Point(403, 284)
        Me.btnFiltratgeMultipleComptePublicitat.Name = "btnFiltratgeMultipleComptePublicitat"
        Me.btnFiltratgeMultipleComptePublicitat.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleComptePublicitat.TabIndex = 251
        Me.btnFiltratgeMultipleComptePublicitat.TabStop = False
        Me.btnFiltratgeMultipleComptePublicitat.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses
        '
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.AutoSize = True
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Location = New System.Drawing.Point(403, 311)
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Name = "btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses"
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.TabIndex = 250
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.TabStop = False
        Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteAprovisionament
        '
        Me.btnFiltratgeMultipleCompteAprovisionament.AutoSize = True
        Me.btnFiltratgeMultipleCompteAprovisionament.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteAprovisionament.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteAprovisionament.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteAprovisionament.Location = New System.Drawing.Point(403, 257)
        Me.btnFiltratgeMultipleCompteAprovisionament.Name = "btnFiltratgeMultipleCompteAprovisionament"
        Me.btnFiltratgeMultipleCompteAprovisionament.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteAprovisionament.TabIndex = 249
        Me.btnFiltratgeMultipleCompteAprovisionament.TabStop = False
        Me.btnFiltratgeMultipleCompteAprovisionament.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteCompraBensIAltresServeis
        '
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.AutoSize = True
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Location = New System.Drawing.Point(403, 231)
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Name = "btnFiltratgeMultipleCompteCompraBensIAltresServeis"
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.TabIndex = 248
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.TabStop = False
        Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleComptePrimaAssegurances
        '
        Me.btnFiltratgeMultipleComptePrimaAssegurances.AutoSize = True
        Me.btnFiltratgeMultipleComptePrimaAssegurances.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleComptePrimaAssegurances.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleComptePrimaAssegurances.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleComptePrimaAssegurances.Location = New System.Drawing.Point(403, 204)
        Me.btnFiltratgeMultipleComptePrimaAssegurances.Name = "btnFiltratgeMultipleComptePrimaAssegurances"
        Me.btnFiltratgeMultipleComptePrimaAssegurances.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleComptePrimaAssegurances.TabIndex = 247
        Me.btnFiltratgeMultipleComptePrimaAssegurances.TabStop = False
        Me.btnFiltratgeMultipleComptePrimaAssegurances.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteSuministres
        '
        Me.btnFiltratgeMultipleCompteSuministres.AutoSize = True
        Me.btnFiltratgeMultipleCompteSuministres.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteSuministres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteSuministres.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteSuministres.Location = New System.Drawing.Point(403, 177)
        Me.btnFiltratgeMultipleCompteSuministres.Name = "btnFiltratgeMultipleCompteSuministres"
        Me.btnFiltratgeMultipleCompteSuministres.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteSuministres.TabIndex = 246
        Me.btnFiltratgeMultipleCompteSuministres.TabStop = False
        Me.btnFiltratgeMultipleCompteSuministres.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteArrendamentsICanonsEquips
        '
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips.AutoSize = True
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Location = New System.Drawing.Point(403, 150)
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Name = "btnFiltratgeMultipleCompteArrendamentsICanonsEquips"
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips.TabIndex = 245
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips.TabStop = False
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteArrendamentsICanonsImmobles
        '
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.AutoSize = True
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Location = New System.Drawing.Point(403, 123)
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Name = "btnFiltratgeMultipleCompteArrendamentsICanonsImmobles"
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.TabIndex = 244
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.TabStop = False
        Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteArrendamentServeis
        '
        Me.btnFiltratgeMultipleCompteArrendamentServeis.AutoSize = True
        Me.btnFiltratgeMultipleCompteArrendamentServeis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteArrendamentServeis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteArrendamentServeis.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteArrendamentServeis.Location = New System.Drawing.Point(403, 96)
        Me.btnFiltratgeMultipleCompteArrendamentServeis.Name = "btnFiltratgeMultipleCompteArrendamentServeis"
        Me.btnFiltratgeMultipleCompteArrendamentServeis.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteArrendamentServeis.TabIndex = 243
        Me.btnFiltratgeMultipleCompteArrendamentServeis.TabStop = False
        Me.btnFiltratgeMultipleCompteArrendamentServeis.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteSeguretatSocial
        '
        Me.btnFiltratgeMultipleCompteSeguretatSocial.AutoSize = True
        Me.btnFiltratgeMultipleCompteSeguretatSocial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteSeguretatSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteSeguretatSocial.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteSeguretatSocial.Location = New System.Drawing.Point(403, 69)
        Me.btnFiltratgeMultipleCompteSeguretatSocial.Name = "btnFiltratgeMultipleCompteSeguretatSocial"
        Me.btnFiltratgeMultipleCompteSeguretatSocial.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteSeguretatSocial.TabIndex = 242
        Me.btnFiltratgeMultipleCompteSeguretatSocial.TabStop = False
        Me.btnFiltratgeMultipleCompteSeguretatSocial.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteSousISalaris
        '
        Me.btnFiltratgeMultipleCompteSousISalaris.AutoSize = True
        Me.btnFiltratgeMultipleCompteSousISalaris.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteSousISalaris.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteSousISalaris.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteSousISalaris.Location = New System.Drawing.Point(403, 42)
        Me.btnFiltratgeMultipleCompteSousISalaris.Name = "btnFiltratgeMultipleCompteSousISalaris"
        Me.btnFiltratgeMultipleCompteSousISalaris.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteSousISalaris.TabIndex = 241
        Me.btnFiltratgeMultipleCompteSousISalaris.TabStop = False
        Me.btnFiltratgeMultipleCompteSousISalaris.UseVisualStyleBackColor = True
        '
        'btnTriaCompteInversio
        '
        Me.btnTriaCompteInversio.AutoSize = True
        Me.btnTriaCompteInversio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteInversio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteInversio.Image = CType(resources.GetObject("btnTriaCompteInversio.Image"), System.Drawing.Image)
        Me.btnTriaCompteInversio.Location = New System.Drawing.Point(379, 500)
        Me.btnTriaCompteInversio.Name = "btnTriaCompteInversio"
        Me.btnTriaCompteInversio.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteInversio.TabIndex = 66
        Me.btnTriaCompteInversio.TabStop = False
        Me.btnTriaCompteInversio.UseVisualStyleBackColor = True
        '
        'btnTriaCompteViatgesIEstancies
        '
        Me.btnTriaCompteViatgesIEstancies.AutoSize = True
        Me.btnTriaCompteViatgesIEstancies.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteViatgesIEstancies.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteViatgesIEstancies.Image = CType(resources.GetObject("btnTriaCompteViatgesIEstancies.Image"), System.Drawing.Image)
        Me.btnTriaCompteViatgesIEstancies.Location = New System.Drawing.Point(379, 473)
        Me.btnTriaCompteViatgesIEstancies.Name = "btnTriaCompteViatgesIEstancies"
        Me.btnTriaCompteViatgesIEstancies.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteViatgesIEstancies.TabIndex = 63
        Me.btnTriaCompteViatgesIEstancies.TabStop = False
        Me.btnTriaCompteViatgesIEstancies.UseVisualStyleBackColor = True
        '
        'btnTriaCompteAjudes
        '
        Me.btnTriaCompteAjudes.AutoSize = True
        Me.btnTriaCompteAjudes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteAjudes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteAjudes.Image = CType(resources.GetObject("btnTriaCompteAjudes.Image"), System.Drawing.Image)
        Me.btnTriaCompteAjudes.Location = New System.Drawing.Point(379, 446)
        Me.btnTriaCompteAjudes.Name = "btnTriaCompteAjudes"
        Me.btnTriaCompteAjudes.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteAjudes.TabIndex = 60
        Me.btnTriaCompteAjudes.TabStop = False
        Me.btnTriaCompteAjudes.UseVisualStyleBackColor = True
        '
        'btnTriaCompteReparacionsIConservacio
        '
        Me.btnTriaCompteReparacionsIConservacio.AutoSize = True
        Me.btnTriaCompteReparacionsIConservacio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteReparacionsIConservacio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteReparacionsIConservacio.Image = CType(resources.GetObject("btnTriaCompteReparacionsIConservacio.Image"), System.Drawing.Image)
        Me.btnTriaCompteReparacionsIConservacio.Location = New System.Drawing.Point(379, 419)
        Me.btnTriaCompteReparacionsIConservacio.Name = "btnTriaCompteReparacionsIConservacio"
        Me.btnTriaCompteReparacionsIConservacio.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteReparacionsIConservacio.TabIndex = 57
        Me.btnTriaCompteReparacionsIConservacio.TabStop = False
        Me.btnTriaCompteReparacionsIConservacio.UseVisualStyleBackColor = True
        '
        'btnTriaCompteAltresTributs
        '
        Me.btnTriaCompteAltresTributs.AutoSize = True
        Me.btnTriaCompteAltresTributs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteAltresTributs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteAltresTributs.Image = CType(resources.GetObject("btnTriaCompteAltresTributs.Image"), System.Drawing.Image)
        Me.btnTriaCompteAltresTributs.Location = New System.Drawing.Point(379, 392)
        Me.btnTriaCompteAltresTributs.Name = "btnTriaCompteAltresTributs"
        Me.btnTriaCompteAltresTributs.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteAltresTributs.TabIndex = 54
        Me.btnTriaCompteAltresTributs.TabStop = False
        Me.btnTriaCompteAltresTributs.UseVisualStyleBackColor = True
        '
        'btnTriaCompteServeisProfessionalsIndependents
        '
        Me.btnTriaCompteServeisProfessionalsIndependents.AutoSize = True
        Me.btnTriaCompteServeisProfessionalsIndependents.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteServeisProfessionalsIndependents.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteServeisProfessionalsIndependents.Image = CType(resources.GetObject("btnTriaCompteServeisProfessionalsIndependents.Image"), System.Drawing.Image)
        Me.btnTriaCompteServeisProfessionalsIndependents.Location = New System.Drawing.Point(379, 365)
        Me.btnTriaCompteServeisProfessionalsIndependents.Name = "btnTriaCompteServeisProfessionalsIndependents"
        Me.btnTriaCompteServeisProfessionalsIndependents.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteServeisProfessionalsIndependents.TabIndex = 51
        Me.btnTriaCompteServeisProfessionalsIndependents.TabStop = False
        Me.btnTriaCompteServeisProfessionalsIndependents.UseVisualStyleBackColor = True
        '
        'btnTriaCompteAmortitzacióImmobilitzatMaterial
        '
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial.AutoSize = True
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial.Image = CType(resources.GetObject("btnTriaCompteAmortitzacióImmobilitzatMaterial.Image"), System.Drawing.Image)
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial.Location = New System.Drawing.Point(379, 338)
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial.Name = "btnTriaCompteAmortitzacióImmobilitzatMaterial"
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial.TabIndex = 48
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial.TabStop = False
        Me.btnTriaCompteAmortitzacióImmobilitzatMaterial.UseVisualStyleBackColor = True
        '
        'btnTriaCompteTreballsRealitzatsAltresEmpreses
        '
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses.AutoSize = True
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses.Image = CType(resources.GetObject("btnTriaCompteTreballsRealitzatsAltresEmpreses.Image"), System.Drawing.Image)
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses.Location = New System.Drawing.Point(379, 311)
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses.Name = "btnTriaCompteTreballsRealitzatsAltresEmpreses"
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses.TabIndex = 45
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses.TabStop = False
        Me.btnTriaCompteTreballsRealitzatsAltresEmpreses.UseVisualStyleBackColor = True
        '
        'btnTriaComptePublicitat
        '
        Me.btnTriaComptePublicitat.AutoSize = True
        Me.btnTriaComptePublicitat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaComptePublicitat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaComptePublicitat.Image = CType(resources.GetObject("btnTriaComptePublicitat.Image"), System.Drawing.Image)
        Me.btnTriaComptePublicitat.Location = New System.Drawing.Point(379, 284)
        Me.btnTriaComptePublicitat.Name = "btnTriaComptePublicitat"
        Me.btnTriaComptePublicitat.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaComptePublicitat.TabIndex = 42
        Me.btnTriaComptePublicitat.TabStop = False
        Me.btnTriaComptePublicitat.UseVisualStyleBackColor = True
        '
        'btnTriaCompteAprovisionament
        '
        Me.btnTriaCompteAprovisionament.AutoSize = True
        Me.btnTriaCompteAprovisionament.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteAprovisionament.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteAprovisionament.Image = CType(resources.GetObject("btnTriaCompteAprovisionament.Image"), System.Drawing.Image)
        Me.btnTriaCompteAprovisionament.Location = New System.Drawing.Point(379, 257)
        Me.btnTriaCompteAprovisionament.Name = "btnTriaCompteAprovisionament"
        Me.btnTriaCompteAprovisionament.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteAprovisionament.TabIndex = 37
        Me.btnTriaCompteAprovisionament.TabStop = False
        Me.btnTriaCompteAprovisionament.UseVisualStyleBackColor = True
        '
        'btnTriaCompteCompraBensIAltresServeis
        '
        Me.btnTriaCompteCompraBensIAltresServeis.AutoSize = True
        Me.btnTriaCompteCompraBensIAltresServeis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteCompraBensIAltresServeis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteCompraBensIAltresServeis.Image = CType(resources.GetObject("btnTriaCompteCompraBensIAltresServeis.Image"), System.Drawing.Image)
        Me.btnTriaCompteCompraBensIAltresServeis.Location = New System.Drawing.Point(379, 231)
        Me.btnTriaCompteCompraBensIAltresServeis.Name = "btnTriaCompteCompraBensIAltresServeis"
        Me.btnTriaCompteCompraBensIAltresServeis.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteCompraBensIAltresServeis.TabIndex = 34
        Me.btnTriaCompteCompraBensIAltresServeis.TabStop = False
        Me.btnTriaCompteCompraBensIAltresServeis.UseVisualStyleBackColor = True
        '
        'btnTriaComptePrimaAssegurances
        '
        Me.btnTriaComptePrimaAssegurances.AutoSize = True
        Me.btnTriaComptePrimaAssegurances.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaComptePrimaAssegurances.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaComptePrimaAssegurances.Image = CType(resources.GetObject("btnTriaComptePrimaAssegurances.Image"), System.Drawing.Image)
        Me.btnTriaComptePrimaAssegurances.Location = New System.Drawing.Point(379, 204)
        Me.btnTriaComptePrimaAssegurances.Name = "btnTriaComptePrimaAssegurances"
        Me.btnTriaComptePrimaAssegurances.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaComptePrimaAssegurances.TabIndex = 31
        Me.btnTriaComptePrimaAssegurances.TabStop = False
        Me.btnTriaComptePrimaAssegurances.UseVisualStyleBackColor = True
        '
        'btnTriaCompteSuministres
        '
        Me.btnTriaCompteSuministres.AutoSize = True
        Me.btnTriaCompteSuministres.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteSuministres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteSuministres.Image = CType(resources.GetObject("btnTriaCompteSuministres.Image"), System.Drawing.Image)
        Me.btnTriaCompteSuministres.Location = New System.Drawing.Point(379, 177)
        Me.btnTriaCompteSuministres.Name = "btnTriaCompteSuministres"
        Me.btnTriaCompteSuministres.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteSuministres.TabIndex = 28
        Me.btnTriaCompteSuministres.TabStop = False
        Me.btnTriaCompteSuministres.UseVisualStyleBackColor = True
        '
        'btnTriaCompteArrendamentsICànonsEquips
        '
        Me.btnTriaCompteArrendamentsICànonsEquips.AutoSize = True
        Me.btnTriaCompteArrendamentsICànonsEquips.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteArrendamentsICànonsEquips.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteArrendamentsICànonsEquips.Image = CType(resources.GetObject("btnTriaCompteArrendamentsICànonsEquips.Image"), System.Drawing.Image)
        Me.btnTriaCompteArrendamentsICànonsEquips.Location = New System.Drawing.Point(379, 150)
        Me.btnTriaCompteArrendamentsICànonsEquips.Name = "btnTriaCompteArrendamentsICànonsEquips"
        Me.btnTriaCompteArrendamentsICànonsEquips.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteArrendamentsICànonsEquips.TabIndex = 25
        Me.btnTriaCompteArrendamentsICànonsEquips.TabStop = False
        Me.btnTriaCompteArrendamentsICànonsEquips.Tag = ""
        Me.btnTriaCompteArrendamentsICànonsEquips.UseVisualStyleBackColor = True
        '
        'btnTriaCompteArrendamentsICànonsImmobles
        '
        Me.btnTriaCompteArrendamentsICànonsImmobles.AutoSize = True
        Me.btnTriaCompteArrendamentsICànonsImmobles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteArrendamentsICànonsImmobles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteArrendamentsICànonsImmobles.Image = CType(resources.GetObject("btnTriaCompteArrendamentsICànonsImmobles.Image"), System.Drawing.Image)
        Me.btnTriaCompteArrendamentsICànonsImmobles.Location = New System.Drawing.Point(379, 123)
        Me.btnTriaCompteArrendamentsICànonsImmobles.Name = "btnTriaCompteArrendamentsICànonsImmobles"
        Me.btnTriaCompteArrendamentsICànonsImmobles.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteArrendamentsICànonsImmobles.TabIndex = 22
        Me.btnTriaCompteArrendamentsICànonsImmobles.TabStop = False
        Me.btnTriaCompteArrendamentsICànonsImmobles.Tag = ""
        Me.btnTriaCompteArrendamentsICànonsImmobles.UseVisualStyleBackColor = True
        '
        'btnTriaCompteArrendamentServeis
        '
        Me.btnTriaCompteArrendamentServeis.AutoSize = True
        Me.btnTriaCompteArrendamentServeis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteArrendamentServeis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteArrendamentServeis.Image = CType(resources.GetObject("btnTriaCompteArrendamentServeis.Image"), System.Drawing.Image)
        Me.btnTriaCompteArrendamentServeis.Location = New System.Drawing.Point(379, 96)
        Me.btnTriaCompteArrendamentServeis.Name = "btnTriaCompteArrendamentServeis"
        Me.btnTriaCompteArrendamentServeis.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteArrendamentServeis.TabIndex = 19
        Me.btnTriaCompteArrendamentServeis.TabStop = False
        Me.btnTriaCompteArrendamentServeis.UseVisualStyleBackColor = True
        '
        'btnTriaCompteSeguretatSocial
        '
        Me.btnTriaCompteSeguretatSocial.AutoSize = True
        Me.btnTriaCompteSeguretatSocial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteSeguretatSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteSeguretatSocial.Image = CType(resources.GetObject("btnTriaCompteSeguretatSocial.Image"), System.Drawing.Image)
        Me.btnTriaCompteSeguretatSocial.Location = New System.Drawing.Point(379, 69)
        Me.btnTriaCompteSeguretatSocial.Name = "btnTriaCompteSeguretatSocial"
        Me.btnTriaCompteSeguretatSocial.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteSeguretatSocial.TabIndex = 15
        Me.btnTriaCompteSeguretatSocial.TabStop = False
        Me.btnTriaCompteSeguretatSocial.UseVisualStyleBackColor = True
        '
        'btnTriaCompteSousISalaris
        '
        Me.btnTriaCompteSousISalaris.AutoSize = True
        Me.btnTriaCompteSousISalaris.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteSousISalaris.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteSousISalaris.Image = CType(resources.GetObject("btnTriaCompteSousISalaris.Image"), System.Drawing.Image)
        Me.btnTriaCompteSousISalaris.Location = New System.Drawing.Point(379, 42)
        Me.btnTriaCompteSousISalaris.Name = "btnTriaCompteSousISalaris"
        Me.btnTriaCompteSousISalaris.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteSousISalaris.TabIndex = 12
        Me.btnTriaCompteSousISalaris.TabStop = False
        Me.btnTriaCompteSousISalaris.UseVisualStyleBackColor = True
        '
        'btnTriaPartida
        '
        Me.btnTriaPartida.AutoSize = True
        Me.btnTriaPartida.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPartida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPartida.Image = CType(resources.GetObject("btnTriaPartida.Image"), System.Drawing.Image)
        Me.btnTriaPartida.Location = New System.Drawing.Point(379, 600)
        Me.btnTriaPartida.Name = "btnTriaPartida"
        Me.btnTriaPartida.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPartida.TabIndex = 265
        Me.btnTriaPartida.TabStop = False
        Me.btnTriaPartida.UseVisualStyleBackColor = True
        '
        'txtPartida
        '
        Me.txtPartida.Location = New System.Drawing.Point(303, 602)
        Me.txtPartida.Name = "txtPartida"
        Me.txtPartida.Size = New System.Drawing.Size(74, 20)
        Me.txtPartida.TabIndex = 263
        '
        'lblAssignaPartida
        '
        Me.lblAssignaPartida.BackColor = System.Drawing.Color.Transparent
        Me.lblAssignaPartida.Location = New System.Drawing.Point(-11, 602)
        Me.lblAssignaPartida.Name = "lblAssignaPartida"
        Me.lblAssignaPartida.Size = New System.Drawing.Size(308, 19)
        Me.lblAssignaPartida.TabIndex = 264
        Me.lblAssignaPartida.Tag = ""
        Me.lblAssignaPartida.Text = "Partida"
        Me.lblAssignaPartida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmComptesGastos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 753)
        Me.Controls.Add(Me.btnTriaPartida)
        Me.Controls.Add(Me.txtPartida)
        Me.Controls.Add(Me.lblAssignaPartida)
        Me.Controls.Add(Me.pnlCompteInversio)
        Me.Controls.Add(Me.pnlCompteViatgesIEstancies)
        Me.Controls.Add(Me.pnlCompteAjudes)
        Me.Controls.Add(Me.pnlCompteReparacionsIConservacio)
        Me.Controls.Add(Me.pnlCompteAltresTributs)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteInversio)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteViatgesIEstancies)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteAjudes)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteReparacionsIConservacio)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteAltresTributs)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial)
        Me.Controls.Add(Me.btnFiltratgeMultipleComptePublicitat)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteAprovisionament)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis)
        Me.Controls.Add(Me.btnFiltratgeMultipleComptePrimaAssegurances)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteSuministres)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteArrendamentsICanonsEquips)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteArrendamentsICanonsImmobles)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteArrendamentServeis)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteSeguretatSocial)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteSousISalaris)
        Me.Controls.Add(Me.pnlCompteServeisProfessionalsIndependents)
        Me.Controls.Add(Me.pnlCompteAmortitzacioImmobilitzatMaterial)
        Me.Controls.Add(Me.pnlCompteTreballsRealitzatsAltresEmpreses)
        Me.Controls.Add(Me.pnlComptePublicitat)
        Me.Controls.Add(Me.pnlCompteAprovisionament)
        Me.Controls.Add(Me.pnlCompteCompraBensIAltresServeis)
        Me.Controls.Add(Me.pnlComptePrimaAssegurances)
        Me.Controls.Add(Me.pnlCompteSuministres)
        Me.Controls.Add(Me.pnlCompteArrendamentsICanonsEquips)
        Me.Controls.Add(Me.pnlCompteArrendamentsICanonsImmobles)
        Me.Controls.Add(Me.pnlCompteArrendamentServeis)
        Me.Controls.Add(Me.pnlCompteSeguretatSocial)
        Me.Controls.Add(Me.pnlCompteSousISalaris)
        Me.Controls.Add(Me.btnTriaCompteInversio)
        Me.Controls.Add(Me.txtInversio)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.btnTriaCompteViatgesIEstancies)
        Me.Controls.Add(Me.txtViatgesIEstancies)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.btnTriaCompteAjudes)
        Me.Controls.Add(Me.txtAjudes)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.btnTriaCompteReparacionsIConservacio)
        Me.Controls.Add(Me.txtReparacionsIConservacio)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btnTriaCompteAltresTributs)
        Me.Controls.Add(Me.txtAltresTributs)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.btnTriaCompteServeisProfessionalsIndependents)
        Me.Controls.Add(Me.txtServeisProfessionalsIndependents)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnTriaCompteAmortitzacióImmobilitzatMaterial)
        Me.Controls.Add(Me.txtAmortitzacioImmobilitzatMaterial)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.btnTriaCompteTreballsRealitzatsAltresEmpreses)
        Me.Controls.Add(Me.txtTreballsRealitzatsAltresEmpreses)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnTriaComptePublicitat)
        Me.Controls.Add(Me.txtPublicitat)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnTriaCompteAprovisionament)
        Me.Controls.Add(Me.txtAprovisionament)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnTriaCompteCompraBensIAltresServeis)
        Me.Controls.Add(Me.txtCompraBensIAltresServeis)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnTriaComptePrimaAssegurances)
        Me.Controls.Add(Me.txtPrimaAssegurances)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnTriaCompteSuministres)
        Me.Controls.Add(Me.txtSuministres)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnTriaCompteArrendamentsICànonsEquips)
        Me.Controls.Add(Me.txtArrendamentsICanonsEquips)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnTriaCompteArrendamentsICànonsImmobles)
        Me.Controls.Add(Me.txtArrendamentsICanonsImmobles)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnTriaCompteArrendamentServeis)
        Me.Controls.Add(Me.txtArrendamentServeis)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.btnTriaCompteSeguretatSocial)
        Me.Controls.Add(Me.txtSeguretatSocial)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnTriaCompteSousISalaris)
        Me.Controls.Add(Me.txtSousISalaris)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(455, 684)
        Me.Name = "frmComptesGastos"
        Me.Text = "frmComptesGastos"
        Me.pnlCompteSousISalaris.ResumeLayout(False)
        Me.pnlCompteSousISalaris.PerformLayout()
        Me.pnlCompteSeguretatSocial.ResumeLayout(False)
        Me.pnlCompteSeguretatSocial.PerformLayout()
        Me.pnlCompteArrendamentServeis.ResumeLayout(False)
        Me.pnlCompteArrendamentServeis.PerformLayout()
        Me.pnlCompteArrendamentsICanonsImmobles.ResumeLayout(False)
        Me.pnlCompteArrendamentsICanonsImmobles.PerformLayout()
        Me.pnlCompteArrendamentsICanonsEquips.ResumeLayout(False)
        Me.pnlCompteArrendamentsICanonsEquips.PerformLayout()
        Me.pnlCompteSuministres.ResumeLayout(False)
        Me.pnlCompteSuministres.PerformLayout()
        Me.pnlComptePrimaAssegurances.ResumeLayout(False)
        Me.pnlComptePrimaAssegurances.PerformLayout()
        Me.pnlCompteCompraBensIAltresServeis.ResumeLayout(False)
        Me.pnlCompteCompraBensIAltresServeis.PerformLayout()
        Me.pnlCompteAprovisionament.ResumeLayout(False)
        Me.pnlCompteAprovisionament.PerformLayout()
        Me.pnlComptePublicitat.ResumeLayout(False)
        Me.pnlComptePublicitat.PerformLayout()
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.ResumeLayout(False)
        Me.pnlCompteTreballsRealitzatsAltresEmpreses.PerformLayout()
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.ResumeLayout(False)
        Me.pnlCompteAmortitzacioImmobilitzatMaterial.PerformLayout()
        Me.pnlCompteServeisProfessionalsIndependents.ResumeLayout(False)
        Me.pnlCompteAltresTributs.ResumeLayout(False)
        Me.pnlCompteAltresTributs.PerformLayout()
        Me.pnlCompteReparacionsIConservacio.ResumeLayout(False)
        Me.pnlCompteReparacionsIConservacio.PerformLayout()
        Me.pnlCompteAjudes.ResumeLayout(False)
        Me.pnlCompteAjudes.PerformLayout()
        Me.pnlCompteViatgesIEstancies.ResumeLayout(False)
        Me.pnlCompteViatgesIEstancies.PerformLayout()
        Me.pnlCompteInversio.ResumeLayout(False)
        Me.pnlCompteInversio.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
