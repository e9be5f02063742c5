Partial Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmValteRenMenúGeneral))
        Me.lblPunt = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuComptabilitats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObrirComptabilitat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuObrir1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObrir2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObrir3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObrir4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObrir5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObrir6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObrir7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObrir8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObrir9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObrir10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditarLlistaRecents = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTancarComptabilitat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxius = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusPlaDeComptes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusCentresDeCost = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusAssentaments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusAssentamentsPredefinits = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusIva = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusIvaRep = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusIvaSup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusIvaHabituals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusRetenIRPF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusDonacions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusVencimCobr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusVencimPaga = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusVencimPagaManteniment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusVencimPagaTransferencies = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusDivises = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusDadesFiscals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiusComptesBancaris = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsIResums = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsPlaDeComptes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsDiariAssentaments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsDiariResum3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsExtractesDeCompte = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsExtractesDeCompteExtracteIndividual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsExtractesDeCompteLlistats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsIva = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsIvaRep = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsIvaSup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsIvaLiquidació = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogIVA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsRetencionsIRPF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsDonacions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsCarteraClients = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsCCLlistatEfectesClient = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsccLlistatRemeses = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsVencimCobr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsVencimPaga = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsSumesiSaldos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsBalançosEstructurats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsBalançosEstructuratsImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsBalançosEstructuratsModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsComptesAnualsOficials = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsValorsAcumulats14Periodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsResumCliPro = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsRelacDespeses = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResum347 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLlistatsCostos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCostosLlistatExtracteCentre = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtracteDeMovimentsPerPressupostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtracteDeMovimentsPerPartidaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCostosSumesISaldos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCostosResumGeneralExplotació = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsBalançosEstructuratsCost = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatsBalançosEstructuratsCostosModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFinal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFinalRegularització = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFinalTancament = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFinalObertura = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFinalOberturaNova = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFinalOberturaActualització = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCGestióCarteraDeClients = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCHeretarVencimCobr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCFacturesIEfectesACobrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCAgentsComercials = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCCobraments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCRemesesRebutsCobrament = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCRemesesRebutsDescompte = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCBaixaCobramentDescomptats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCXecs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCXecsIngrés = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCImpagats = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCCUtilitats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCEliminacióAntics = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCCompteEfectesDescomptats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCSèrieAgrupacióEfectes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCExportacióEfectes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCCTraspassarCarteraExercici = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAmortitzacions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitatsActual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualCaracterístiques = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualCompactarBD = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActualitzarMdb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReacumularAssentaments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnexionar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanviMassiuCodiComptesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFtpPujarActual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualImportació = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualImportExtracteBancariExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualImportacióFacturesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualImportacióAssentamentsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualImportarTxtKais = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualImportarDadesFiscalsIComplementàries = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualImportarArxiuTxt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualExportació = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualExportacióDadesFiscals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualTeclesDeFunció = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualCopiarEnziparEnviar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualAssignacioComptesEspecials = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsActualActualitzarConsolidacio = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsCreacióNovesComptabilitats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsCrearComptabilitatBuida = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsCrearComptabilitatPlena = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsConsolidarComptabilitats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilsPlaGeneralDeComptabilitat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlaOficial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBalOficialPlantilla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBalOficialPlantillaDetallat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBalOficialComptesAssign = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUtilitatsAltres = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitatsInstallarComponentCrystalReportsnet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitatsInstalarmysqlconnectornet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIPPublica = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOpcionsPrograma = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacióSistema = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLlicenciaProducte = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVersions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTutorial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReferent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuConsultarNovetats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitatsCercarActualitzacions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAssistènciaRemota = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAssistènciaRemotaDescarregar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAssistènciaRemotaObrir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAssistènciaRapida = New System.Windows.Forms.ToolStripMenuItem()
        Me.LecturaFacturaEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompararXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SignarXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorregirXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarAssentamentsXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripIdioma = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripTmpFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TS1btnComptes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS1btnAssentaments = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS1btnExtractes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS1btnCentresdeCost = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pictCandau = New System.Windows.Forms.PictureBox()
        Me.PerduesIGuanysPerPressupostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.pictCandau, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPunt
        '
        Me.lblPunt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPunt.AutoSize = True
        Me.lblPunt.Location = New System.Drawing.Point(1003, 421)
        Me.lblPunt.Name = "lblPunt"
        Me.lblPunt.Size = New System.Drawing.Size(10, 13)
        Me.lblPunt.TabIndex = 17
        Me.lblPunt.Text = "."
        Me.lblPunt.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowMerge = False
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuComptabilitats, Me.mnuArxius, Me.mnuLlistatsIResums, Me.mnuFinal, Me.mnuCCGestióCarteraDeClients, Me.mnuAmortitzacions, Me.mnuUtilitats})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1013, 24)
        Me.MenuStrip1.TabIndex = 19
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuComptabilitats
        '
        Me.mnuComptabilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuObrirComptabilitat, Me.ToolStripSeparator1, Me.mnuObrir1, Me.mnuObrir2, Me.mnuObrir3, Me.mnuObrir4, Me.mnuObrir5, Me.mnuObrir6, Me.mnuObrir7, Me.mnuObrir8, Me.mnuObrir9, Me.mnuObrir10, Me.ToolStripSeparator2, Me.mnuEditarLlistaRecents, Me.ToolStripSeparator3, Me.mnuTancarComptabilitat, Me.ToolStripSeparator4, Me.mnuSortir})
        Me.mnuComptabilitats.Name = "mnuComptabilitats"
        Me.mnuComptabilitats.Size = New System.Drawing.Size(97, 20)
        Me.mnuComptabilitats.Tag = "1001"
        Me.mnuComptabilitats.Text = "Comptabilitats"
        '
        'mnuObrirComptabilitat
        '
        Me.mnuObrirComptabilitat.Image = CType(resources.GetObject("mnuObrirComptabilitat.Image"), System.Drawing.Image)
        Me.mnuObrirComptabilitat.Name = "mnuObrirComptabilitat"
        Me.mnuObrirComptabilitat.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrirComptabilitat.Tag = "1002"
        Me.mnuObrirComptabilitat.Text = "Obrir una comptabilitat existent"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(239, 6)
        '
        'mnuObrir1
        '
        Me.mnuObrir1.Name = "mnuObrir1"
        Me.mnuObrir1.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrir1.Text = "mnuObrir1"
        '
        'mnuObrir2
        '
        Me.mnuObrir2.Name = "mnuObrir2"
        Me.mnuObrir2.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrir2.Text = "mnuObrir2"
        '
        'mnuObrir3
        '
        Me.mnuObrir3.Name = "mnuObrir3"
        Me.mnuObrir3.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrir3.Text = "mnuObrir3"
        '
        'mnuObrir4
        '
        Me.mnuObrir4.Name = "mnuObrir4"
        Me.mnuObrir4.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrir4.Text = "mnuObrir4"
        '
        'mnuObrir5
        '
        Me.mnuObrir5.Name = "mnuObrir5"
        Me.mnuObrir5.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrir5.Text = "mnuObrir5"
        '
        'mnuObrir6
        '
        Me.mnuObrir6.Name = "mnuObrir6"
        Me.mnuObrir6.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrir6.Text = "mnuObrir6"
        '
        'mnuObrir7
        '
        Me.mnuObrir7.Name = "mnuObrir7"
        Me.mnuObrir7.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrir7.Text = "mnuObrir7"
        '
        'mnuObrir8
        '
        Me.mnuObrir8.Name = "mnuObrir8"
        Me.mnuObrir8.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrir8.Text = "mnuObrir8"
        '
        'mnuObrir9
        '
        Me.mnuObrir9.Name = "mnuObrir9"
        Me.mnuObrir9.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrir9.Text = "mnuObrir9"
        '
        'mnuObrir10
        '
        Me.mnuObrir10.Name = "mnuObrir10"
        Me.mnuObrir10.Size = New System.Drawing.Size(242, 22)
        Me.mnuObrir10.Text = "mnuObrir10"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(239, 6)
        '
        'mnuEditarLlistaRecents
        '
        Me.mnuEditarLlistaRecents.Name = "mnuEditarLlistaRecents"
        Me.mnuEditarLlistaRecents.Size = New System.Drawing.Size(242, 22)
        Me.mnuEditarLlistaRecents.Tag = "1004"
        Me.mnuEditarLlistaRecents.Text = "Editar la llista de recents"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(239, 6)
        '
        'mnuTancarComptabilitat
        '
        Me.mnuTancarComptabilitat.Name = "mnuTancarComptabilitat"
        Me.mnuTancarComptabilitat.Size = New System.Drawing.Size(242, 22)
        Me.mnuTancarComptabilitat.Tag = "1003"
        Me.mnuTancarComptabilitat.Text = "Tancar la comptabilitat"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(239, 6)
        '
        'mnuSortir
        '
        Me.mnuSortir.Image = CType(resources.GetObject("mnuSortir.Image"), System.Drawing.Image)
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(242, 22)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "Sortir"
        '
        'mnuArxius
        '
        Me.mnuArxius.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArxiusPlaDeComptes, Me.mnuArxiusCentresDeCost, Me.mnuArxiusAssentaments, Me.mnuArxiusAssentamentsPredefinits, Me.mnuArxiusIva, Me.mnuArxiusRetenIRPF, Me.mnuArxiusDonacions, Me.mnuArxiusVencimCobr, Me.mnuArxiusVencimPaga, Me.mnuArxiusDivises, Me.mnuArxiusDadesFiscals, Me.mnuArxiusComptesBancaris})
        Me.mnuArxius.Name = "mnuArxius"
        Me.mnuArxius.Size = New System.Drawing.Size(52, 20)
        Me.mnuArxius.Tag = "1010"
        Me.mnuArxius.Text = "Arxius"
        '
        'mnuArxiusPlaDeComptes
        '
        Me.mnuArxiusPlaDeComptes.Name = "mnuArxiusPlaDeComptes"
        Me.mnuArxiusPlaDeComptes.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusPlaDeComptes.Tag = "1011"
        Me.mnuArxiusPlaDeComptes.Text = "Pla de Comptes"
        '
        'mnuArxiusCentresDeCost
        '
        Me.mnuArxiusCentresDeCost.Name = "mnuArxiusCentresDeCost"
        Me.mnuArxiusCentresDeCost.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusCentresDeCost.Tag = "1012"
        Me.mnuArxiusCentresDeCost.Text = "Centres de Cost"
        '
        'mnuArxiusAssentaments
        '
        Me.mnuArxiusAssentaments.Name = "mnuArxiusAssentaments"
        Me.mnuArxiusAssentaments.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusAssentaments.Tag = "1013"
        Me.mnuArxiusAssentaments.Text = "Assentaments"
        '
        'mnuArxiusAssentamentsPredefinits
        '
        Me.mnuArxiusAssentamentsPredefinits.Name = "mnuArxiusAssentamentsPredefinits"
        Me.mnuArxiusAssentamentsPredefinits.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusAssentamentsPredefinits.Tag = "1014"
        Me.mnuArxiusAssentamentsPredefinits.Text = "Assentaments predefinits"
        '
        'mnuArxiusIva
        '
        Me.mnuArxiusIva.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArxiusIvaRep, Me.mnuArxiusIvaSup, Me.mnuArxiusIvaHabituals})
        Me.mnuArxiusIva.Name = "mnuArxiusIva"
        Me.mnuArxiusIva.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusIva.Tag = "1015"
        Me.mnuArxiusIva.Text = "Registre d'&Iva"
        '
        'mnuArxiusIvaRep
        '
        Me.mnuArxiusIvaRep.Name = "mnuArxiusIvaRep"
        Me.mnuArxiusIvaRep.Size = New System.Drawing.Size(227, 22)
        Me.mnuArxiusIvaRep.Tag = "1016"
        Me.mnuArxiusIvaRep.Text = "IVA Repercutit"
        '
        'mnuArxiusIvaSup
        '
        Me.mnuArxiusIvaSup.Name = "mnuArxiusIvaSup"
        Me.mnuArxiusIvaSup.Size = New System.Drawing.Size(227, 22)
        Me.mnuArxiusIvaSup.Tag = "1017"
        Me.mnuArxiusIvaSup.Text = "IVA Suportat"
        '
        'mnuArxiusIvaHabituals
        '
        Me.mnuArxiusIvaHabituals.Name = "mnuArxiusIvaHabituals"
        Me.mnuArxiusIvaHabituals.Size = New System.Drawing.Size(227, 22)
        Me.mnuArxiusIvaHabituals.Tag = "1018"
        Me.mnuArxiusIvaHabituals.Text = "Taula de tipus d'IVA habituals"
        '
        'mnuArxiusRetenIRPF
        '
        Me.mnuArxiusRetenIRPF.Name = "mnuArxiusRetenIRPF"
        Me.mnuArxiusRetenIRPF.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusRetenIRPF.Tag = "1022"
        Me.mnuArxiusRetenIRPF.Text = "Retencions IRPF"
        '
        'mnuArxiusDonacions
        '
        Me.mnuArxiusDonacions.Name = "mnuArxiusDonacions"
        Me.mnuArxiusDonacions.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusDonacions.Tag = "2300"
        Me.mnuArxiusDonacions.Text = "Donacions (model 182)"
        '
        'mnuArxiusVencimCobr
        '
        Me.mnuArxiusVencimCobr.Name = "mnuArxiusVencimCobr"
        Me.mnuArxiusVencimCobr.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusVencimCobr.Tag = "1019"
        Me.mnuArxiusVencimCobr.Text = "Efectes a Cobrar"
        '
        'mnuArxiusVencimPaga
        '
        Me.mnuArxiusVencimPaga.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArxiusVencimPagaManteniment, Me.mnuArxiusVencimPagaTransferencies})
        Me.mnuArxiusVencimPaga.Name = "mnuArxiusVencimPaga"
        Me.mnuArxiusVencimPaga.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusVencimPaga.Tag = "1020"
        Me.mnuArxiusVencimPaga.Text = "Efectes a Pagar"
        '
        'mnuArxiusVencimPagaManteniment
        '
        Me.mnuArxiusVencimPagaManteniment.Name = "mnuArxiusVencimPagaManteniment"
        Me.mnuArxiusVencimPagaManteniment.Size = New System.Drawing.Size(252, 22)
        Me.mnuArxiusVencimPagaManteniment.Tag = "1020.1"
        Me.mnuArxiusVencimPagaManteniment.Text = "Manteniment dels efectes a pagar"
        '
        'mnuArxiusVencimPagaTransferencies
        '
        Me.mnuArxiusVencimPagaTransferencies.Name = "mnuArxiusVencimPagaTransferencies"
        Me.mnuArxiusVencimPagaTransferencies.Size = New System.Drawing.Size(252, 22)
        Me.mnuArxiusVencimPagaTransferencies.Tag = "2075"
        Me.mnuArxiusVencimPagaTransferencies.Text = "Transferències (SEPA34-14)"
        '
        'mnuArxiusDivises
        '
        Me.mnuArxiusDivises.Name = "mnuArxiusDivises"
        Me.mnuArxiusDivises.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusDivises.Tag = "1021"
        Me.mnuArxiusDivises.Text = "Divises"
        '
        'mnuArxiusDadesFiscals
        '
        Me.mnuArxiusDadesFiscals.Name = "mnuArxiusDadesFiscals"
        Me.mnuArxiusDadesFiscals.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusDadesFiscals.Tag = "1023"
        Me.mnuArxiusDadesFiscals.Text = "Dades d'identificació fiscal"
        '
        'mnuArxiusComptesBancaris
        '
        Me.mnuArxiusComptesBancaris.Name = "mnuArxiusComptesBancaris"
        Me.mnuArxiusComptesBancaris.Size = New System.Drawing.Size(214, 22)
        Me.mnuArxiusComptesBancaris.Tag = "Bancs i Comptes bancaris{ES}Bancos y Cuentas bancarias"
        Me.mnuArxiusComptesBancaris.Text = "Bancs i Comptes bancaris"
        '
        'mnuLlistatsIResums
        '
        Me.mnuLlistatsIResums.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatsPlaDeComptes, Me.mnuLlistatsDiariAssentaments, Me.mnuLlistatsDiariResum3, Me.mnuLlistatsExtractesDeCompte, Me.mnuLlistatsIva, Me.mnuLlistatsRetencionsIRPF, Me.mnuLlistatsDonacions, Me.mnuLlistatsCarteraClients, Me.mnuLlistatsVencimCobr, Me.mnuLlistatsVencimPaga, Me.mnuLlistatsSumesiSaldos, Me.mnuLlistatsBalançosEstructurats, Me.mnuLlistatsComptesAnualsOficials, Me.mnuLlistatsValorsAcumulats14Periodes, Me.mnuLlistatsResumCliPro, Me.mnuLlistatsRelacDespeses, Me.mnuResum347, Me.ToolStripSeparator5, Me.mnuLlistatsCostos})
        Me.mnuLlistatsIResums.Name = "mnuLlistatsIResums"
        Me.mnuLlistatsIResums.Size = New System.Drawing.Size(105, 20)
        Me.mnuLlistatsIResums.Tag = "1030"
        Me.mnuLlistatsIResums.Text = "Llistats i Resums"
        '
        'mnuLlistatsPlaDeComptes
        '
        Me.mnuLlistatsPlaDeComptes.Name = "mnuLlistatsPlaDeComptes"
        Me.mnuLlistatsPlaDeComptes.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsPlaDeComptes.Tag = "1011"
        Me.mnuLlistatsPlaDeComptes.Text = "Pla de Comptes"
        '
        'mnuLlistatsDiariAssentaments
        '
        Me.mnuLlistatsDiariAssentaments.Name = "mnuLlistatsDiariAssentaments"
        Me.mnuLlistatsDiariAssentaments.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsDiariAssentaments.Tag = "1300.02"
        Me.mnuLlistatsDiariAssentaments.Text = "Diari d'Assentaments"
        '
        'mnuLlistatsDiariResum3
        '
        Me.mnuLlistatsDiariResum3.Name = "mnuLlistatsDiariResum3"
        Me.mnuLlistatsDiariResum3.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsDiariResum3.Tag = "1321.01"
        Me.mnuLlistatsDiariResum3.Text = "Diari resumit mensual a 3 dígits"
        '
        'mnuLlistatsExtractesDeCompte
        '
        Me.mnuLlistatsExtractesDeCompte.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatsExtractesDeCompteExtracteIndividual, Me.mnuLlistatsExtractesDeCompteLlistats})
        Me.mnuLlistatsExtractesDeCompte.Name = "mnuLlistatsExtractesDeCompte"
        Me.mnuLlistatsExtractesDeCompte.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsExtractesDeCompte.Tag = "1031"
        Me.mnuLlistatsExtractesDeCompte.Text = "Extractes de Compte"
        '
        'mnuLlistatsExtractesDeCompteExtracteIndividual
        '
        Me.mnuLlistatsExtractesDeCompteExtracteIndividual.Name = "mnuLlistatsExtractesDeCompteExtracteIndividual"
        Me.mnuLlistatsExtractesDeCompteExtracteIndividual.Size = New System.Drawing.Size(236, 22)
        Me.mnuLlistatsExtractesDeCompteExtracteIndividual.Tag = "1031.1"
        Me.mnuLlistatsExtractesDeCompteExtracteIndividual.Text = "Extracte individual per pantalla"
        '
        'mnuLlistatsExtractesDeCompteLlistats
        '
        Me.mnuLlistatsExtractesDeCompteLlistats.Name = "mnuLlistatsExtractesDeCompteLlistats"
        Me.mnuLlistatsExtractesDeCompteLlistats.Size = New System.Drawing.Size(236, 22)
        Me.mnuLlistatsExtractesDeCompteLlistats.Tag = "1031.2"
        Me.mnuLlistatsExtractesDeCompteLlistats.Text = "Llistats"
        '
        'mnuLlistatsIva
        '
        Me.mnuLlistatsIva.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatsIvaRep, Me.mnuLlistatsIvaSup, Me.mnuLlistatsIvaLiquidació, Me.mnuLogIVA})
        Me.mnuLlistatsIva.Name = "mnuLlistatsIva"
        Me.mnuLlistatsIva.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsIva.Tag = "1015"
        Me.mnuLlistatsIva.Text = "Registre d'IVA"
        '
        'mnuLlistatsIvaRep
        '
        Me.mnuLlistatsIvaRep.Name = "mnuLlistatsIvaRep"
        Me.mnuLlistatsIvaRep.Size = New System.Drawing.Size(433, 22)
        Me.mnuLlistatsIvaRep.Tag = "1016"
        Me.mnuLlistatsIvaRep.Text = "IVA Repercutit"
        '
        'mnuLlistatsIvaSup
        '
        Me.mnuLlistatsIvaSup.Name = "mnuLlistatsIvaSup"
        Me.mnuLlistatsIvaSup.Size = New System.Drawing.Size(433, 22)
        Me.mnuLlistatsIvaSup.Tag = "1017"
        Me.mnuLlistatsIvaSup.Text = "IVA Suportat"
        '
        'mnuLlistatsIvaLiquidació
        '
        Me.mnuLlistatsIvaLiquidació.Name = "mnuLlistatsIvaLiquidació"
        Me.mnuLlistatsIvaLiquidació.Size = New System.Drawing.Size(433, 22)
        Me.mnuLlistatsIvaLiquidació.Tag = "Proposta de liquidació d'IVA mensual / trimestral{ES}Propuesta de liquidación de" & _
    " IVA mensual / trimestral"
        Me.mnuLlistatsIvaLiquidació.Text = "Proposta de liquidació d'IVA mensual / trimestral ### PENDENT ###"
        Me.mnuLlistatsIvaLiquidació.Visible = False
        '
        'mnuLogIVA
        '
        Me.mnuLogIVA.Name = "mnuLogIVA"
        Me.mnuLogIVA.Size = New System.Drawing.Size(433, 22)
        Me.mnuLogIVA.Text = "Log IVA"
        '
        'mnuLlistatsRetencionsIRPF
        '
        Me.mnuLlistatsRetencionsIRPF.Name = "mnuLlistatsRetencionsIRPF"
        Me.mnuLlistatsRetencionsIRPF.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsRetencionsIRPF.Tag = "1022"
        Me.mnuLlistatsRetencionsIRPF.Text = "Retencions IRPF"
        '
        'mnuLlistatsDonacions
        '
        Me.mnuLlistatsDonacions.Name = "mnuLlistatsDonacions"
        Me.mnuLlistatsDonacions.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsDonacions.Tag = "2300"
        Me.mnuLlistatsDonacions.Text = "Donacions (model 182)"
        '
        'mnuLlistatsCarteraClients
        '
        Me.mnuLlistatsCarteraClients.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatsCCLlistatEfectesClient, Me.mnuLlistatsccLlistatRemeses})
        Me.mnuLlistatsCarteraClients.Name = "mnuLlistatsCarteraClients"
        Me.mnuLlistatsCarteraClients.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsCarteraClients.Tag = "1202.001"
        Me.mnuLlistatsCarteraClients.Text = "Cartera de Clients"
        '
        'mnuLlistatsCCLlistatEfectesClient
        '
        Me.mnuLlistatsCCLlistatEfectesClient.Name = "mnuLlistatsCCLlistatEfectesClient"
        Me.mnuLlistatsCCLlistatEfectesClient.Size = New System.Drawing.Size(240, 22)
        Me.mnuLlistatsCCLlistatEfectesClient.Tag = "Llistat d'efectes per client{ES}Listado de efectos por cliente"
        Me.mnuLlistatsCCLlistatEfectesClient.Text = "Llistat d'efectes per client"
        '
        'mnuLlistatsccLlistatRemeses
        '
        Me.mnuLlistatsccLlistatRemeses.Name = "mnuLlistatsccLlistatRemeses"
        Me.mnuLlistatsccLlistatRemeses.Size = New System.Drawing.Size(240, 22)
        Me.mnuLlistatsccLlistatRemeses.Tag = "Llistat de remeses al cobrament{ES}Listado de remesas al cobro"
        Me.mnuLlistatsccLlistatRemeses.Text = "Llistat de remeses al cobrament"
        '
        'mnuLlistatsVencimCobr
        '
        Me.mnuLlistatsVencimCobr.Name = "mnuLlistatsVencimCobr"
        Me.mnuLlistatsVencimCobr.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsVencimCobr.Tag = "1019"
        Me.mnuLlistatsVencimCobr.Text = "Efectes a Cobrar"
        '
        'mnuLlistatsVencimPaga
        '
        Me.mnuLlistatsVencimPaga.Name = "mnuLlistatsVencimPaga"
        Me.mnuLlistatsVencimPaga.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsVencimPaga.Tag = "1020"
        Me.mnuLlistatsVencimPaga.Text = "Efectes a Pagar"
        '
        'mnuLlistatsSumesiSaldos
        '
        Me.mnuLlistatsSumesiSaldos.Name = "mnuLlistatsSumesiSaldos"
        Me.mnuLlistatsSumesiSaldos.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsSumesiSaldos.Tag = "1032"
        Me.mnuLlistatsSumesiSaldos.Text = "Balanç de Sumes i Saldos"
        '
        'mnuLlistatsBalançosEstructurats
        '
        Me.mnuLlistatsBalançosEstructurats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatsBalançosEstructuratsImprimir, Me.mnuLlistatsBalançosEstructuratsModificar})
        Me.mnuLlistatsBalançosEstructurats.Name = "mnuLlistatsBalançosEstructurats"
        Me.mnuLlistatsBalançosEstructurats.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsBalançosEstructurats.Tag = "1033"
        Me.mnuLlistatsBalançosEstructurats.Text = "Balanços Estructurats"
        '
        'mnuLlistatsBalançosEstructuratsImprimir
        '
        Me.mnuLlistatsBalançosEstructuratsImprimir.Name = "mnuLlistatsBalançosEstructuratsImprimir"
        Me.mnuLlistatsBalançosEstructuratsImprimir.Size = New System.Drawing.Size(277, 22)
        Me.mnuLlistatsBalançosEstructuratsImprimir.Tag = "Imprimir balanços{ES}Imprimir balances"
        Me.mnuLlistatsBalançosEstructuratsImprimir.Text = "Imprimir balanços"
        '
        'mnuLlistatsBalançosEstructuratsModificar
        '
        Me.mnuLlistatsBalançosEstructuratsModificar.Name = "mnuLlistatsBalançosEstructuratsModificar"
        Me.mnuLlistatsBalançosEstructuratsModificar.Size = New System.Drawing.Size(277, 22)
        Me.mnuLlistatsBalançosEstructuratsModificar.Tag = "Crear i modificar estructures de balanç{ES}Crear y modificar estructuras de balan" & _
    "ce"
        Me.mnuLlistatsBalançosEstructuratsModificar.Text = "Crear i modificar estructures de balanç"
        '
        'mnuLlistatsComptesAnualsOficials
        '
        Me.mnuLlistatsComptesAnualsOficials.Name = "mnuLlistatsComptesAnualsOficials"
        Me.mnuLlistatsComptesAnualsOficials.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsComptesAnualsOficials.Tag = "1038"
        Me.mnuLlistatsComptesAnualsOficials.Text = "Comptes anuals oficials"
        '
        'mnuLlistatsValorsAcumulats14Periodes
        '
        Me.mnuLlistatsValorsAcumulats14Periodes.Name = "mnuLlistatsValorsAcumulats14Periodes"
        Me.mnuLlistatsValorsAcumulats14Periodes.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsValorsAcumulats14Periodes.Tag = "1037"
        Me.mnuLlistatsValorsAcumulats14Periodes.Text = "Valors acumulats 14 Periodes"
        '
        'mnuLlistatsResumCliPro
        '
        Me.mnuLlistatsResumCliPro.Name = "mnuLlistatsResumCliPro"
        Me.mnuLlistatsResumCliPro.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsResumCliPro.Tag = "1035"
        Me.mnuLlistatsResumCliPro.Text = "Resum per Clients / Proveïdors"
        '
        'mnuLlistatsRelacDespeses
        '
        Me.mnuLlistatsRelacDespeses.Name = "mnuLlistatsRelacDespeses"
        Me.mnuLlistatsRelacDespeses.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsRelacDespeses.Tag = "Relació de Ingressos / Despeses{ES}Relación de Ingresos / Gastos"
        Me.mnuLlistatsRelacDespeses.Text = "Relació de Ingressos / Despeses"
        '
        'mnuResum347
        '
        Me.mnuResum347.Name = "mnuResum347"
        Me.mnuResum347.Size = New System.Drawing.Size(312, 22)
        Me.mnuResum347.Tag = "1039"
        Me.mnuResum347.Text = "Resum d'operacions amb tercers (model 347)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(309, 6)
        '
        'mnuLlistatsCostos
        '
        Me.mnuLlistatsCostos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCostosLlistatExtracteCentre, Me.ExtracteDeMovimentsPerPressupostToolStripMenuItem, Me.ExtracteDeMovimentsPerPartidaToolStripMenuItem, Me.mnuCostosSumesISaldos, Me.mnuCostosResumGeneralExplotació, Me.mnuLlistatsBalançosEstructuratsCost, Me.mnuLlistatsBalançosEstructuratsCostosModificar, Me.PerduesIGuanysPerPressupostToolStripMenuItem})
        Me.mnuLlistatsCostos.Name = "mnuLlistatsCostos"
        Me.mnuLlistatsCostos.Size = New System.Drawing.Size(312, 22)
        Me.mnuLlistatsCostos.Tag = "1036"
        Me.mnuLlistatsCostos.Text = "Comptabilitat de Costos"
        '
        'mnuCostosLlistatExtracteCentre
        '
        Me.mnuCostosLlistatExtracteCentre.Name = "mnuCostosLlistatExtracteCentre"
        Me.mnuCostosLlistatExtracteCentre.Size = New System.Drawing.Size(375, 22)
        Me.mnuCostosLlistatExtracteCentre.Tag = "1031.500"
        Me.mnuCostosLlistatExtracteCentre.Text = "Extracte de moviments per Centre de Cost"
        '
        'ExtracteDeMovimentsPerPressupostToolStripMenuItem
        '
        Me.ExtracteDeMovimentsPerPressupostToolStripMenuItem.Name = "ExtracteDeMovimentsPerPressupostToolStripMenuItem"
        Me.ExtracteDeMovimentsPerPressupostToolStripMenuItem.Size = New System.Drawing.Size(375, 22)
        Me.ExtracteDeMovimentsPerPressupostToolStripMenuItem.Tag = "Extracte de moviments per Pressupost{ES}Extracto de movimientos por Presupuesto"
        Me.ExtracteDeMovimentsPerPressupostToolStripMenuItem.Text = "Extracte de moviments per Pressupost"
        '
        'ExtracteDeMovimentsPerPartidaToolStripMenuItem
        '
        Me.ExtracteDeMovimentsPerPartidaToolStripMenuItem.Name = "ExtracteDeMovimentsPerPartidaToolStripMenuItem"
        Me.ExtracteDeMovimentsPerPartidaToolStripMenuItem.Size = New System.Drawing.Size(375, 22)
        Me.ExtracteDeMovimentsPerPartidaToolStripMenuItem.Tag = "Extracte de moviments per Partida{ES}Extracto de movimentos por Partida"
        Me.ExtracteDeMovimentsPerPartidaToolStripMenuItem.Text = "Extracte de moviments per Partida"
        '
        'mnuCostosSumesISaldos
        '
        Me.mnuCostosSumesISaldos.Name = "mnuCostosSumesISaldos"
        Me.mnuCostosSumesISaldos.Size = New System.Drawing.Size(375, 22)
        Me.mnuCostosSumesISaldos.Tag = "1032"
        Me.mnuCostosSumesISaldos.Text = "Balanç de Sumes i Saldos"
        '
        'mnuCostosResumGeneralExplotació
        '
        Me.mnuCostosResumGeneralExplotació.Name = "mnuCostosResumGeneralExplotació"
        Me.mnuCostosResumGeneralExplotació.Size = New System.Drawing.Size(375, 22)
        Me.mnuCostosResumGeneralExplotació.Tag = "1036.1"
        Me.mnuCostosResumGeneralExplotació.Text = "Resum General d'Explotació"
        '
        'mnuLlistatsBalançosEstructuratsCost
        '
        Me.mnuLlistatsBalançosEstructuratsCost.Name = "mnuLlistatsBalançosEstructuratsCost"
        Me.mnuLlistatsBalançosEstructuratsCost.Size = New System.Drawing.Size(375, 22)
        Me.mnuLlistatsBalançosEstructuratsCost.Tag = "Executar un balanç estructurat{ES}Ejecutar un balance estructurado"
        Me.mnuLlistatsBalançosEstructuratsCost.Text = "Executar un balanç estructurat"
        '
        'mnuLlistatsBalançosEstructuratsCostosModificar
        '
        Me.mnuLlistatsBalançosEstructuratsCostosModificar.Name = "mnuLlistatsBalançosEstructuratsCostosModificar"
        Me.mnuLlistatsBalançosEstructuratsCostosModificar.Size = New System.Drawing.Size(375, 22)
        Me.mnuLlistatsBalançosEstructuratsCostosModificar.Tag = "Crear i modificar estructures de balanç de centres de cost{ES}Crear y modificar e" & _
    "structuras de balance de centros de coste"
        Me.mnuLlistatsBalançosEstructuratsCostosModificar.Text = "Crear i modificar estructures de balanç de centres de cost"
        '
        'mnuFinal
        '
        Me.mnuFinal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFinalRegularització, Me.mnuFinalTancament, Me.mnuFinalObertura})
        Me.mnuFinal.Name = "mnuFinal"
        Me.mnuFinal.Size = New System.Drawing.Size(97, 20)
        Me.mnuFinal.Tag = "1040"
        Me.mnuFinal.Text = "Final d'Exercici"
        '
        'mnuFinalRegularització
        '
        Me.mnuFinalRegularització.Name = "mnuFinalRegularització"
        Me.mnuFinalRegularització.Size = New System.Drawing.Size(263, 22)
        Me.mnuFinalRegularització.Tag = "1042"
        Me.mnuFinalRegularització.Text = "Regularització final comptes 6 i 7"
        '
        'mnuFinalTancament
        '
        Me.mnuFinalTancament.Name = "mnuFinalTancament"
        Me.mnuFinalTancament.Size = New System.Drawing.Size(263, 22)
        Me.mnuFinalTancament.Tag = "1043"
        Me.mnuFinalTancament.Text = "Tancament final del Pla de Comptes"
        '
        'mnuFinalObertura
        '
        Me.mnuFinalObertura.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFinalOberturaNova, Me.mnuFinalOberturaActualització})
        Me.mnuFinalObertura.Name = "mnuFinalObertura"
        Me.mnuFinalObertura.Size = New System.Drawing.Size(263, 22)
        Me.mnuFinalObertura.Tag = "1044"
        Me.mnuFinalObertura.Text = "Obertura del nou exercici"
        '
        'mnuFinalOberturaNova
        '
        Me.mnuFinalOberturaNova.Name = "mnuFinalOberturaNova"
        Me.mnuFinalOberturaNova.Size = New System.Drawing.Size(466, 22)
        Me.mnuFinalOberturaNova.Tag = "1044.001"
        Me.mnuFinalOberturaNova.Text = "Creació d'una nova comptabilitat i traspàs de la informació d'obertura"
        '
        'mnuFinalOberturaActualització
        '
        Me.mnuFinalOberturaActualització.Name = "mnuFinalOberturaActualització"
        Me.mnuFinalOberturaActualització.Size = New System.Drawing.Size(466, 22)
        Me.mnuFinalOberturaActualització.Tag = "1044.002"
        Me.mnuFinalOberturaActualització.Text = "Actualització de l'assentament d'obertura de la comptabil. del nou exercici"
        '
        'mnuCCGestióCarteraDeClients
        '
        Me.mnuCCGestióCarteraDeClients.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCCHeretarVencimCobr, Me.mnuCCFacturesIEfectesACobrar, Me.mnuCCAgentsComercials, Me.mnuCCCobraments, Me.mnuCCRemesesRebutsCobrament, Me.mnuCCRemesesRebutsDescompte, Me.mnuCCBaixaCobramentDescomptats, Me.mnuCCXecs, Me.mnuCCXecsIngrés, Me.mnuCCImpagats, Me.ToolStripSeparator8, Me.mnuCCUtilitats, Me.ToolStripSeparator9, Me.mnuCCTraspassarCarteraExercici})
        Me.mnuCCGestióCarteraDeClients.Name = "mnuCCGestióCarteraDeClients"
        Me.mnuCCGestióCarteraDeClients.Size = New System.Drawing.Size(144, 20)
        Me.mnuCCGestióCarteraDeClients.Tag = "1202.001"
        Me.mnuCCGestióCarteraDeClients.Text = "Gestió cartera de clients"
        '
        'mnuCCHeretarVencimCobr
        '
        Me.mnuCCHeretarVencimCobr.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCCHeretarVencimCobr.ForeColor = System.Drawing.Color.Navy
        Me.mnuCCHeretarVencimCobr.Name = "mnuCCHeretarVencimCobr"
        Me.mnuCCHeretarVencimCobr.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCHeretarVencimCobr.Tag = "Importar els efectes existents a la gestió bàsica d'efectes a cobrar{ES}Importar " & _
    "los efectos existentes en la gestión básica de efectos a cobrar"
        Me.mnuCCHeretarVencimCobr.Text = "Importar els efectes existents a la gestió bàsica d'efectes a cobrar"
        '
        'mnuCCFacturesIEfectesACobrar
        '
        Me.mnuCCFacturesIEfectesACobrar.Name = "mnuCCFacturesIEfectesACobrar"
        Me.mnuCCFacturesIEfectesACobrar.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCFacturesIEfectesACobrar.Tag = "Factures i efectes a cobrar{ES}Facturas y efectos a cobrar"
        Me.mnuCCFacturesIEfectesACobrar.Text = "Factures i efectes a cobrar"
        '
        'mnuCCAgentsComercials
        '
        Me.mnuCCAgentsComercials.Name = "mnuCCAgentsComercials"
        Me.mnuCCAgentsComercials.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCAgentsComercials.Tag = "Agents comercials{ES}Agentes comerciales"
        Me.mnuCCAgentsComercials.Text = "Agents comercials"
        '
        'mnuCCCobraments
        '
        Me.mnuCCCobraments.Name = "mnuCCCobraments"
        Me.mnuCCCobraments.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCCobraments.Tag = "Cobraments{ES}Cobros"
        Me.mnuCCCobraments.Text = "Cobraments"
        '
        'mnuCCRemesesRebutsCobrament
        '
        Me.mnuCCRemesesRebutsCobrament.Name = "mnuCCRemesesRebutsCobrament"
        Me.mnuCCRemesesRebutsCobrament.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCRemesesRebutsCobrament.Tag = "Remeses de rebuts al cobrament{ES}Remesas de recibos al cobro"
        Me.mnuCCRemesesRebutsCobrament.Text = "Remeses de rebuts al cobrament"
        '
        'mnuCCRemesesRebutsDescompte
        '
        Me.mnuCCRemesesRebutsDescompte.Name = "mnuCCRemesesRebutsDescompte"
        Me.mnuCCRemesesRebutsDescompte.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCRemesesRebutsDescompte.Tag = "Remeses de rebuts al descompte{ES}Remesas de recibos al descuento"
        Me.mnuCCRemesesRebutsDescompte.Text = "Remeses de rebuts al descompte"
        '
        'mnuCCBaixaCobramentDescomptats
        '
        Me.mnuCCBaixaCobramentDescomptats.Name = "mnuCCBaixaCobramentDescomptats"
        Me.mnuCCBaixaCobramentDescomptats.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCBaixaCobramentDescomptats.Tag = "Baixa per cobrament d'efectes descomptats{ES}Baja por cobro de efectos descontados"
        Me.mnuCCBaixaCobramentDescomptats.Text = "Baixa per cobrament d'efectes descomptats"
        '
        'mnuCCXecs
        '
        Me.mnuCCXecs.Name = "mnuCCXecs"
        Me.mnuCCXecs.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCXecs.Tag = "Xecs{ES}Cheques"
        Me.mnuCCXecs.Text = "Xecs"
        '
        'mnuCCXecsIngrés
        '
        Me.mnuCCXecsIngrés.Name = "mnuCCXecsIngrés"
        Me.mnuCCXecsIngrés.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCXecsIngrés.Tag = "Ingrés de xecs{ES}Ingreso de cheques"
        Me.mnuCCXecsIngrés.Text = "Ingrés de xecs"
        '
        'mnuCCImpagats
        '
        Me.mnuCCImpagats.Name = "mnuCCImpagats"
        Me.mnuCCImpagats.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCImpagats.Tag = "Notificació d'impagats{ES}Notificación d'impagados"
        Me.mnuCCImpagats.Text = "Notificació d'impagats"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(436, 6)
        '
        'mnuCCUtilitats
        '
        Me.mnuCCUtilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCCEliminacióAntics, Me.mnuCCCompteEfectesDescomptats, Me.mnuCCSèrieAgrupacióEfectes, Me.mnuCCExportacióEfectes})
        Me.mnuCCUtilitats.Name = "mnuCCUtilitats"
        Me.mnuCCUtilitats.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCUtilitats.Tag = "1050"
        Me.mnuCCUtilitats.Text = "Utilitats"
        '
        'mnuCCEliminacióAntics
        '
        Me.mnuCCEliminacióAntics.Name = "mnuCCEliminacióAntics"
        Me.mnuCCEliminacióAntics.Size = New System.Drawing.Size(407, 22)
        Me.mnuCCEliminacióAntics.Tag = "Eliminació d'elements antics{ES}Eliminación elementos antiguos"
        Me.mnuCCEliminacióAntics.Text = "Eliminació d'elements antics"
        '
        'mnuCCCompteEfectesDescomptats
        '
        Me.mnuCCCompteEfectesDescomptats.Name = "mnuCCCompteEfectesDescomptats"
        Me.mnuCCCompteEfectesDescomptats.Size = New System.Drawing.Size(407, 22)
        Me.mnuCCCompteEfectesDescomptats.Tag = "Establir el compte d'Efectes Descomptats{ES}Establecer la cuenta de efectos desco" & _
    "ntados"
        Me.mnuCCCompteEfectesDescomptats.Text = "Establir el compte d'Efectes Descomptats"
        '
        'mnuCCSèrieAgrupacióEfectes
        '
        Me.mnuCCSèrieAgrupacióEfectes.Name = "mnuCCSèrieAgrupacióEfectes"
        Me.mnuCCSèrieAgrupacióEfectes.Size = New System.Drawing.Size(407, 22)
        Me.mnuCCSèrieAgrupacióEfectes.Tag = "Establir la Sèrie per defecte per a l'agrupació de diversos efectes{ES}Establecer" & _
    " la serie por defecto para la agrupación de diversos efectos"
        Me.mnuCCSèrieAgrupacióEfectes.Text = "Establir la Sèrie per defecte per a l'agrupació de diversos efectes"
        '
        'mnuCCExportacióEfectes
        '
        Me.mnuCCExportacióEfectes.Name = "mnuCCExportacióEfectes"
        Me.mnuCCExportacióEfectes.Size = New System.Drawing.Size(407, 22)
        Me.mnuCCExportacióEfectes.Tag = "Exportació d'efectes de cartera{ES}Exportación de efectos de cartera"
        Me.mnuCCExportacióEfectes.Text = "Exportació d'efectes de cartera"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(436, 6)
        '
        'mnuCCTraspassarCarteraExercici
        '
        Me.mnuCCTraspassarCarteraExercici.Name = "mnuCCTraspassarCarteraExercici"
        Me.mnuCCTraspassarCarteraExercici.Size = New System.Drawing.Size(439, 22)
        Me.mnuCCTraspassarCarteraExercici.Tag = "Traspassar la cartera a un nou exercici{ES}Traspasar la cartera a un nuevo ejercicio"
        Me.mnuCCTraspassarCarteraExercici.Text = "Traspassar la cartera a un nou exercici"
        '
        'mnuAmortitzacions
        '
        Me.mnuAmortitzacions.Enabled = False
        Me.mnuAmortitzacions.Name = "mnuAmortitzacions"
        Me.mnuAmortitzacions.Size = New System.Drawing.Size(99, 20)
        Me.mnuAmortitzacions.Tag = "6600.001"
        Me.mnuAmortitzacions.Text = "Amortitzacions"
        '
        'mnuUtilitats
        '
        Me.mnuUtilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUtilitatsActual, Me.mnuUtilsCreacióNovesComptabilitats, Me.mnuUtilsPlaGeneralDeComptabilitat, Me.ToolStripSeparator11, Me.mnuUtilitatsAltres, Me.ToolStripSeparator13, Me.mnuOpcionsPrograma, Me.mnuInformacióSistema, Me.ToolStripSeparator14, Me.mnuLlicenciaProducte, Me.mnuVersions, Me.mnuTutorial, Me.mnuReferent, Me.ToolStripSeparator12, Me.mnuConsultarNovetats, Me.mnuUtilitatsCercarActualitzacions, Me.ToolStripSeparator15, Me.mnuAssistènciaRemota, Me.LecturaFacturaEToolStripMenuItem, Me.CompararXMLToolStripMenuItem, Me.SignarXMLToolStripMenuItem, Me.CorregirXMLToolStripMenuItem, Me.ImportarAssentamentsXMLToolStripMenuItem})
        Me.mnuUtilitats.Name = "mnuUtilitats"
        Me.mnuUtilitats.Size = New System.Drawing.Size(59, 20)
        Me.mnuUtilitats.Tag = "1050"
        Me.mnuUtilitats.Text = "Utilitats"
        '
        'mnuUtilitatsActual
        '
        Me.mnuUtilitatsActual.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUtilsActualCaracterístiques, Me.mnuUtilsActualCompactarBD, Me.mnuActualitzarMdb, Me.mnuReacumularAssentaments, Me.mnuAnexionar, Me.mnuCanviMassiuCodiComptesExcel, Me.mnuFtpPujarActual, Me.mnuUtilsActualImportació, Me.mnuUtilsActualExportació, Me.mnuUtilsActualExportacióDadesFiscals, Me.mnuUtilsActualTeclesDeFunció, Me.mnuUtilsActualCopiarEnziparEnviar, Me.mnuUtilsActualAssignacioComptesEspecials, Me.mnuUtilsActualActualitzarConsolidacio})
        Me.mnuUtilitatsActual.Name = "mnuUtilitatsActual"
        Me.mnuUtilitatsActual.Size = New System.Drawing.Size(356, 22)
        Me.mnuUtilitatsActual.Tag = "1051"
        Me.mnuUtilitatsActual.Text = "Utilitats per a la comptabilitat actual"
        '
        'mnuUtilsActualCaracterístiques
        '
        Me.mnuUtilsActualCaracterístiques.Name = "mnuUtilsActualCaracterístiques"
        Me.mnuUtilsActualCaracterístiques.Size = New System.Drawing.Size(332, 22)
        Me.mnuUtilsActualCaracterístiques.Tag = "1052"
        Me.mnuUtilsActualCaracterístiques.Text = "Característiques de la comptabilitat actual"
        '
        'mnuUtilsActualCompactarBD
        '
        Me.mnuUtilsActualCompactarBD.Name = "mnuUtilsActualCompactarBD"
        Me.mnuUtilsActualCompactarBD.Size = New System.Drawing.Size(332, 22)
        Me.mnuUtilsActualCompactarBD.Tag = "Compactar la base de dades{ES}Compactar la base de datos"
        Me.mnuUtilsActualCompactarBD.Text = "Compactar la base de dades"
        '
        'mnuActualitzarMdb
        '
        Me.mnuActualitzarMdb.Name = "mnuActualitzarMdb"
        Me.mnuActualitzarMdb.Size = New System.Drawing.Size(332, 22)
        Me.mnuActualitzarMdb.Tag = "1059.6"
        Me.mnuActualitzarMdb.Text = "Actualitzar versió de la base de dades"
        '
        'mnuReacumularAssentaments
        '
        Me.mnuReacumularAssentaments.Name = "mnuReacumularAssentaments"
        Me.mnuReacumularAssentaments.Size = New System.Drawing.Size(332, 22)
        Me.mnuReacumularAssentaments.Tag = "1054"
        Me.mnuReacumularAssentaments.Text = "Reacumular Assentaments"
        '
        'mnuAnexionar
        '
        Me.mnuAnexionar.Name = "mnuAnexionar"
        Me.mnuAnexionar.Size = New System.Drawing.Size(332, 22)
        Me.mnuAnexionar.Tag = "5600"
        Me.mnuAnexionar.Text = "Annexionar informació d'una altre comptabilitat"
        '
        'mnuCanviMassiuCodiComptesExcel
        '
        Me.mnuCanviMassiuCodiComptesExcel.Name = "mnuCanviMassiuCodiComptesExcel"
        Me.mnuCanviMassiuCodiComptesExcel.Size = New System.Drawing.Size(332, 22)
        Me.mnuCanviMassiuCodiComptesExcel.Tag = "Canvi  massiu de codis de compte (Excel){ES}Cambio  masivo de codigos de cuenta (" & _
    "Excel)"
        Me.mnuCanviMassiuCodiComptesExcel.Text = "Canvi  massiu de codis de compte (Excel)"
        '
        'mnuFtpPujarActual
        '
        Me.mnuFtpPujarActual.Name = "mnuFtpPujarActual"
        Me.mnuFtpPujarActual.Size = New System.Drawing.Size(332, 22)
        Me.mnuFtpPujarActual.Tag = "Copiar  la comptabilitat actual a una carpeta FTP{ES}Copiar  la contabilidad actua" & _
    "l a una carpeta FTP"
        Me.mnuFtpPujarActual.Text = "Copiar  la comptabilitat actual a una carpeta FTP"
        '
        'mnuUtilsActualImportació
        '
        Me.mnuUtilsActualImportació.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUtilsActualImportExtracteBancariExcel, Me.mnuUtilsActualImportacióFacturesExcel, Me.mnuUtilsActualImportacióAssentamentsExcel, Me.ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem, Me.mnuUtilsActualImportarTxtKais, Me.mnuUtilsActualImportarDadesFiscalsIComplementàries, Me.mnuUtilsActualImportarArxiuTxt})
        Me.mnuUtilsActualImportació.Name = "mnuUtilsActualImportació"
        Me.mnuUtilsActualImportació.Size = New System.Drawing.Size(332, 22)
        Me.mnuUtilsActualImportació.Tag = "Importació de dades{ES}Importación de datos"
        Me.mnuUtilsActualImportació.Text = "Importació de dades"
        '
        'mnuUtilsActualImportExtracteBancariExcel
        '
        Me.mnuUtilsActualImportExtracteBancariExcel.Name = "mnuUtilsActualImportExtracteBancariExcel"
        Me.mnuUtilsActualImportExtracteBancariExcel.Size = New System.Drawing.Size(454, 22)
        Me.mnuUtilsActualImportExtracteBancariExcel.Tag = "Importació d'un extracte bancari en Excel{ES}Importación de un extracto bancario e" & _
    "n Excel"
        Me.mnuUtilsActualImportExtracteBancariExcel.Text = "Importació d'un extracte bancari en Excel"
        '
        'mnuUtilsActualImportacióFacturesExcel
        '
        Me.mnuUtilsActualImportacióFacturesExcel.Name = "mnuUtilsActualImportacióFacturesExcel"
        Me.mnuUtilsActualImportacióFacturesExcel.Size = New System.Drawing.Size(454, 22)
        Me.mnuUtilsActualImportacióFacturesExcel.Tag = "Importació de Factures (emeses/rebudes) en Excel{ES}Importación de Facturas (emit" & _
    "idas/recibidas) en Excel"
        Me.mnuUtilsActualImportacióFacturesExcel.Text = "Importació de Factures (emeses/rebudes) en Excel"
        '
        'mnuUtilsActualImportacióAssentamentsExcel
        '
        Me.mnuUtilsActualImportacióAssentamentsExcel.Name = "mnuUtilsActualImportacióAssentamentsExcel"
        Me.mnuUtilsActualImportacióAssentamentsExcel.Size = New System.Drawing.Size(454, 22)
        Me.mnuUtilsActualImportacióAssentamentsExcel.Tag = "Importació d'assentaments en Excel{ES}Importación de asientos en Excel"
        Me.mnuUtilsActualImportacióAssentamentsExcel.Text = "Importació d'assentaments en Excel"
        '
        'ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem
        '
        Me.ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem.Name = "ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem"
        Me.ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem.Size = New System.Drawing.Size(454, 22)
        Me.ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem.Tag = "Importació d'assentaments de ContaPlus en format de text{ES}Importación de asient" & _
    "os de ContaPlus en formato de texto"
        Me.ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem.Text = "Importació d'assentaments de ContaPlus en format de text"
        '
        'mnuUtilsActualImportarTxtKais
        '
        Me.mnuUtilsActualImportarTxtKais.Name = "mnuUtilsActualImportarTxtKais"
        Me.mnuUtilsActualImportarTxtKais.Size = New System.Drawing.Size(454, 22)
        Me.mnuUtilsActualImportarTxtKais.Tag = "Importar txt format KAIS{ES}Importar txt formato KAIS"
        Me.mnuUtilsActualImportarTxtKais.Text = "Importar txt format KAIS"
        '
        'mnuUtilsActualImportarDadesFiscalsIComplementàries
        '
        Me.mnuUtilsActualImportarDadesFiscalsIComplementàries.Name = "mnuUtilsActualImportarDadesFiscalsIComplementàries"
        Me.mnuUtilsActualImportarDadesFiscalsIComplementàries.Size = New System.Drawing.Size(454, 22)
        Me.mnuUtilsActualImportarDadesFiscalsIComplementàries.Tag = "Importar dades fiscals i complementàries de clients i proveïdors en Excel{ES}Impor" & _
    "tar datos fiscales y complementarios de clientes y proveedores en Excel"
        Me.mnuUtilsActualImportarDadesFiscalsIComplementàries.Text = "Importar dades fiscals i complementàries de clients i proveïdors en Excel"
        '
        'mnuUtilsActualImportarArxiuTxt
        '
        Me.mnuUtilsActualImportarArxiuTxt.Name = "mnuUtilsActualImportarArxiuTxt"
        Me.mnuUtilsActualImportarArxiuTxt.Size = New System.Drawing.Size(454, 22)
        Me.mnuUtilsActualImportarArxiuTxt.Tag = "1057"
        Me.mnuUtilsActualImportarArxiuTxt.Text = "Importar arxiu 'txt'"
        '
        'mnuUtilsActualExportació
        '
        Me.mnuUtilsActualExportació.Name = "mnuUtilsActualExportació"
        Me.mnuUtilsActualExportació.Size = New System.Drawing.Size(332, 22)
        Me.mnuUtilsActualExportació.Tag = "Exportació de dades{ES}Exportación de datos"
        Me.mnuUtilsActualExportació.Text = "Exportació de dades"
        '
        'mnuUtilsActualExportacióDadesFiscals
        '
        Me.mnuUtilsActualExportacióDadesFiscals.Name = "mnuUtilsActualExportacióDadesFiscals"
        Me.mnuUtilsActualExportacióDadesFiscals.Size = New System.Drawing.Size(332, 22)
        Me.mnuUtilsActualExportacióDadesFiscals.Tag = "Exportació de dades fiscals{ES}Exportación de datos fiscales"
        Me.mnuUtilsActualExportacióDadesFiscals.Text = "Exportació dades fiscals"
        Me.mnuUtilsActualExportacióDadesFiscals.Visible = False
        '
        'mnuUtilsActualTeclesDeFunció
        '
        Me.mnuUtilsActualTeclesDeFunció.Name = "mnuUtilsActualTeclesDeFunció"
        Me.mnuUtilsActualTeclesDeFunció.Size = New System.Drawing.Size(332, 22)
        Me.mnuUtilsActualTeclesDeFunció.Tag = "1058"
        Me.mnuUtilsActualTeclesDeFunció.Text = "Tecles de Funció ( F2 - F12 )"
        '
        'mnuUtilsActualCopiarEnziparEnviar
        '
        Me.mnuUtilsActualCopiarEnziparEnviar.Name = "mnuUtilsActualCopiarEnziparEnviar"
        Me.mnuUtilsActualCopiarEnziparEnviar.Size = New System.Drawing.Size(332, 22)
        Me.mnuUtilsActualCopiarEnziparEnviar.Tag = "Copiar, enzipar i enviar la comptabilitat per email{ES}Copiar, enzipar y enviar l" & _
    "a contabilidad por email"
        Me.mnuUtilsActualCopiarEnziparEnviar.Text = "Copiar, enzipar i enviar la comptabilitat per email"
        Me.mnuUtilsActualCopiarEnziparEnviar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuUtilsActualAssignacioComptesEspecials
        '
        Me.mnuUtilsActualAssignacioComptesEspecials.Name = "mnuUtilsActualAssignacioComptesEspecials"
        Me.mnuUtilsActualAssignacioComptesEspecials.Size = New System.Drawing.Size(332, 22)
        Me.mnuUtilsActualAssignacioComptesEspecials.Tag = "1058.501"
        Me.mnuUtilsActualAssignacioComptesEspecials.Text = "Assignació dels comptes especials"
        '
        'mnuUtilsActualActualitzarConsolidacio
        '
        Me.mnuUtilsActualActualitzarConsolidacio.Name = "mnuUtilsActualActualitzarConsolidacio"
        Me.mnuUtilsActualActualitzarConsolidacio.Size = New System.Drawing.Size(332, 22)
        Me.mnuUtilsActualActualitzarConsolidacio.Tag = "1066"
        Me.mnuUtilsActualActualitzarConsolidacio.Text = "Actualitzar consolidació"
        '
        'mnuUtilsCreacióNovesComptabilitats
        '
        Me.mnuUtilsCreacióNovesComptabilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUtilsCrearComptabilitatBuida, Me.mnuUtilsCrearComptabilitatPlena, Me.mnuUtilsConsolidarComptabilitats})
        Me.mnuUtilsCreacióNovesComptabilitats.Name = "mnuUtilsCreacióNovesComptabilitats"
        Me.mnuUtilsCreacióNovesComptabilitats.Size = New System.Drawing.Size(356, 22)
        Me.mnuUtilsCreacióNovesComptabilitats.Tag = "1061"
        Me.mnuUtilsCreacióNovesComptabilitats.Text = "Creació de noves comptabilitats"
        '
        'mnuUtilsCrearComptabilitatBuida
        '
        Me.mnuUtilsCrearComptabilitatBuida.Name = "mnuUtilsCrearComptabilitatBuida"
        Me.mnuUtilsCrearComptabilitatBuida.Size = New System.Drawing.Size(302, 22)
        Me.mnuUtilsCrearComptabilitatBuida.Tag = "1063"
        Me.mnuUtilsCrearComptabilitatBuida.Text = "Crear una comptabilitat buida"
        '
        'mnuUtilsCrearComptabilitatPlena
        '
        Me.mnuUtilsCrearComptabilitatPlena.Enabled = False
        Me.mnuUtilsCrearComptabilitatPlena.Name = "mnuUtilsCrearComptabilitatPlena"
        Me.mnuUtilsCrearComptabilitatPlena.Size = New System.Drawing.Size(302, 22)
        Me.mnuUtilsCrearComptabilitatPlena.Tag = "1064"
        Me.mnuUtilsCrearComptabilitatPlena.Text = "Crear una comptabilitat a partir de la actual"
        '
        'mnuUtilsConsolidarComptabilitats
        '
        Me.mnuUtilsConsolidarComptabilitats.Name = "mnuUtilsConsolidarComptabilitats"
        Me.mnuUtilsConsolidarComptabilitats.Size = New System.Drawing.Size(302, 22)
        Me.mnuUtilsConsolidarComptabilitats.Tag = "1065"
        Me.mnuUtilsConsolidarComptabilitats.Text = "Consolidar diverses comptabilitats"
        '
        'mnuUtilsPlaGeneralDeComptabilitat
        '
        Me.mnuUtilsPlaGeneralDeComptabilitat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPlaOficial, Me.mnuBalOficialPlantilla, Me.mnuBalOficialPlantillaDetallat, Me.mnuBalOficialComptesAssign})
        Me.mnuUtilsPlaGeneralDeComptabilitat.Name = "mnuUtilsPlaGeneralDeComptabilitat"
        Me.mnuUtilsPlaGeneralDeComptabilitat.Size = New System.Drawing.Size(356, 22)
        Me.mnuUtilsPlaGeneralDeComptabilitat.Tag = "3040"
        Me.mnuUtilsPlaGeneralDeComptabilitat.Text = "Pla General de Comptabilitat"
        '
        'mnuPlaOficial
        '
        Me.mnuPlaOficial.Name = "mnuPlaOficial"
        Me.mnuPlaOficial.Size = New System.Drawing.Size(418, 22)
        Me.mnuPlaOficial.Tag = "3040.101"
        Me.mnuPlaOficial.Text = "Pla de comptes oficial"
        '
        'mnuBalOficialPlantilla
        '
        Me.mnuBalOficialPlantilla.Name = "mnuBalOficialPlantilla"
        Me.mnuBalOficialPlantilla.Size = New System.Drawing.Size(418, 22)
        Me.mnuBalOficialPlantilla.Tag = "3040.201"
        Me.mnuBalOficialPlantilla.Text = "Models de comptes anuals"
        '
        'mnuBalOficialPlantillaDetallat
        '
        Me.mnuBalOficialPlantillaDetallat.Name = "mnuBalOficialPlantillaDetallat"
        Me.mnuBalOficialPlantillaDetallat.Size = New System.Drawing.Size(418, 22)
        Me.mnuBalOficialPlantillaDetallat.Tag = "3040.203"
        Me.mnuBalOficialPlantillaDetallat.Text = "Models de comptes anuals (amb el detall dels comptes assignats)"
        '
        'mnuBalOficialComptesAssign
        '
        Me.mnuBalOficialComptesAssign.Name = "mnuBalOficialComptesAssign"
        Me.mnuBalOficialComptesAssign.Size = New System.Drawing.Size(418, 22)
        Me.mnuBalOficialComptesAssign.Tag = "3040.202"
        Me.mnuBalOficialComptesAssign.Text = "Resum d'assignació per compte, als models de comptes anuals"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(353, 6)
        '
        'mnuUtilitatsAltres
        '
        Me.mnuUtilitatsAltres.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUtilitatsInstallarComponentCrystalReportsnet, Me.mnuUtilitatsInstalarmysqlconnectornet, Me.mnuIPPublica})
        Me.mnuUtilitatsAltres.Name = "mnuUtilitatsAltres"
        Me.mnuUtilitatsAltres.Size = New System.Drawing.Size(356, 22)
        Me.mnuUtilitatsAltres.Tag = "1060"
        Me.mnuUtilitatsAltres.Text = "Altres utilitats"
        '
        'mnuUtilitatsInstallarComponentCrystalReportsnet
        '
        Me.mnuUtilitatsInstallarComponentCrystalReportsnet.Name = "mnuUtilitatsInstallarComponentCrystalReportsnet"
        Me.mnuUtilitatsInstallarComponentCrystalReportsnet.Size = New System.Drawing.Size(325, 22)
        Me.mnuUtilitatsInstallarComponentCrystalReportsnet.Text = "Instalar 'Crystal Reports for .NET Framework 4.6'"
        '
        'mnuUtilitatsInstalarmysqlconnectornet
        '
        Me.mnuUtilitatsInstalarmysqlconnectornet.Name = "mnuUtilitatsInstalarmysqlconnectornet"
        Me.mnuUtilitatsInstalarmysqlconnectornet.Size = New System.Drawing.Size(325, 22)
        Me.mnuUtilitatsInstalarmysqlconnectornet.Text = "Instalar MySQL Conector / NET"
        '
        'mnuIPPublica
        '
        Me.mnuIPPublica.Name = "mnuIPPublica"
        Me.mnuIPPublica.Size = New System.Drawing.Size(325, 22)
        Me.mnuIPPublica.Text = "IP Pública"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(353, 6)
        '
        'mnuOpcionsPrograma
        '
        Me.mnuOpcionsPrograma.Name = "mnuOpcionsPrograma"
        Me.mnuOpcionsPrograma.Size = New System.Drawing.Size(356, 22)
        Me.mnuOpcionsPrograma.Tag = "Opcions de Programa{ES}Opciones de programa"
        Me.mnuOpcionsPrograma.Text = "Opcions de Programa"
        '
        'mnuInformacióSistema
        '
        Me.mnuInformacióSistema.Name = "mnuInformacióSistema"
        Me.mnuInformacióSistema.Size = New System.Drawing.Size(356, 22)
        Me.mnuInformacióSistema.Tag = "1071"
        Me.mnuInformacióSistema.Text = "&Informació del sistema"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(353, 6)
        '
        'mnuLlicenciaProducte
        '
        Me.mnuLlicenciaProducte.Name = "mnuLlicenciaProducte"
        Me.mnuLlicenciaProducte.Size = New System.Drawing.Size(356, 22)
        Me.mnuLlicenciaProducte.Tag = "1075"
        Me.mnuLlicenciaProducte.Text = "Llicència del programa"
        '
        'mnuVersions
        '
        Me.mnuVersions.Name = "mnuVersions"
        Me.mnuVersions.Size = New System.Drawing.Size(356, 22)
        Me.mnuVersions.Tag = "1080"
        Me.mnuVersions.Text = "Documentació dels canvis de versió"
        '
        'mnuTutorial
        '
        Me.mnuTutorial.Name = "mnuTutorial"
        Me.mnuTutorial.Size = New System.Drawing.Size(356, 22)
        Me.mnuTutorial.Tag = "1082"
        Me.mnuTutorial.Text = "Documentació d'ajuda per temes"
        '
        'mnuReferent
        '
        Me.mnuReferent.Name = "mnuReferent"
        Me.mnuReferent.Size = New System.Drawing.Size(356, 22)
        Me.mnuReferent.Tag = "Referent al ValteRen{ES}Acerca de ValteRen"
        Me.mnuReferent.Text = "Referent al ValteRen"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(353, 6)
        '
        'mnuConsultarNovetats
        '
        Me.mnuConsultarNovetats.Name = "mnuConsultarNovetats"
        Me.mnuConsultarNovetats.Size = New System.Drawing.Size(356, 22)
        Me.mnuConsultarNovetats.Tag = "1086"
        Me.mnuConsultarNovetats.Text = "Consultar les novetats i les noves versions disponibles"
        '
        'mnuUtilitatsCercarActualitzacions
        '
        Me.mnuUtilitatsCercarActualitzacions.Name = "mnuUtilitatsCercarActualitzacions"
        Me.mnuUtilitatsCercarActualitzacions.Size = New System.Drawing.Size(356, 22)
        Me.mnuUtilitatsCercarActualitzacions.Tag = "1085"
        Me.mnuUtilitatsCercarActualitzacions.Text = "Cercar actualitzacions del programa"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(353, 6)
        '
        'mnuAssistènciaRemota
        '
        Me.mnuAssistènciaRemota.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAssistènciaRemotaDescarregar, Me.mnuAssistènciaRemotaObrir, Me.ToolStripSeparator16, Me.mnuAssistènciaRapida})
        Me.mnuAssistènciaRemota.Name = "mnuAssistènciaRemota"
        Me.mnuAssistènciaRemota.Size = New System.Drawing.Size(356, 22)
        Me.mnuAssistènciaRemota.Tag = "1087"
        Me.mnuAssistènciaRemota.Text = "Assistència Remota"
        '
        'mnuAssistènciaRemotaDescarregar
        '
        Me.mnuAssistènciaRemotaDescarregar.Name = "mnuAssistènciaRemotaDescarregar"
        Me.mnuAssistènciaRemotaDescarregar.Size = New System.Drawing.Size(368, 22)
        Me.mnuAssistènciaRemotaDescarregar.Tag = "1087.2"
        Me.mnuAssistènciaRemotaDescarregar.Text = "Descarregar l'aplicació TeamViewer d'assistència remota"
        '
        'mnuAssistènciaRemotaObrir
        '
        Me.mnuAssistènciaRemotaObrir.Name = "mnuAssistènciaRemotaObrir"
        Me.mnuAssistènciaRemotaObrir.Size = New System.Drawing.Size(368, 22)
        Me.mnuAssistènciaRemotaObrir.Tag = "1087.1"
        Me.mnuAssistènciaRemotaObrir.Text = "Obrir el TeamViewer per a solicitar assistència remota"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(365, 6)
        '
        'mnuAssistènciaRapida
        '
        Me.mnuAssistènciaRapida.Name = "mnuAssistènciaRapida"
        Me.mnuAssistènciaRapida.Size = New System.Drawing.Size(368, 22)
        Me.mnuAssistènciaRapida.Tag = "Assistència ràpida de Windows 10-11{ES}Asistencia rápida de Windows 10-11"
        Me.mnuAssistènciaRapida.Text = "Assistència ràpida de Windows 10-11"
        '
        'LecturaFacturaEToolStripMenuItem
        '
        Me.LecturaFacturaEToolStripMenuItem.Name = "LecturaFacturaEToolStripMenuItem"
        Me.LecturaFacturaEToolStripMenuItem.RightToLeftAutoMirrorImage = True
        Me.LecturaFacturaEToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.LecturaFacturaEToolStripMenuItem.Text = "Lectura FacturaE"
        Me.LecturaFacturaEToolStripMenuItem.Visible = False
        '
        'CompararXMLToolStripMenuItem
        '
        Me.CompararXMLToolStripMenuItem.Name = "CompararXMLToolStripMenuItem"
        Me.CompararXMLToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.CompararXMLToolStripMenuItem.Text = "Comparar XML"
        Me.CompararXMLToolStripMenuItem.Visible = False
        '
        'SignarXMLToolStripMenuItem
        '
        Me.SignarXMLToolStripMenuItem.Name = "SignarXMLToolStripMenuItem"
        Me.SignarXMLToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.SignarXMLToolStripMenuItem.Text = "Signar XML"
        Me.SignarXMLToolStripMenuItem.Visible = False
        '
        'CorregirXMLToolStripMenuItem
        '
        Me.CorregirXMLToolStripMenuItem.Name = "CorregirXMLToolStripMenuItem"
        Me.CorregirXMLToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.CorregirXMLToolStripMenuItem.Text = "Corregir XML"
        Me.CorregirXMLToolStripMenuItem.Visible = False
        '
        'ImportarAssentamentsXMLToolStripMenuItem
        '
        Me.ImportarAssentamentsXMLToolStripMenuItem.Name = "ImportarAssentamentsXMLToolStripMenuItem"
        Me.ImportarAssentamentsXMLToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.ImportarAssentamentsXMLToolStripMenuItem.Text = "Importar Assentaments XML"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 434)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1013, 22)
        Me.StatusStrip1.TabIndex = 21
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel1.Text = "-"
        '
        'ToolStripIdioma
        '
        Me.ToolStripIdioma.Name = "ToolStripIdioma"
        Me.ToolStripIdioma.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripIdioma.Text = "--"
        '
        'ToolStripTmpFile
        '
        Me.ToolStripTmpFile.Name = "ToolStripTmpFile"
        Me.ToolStripTmpFile.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripTmpFile.Text = "--"
        '
        'ToolStripProcésEnCurs
        '
        Me.ToolStripProcésEnCurs.Name = "ToolStripProcésEnCurs"
        Me.ToolStripProcésEnCurs.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripProcésEnCurs.Text = "--"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS1btnComptes, Me.ToolStripSeparator6, Me.TS1btnAssentaments, Me.ToolStripSeparator7, Me.TS1btnExtractes, Me.ToolStripSeparator10, Me.TS1btnCentresdeCost, Me.ToolStripSeparator17, Me.ToolStripButton1, Me.ToolStripSeparator18, Me.ToolStripButton3, Me.ToolStripSeparator19, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1013, 25)
        Me.ToolStrip1.TabIndex = 23
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TS1btnComptes
        '
        Me.TS1btnComptes.BackColor = System.Drawing.Color.PowderBlue
        Me.TS1btnComptes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TS1btnComptes.Image = CType(resources.GetObject("TS1btnComptes.Image"), System.Drawing.Image)
        Me.TS1btnComptes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS1btnComptes.Name = "TS1btnComptes"
        Me.TS1btnComptes.Size = New System.Drawing.Size(94, 22)
        Me.TS1btnComptes.Tag = "1011"
        Me.TS1btnComptes.Text = "Pla de Comptes"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'TS1btnAssentaments
        '
        Me.TS1btnAssentaments.BackColor = System.Drawing.Color.PowderBlue
        Me.TS1btnAssentaments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TS1btnAssentaments.Image = CType(resources.GetObject("TS1btnAssentaments.Image"), System.Drawing.Image)
        Me.TS1btnAssentaments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS1btnAssentaments.Name = "TS1btnAssentaments"
        Me.TS1btnAssentaments.Size = New System.Drawing.Size(85, 22)
        Me.TS1btnAssentaments.Tag = "1101"
        Me.TS1btnAssentaments.Text = "Assentaments"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'TS1btnExtractes
        '
        Me.TS1btnExtractes.BackColor = System.Drawing.Color.PowderBlue
        Me.TS1btnExtractes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TS1btnExtractes.Image = CType(resources.GetObject("TS1btnExtractes.Image"), System.Drawing.Image)
        Me.TS1btnExtractes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS1btnExtractes.Name = "TS1btnExtractes"
        Me.TS1btnExtractes.Size = New System.Drawing.Size(58, 22)
        Me.TS1btnExtractes.Tag = "1100"
        Me.TS1btnExtractes.Text = "Extractes"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'TS1btnCentresdeCost
        '
        Me.TS1btnCentresdeCost.BackColor = System.Drawing.Color.PowderBlue
        Me.TS1btnCentresdeCost.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TS1btnCentresdeCost.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS1btnCentresdeCost.Name = "TS1btnCentresdeCost"
        Me.TS1btnCentresdeCost.Size = New System.Drawing.Size(94, 22)
        Me.TS1btnCentresdeCost.Tag = "1012"
        Me.TS1btnCentresdeCost.Text = "Centres de Cost"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.BackColor = System.Drawing.Color.PowderBlue
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripButton1.Tag = "Partides Pressupostaries{ES}Partidas Presupestarias"
        Me.ToolStripButton1.Text = "Partides Pressupostaries"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.BackColor = System.Drawing.Color.PowderBlue
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripButton3.Tag = "Pressupostos{ES}Presupuestos"
        Me.ToolStripButton3.Text = "Pressupostos"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.BackColor = System.Drawing.Color.PowderBlue
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripButton2.Tag = "Adjudicacions{ES}Adjudicaciones"
        Me.ToolStripButton2.Text = "Adjudicacions"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "CarpetaOberta")
        Me.ImageList1.Images.SetKeyName(1, "Cloud")
        '
        'pictCandau
        '
        Me.pictCandau.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictCandau.Image = CType(resources.GetObject("pictCandau.Image"), System.Drawing.Image)
        Me.pictCandau.Location = New System.Drawing.Point(977, 12)
        Me.pictCandau.Name = "pictCandau"
        Me.pictCandau.Size = New System.Drawing.Size(36, 37)
        Me.pictCandau.TabIndex = 25
        Me.pictCandau.TabStop = False
        Me.pictCandau.Tag = "6110.091"
        Me.pictCandau.Visible = False
        '
        'PerduesIGuanysPerPressupostToolStripMenuItem
        '
        Me.PerduesIGuanysPerPressupostToolStripMenuItem.Name = "PerduesIGuanysPerPressupostToolStripMenuItem"
        Me.PerduesIGuanysPerPressupostToolStripMenuItem.Size = New System.Drawing.Size(375, 22)
        Me.PerduesIGuanysPerPressupostToolStripMenuItem.Tag = "Perdues i Guanys per Pressupost{ES}Perdidas y Ganancias por Presupuesto"
        Me.PerduesIGuanysPerPressupostToolStripMenuItem.Text = "Perdues i Guanys per Pressupost"
        '
        'frmValteRenMenúGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 456)
        Me.Controls.Add(Me.pictCandau)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblPunt)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmValteRenMenúGeneral"
        Me.Tag = "ValteRen   -   Menú General"
        Me.Text = "ValteRen   -   Menú General"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.pictCandau, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
