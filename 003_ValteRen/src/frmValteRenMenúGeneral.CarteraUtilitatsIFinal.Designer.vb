Partial Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuArxiusDonacions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistatsDonacions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsActualTeclesDeFunció As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsActualCopiarEnziparEnviar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAmortitzacions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuResum347 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsActualAssignacioComptesEspecials As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCCXecs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCCXecsIngrés As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCCImpagats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCCUtilitats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCCEliminacióAntics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCCCompteEfectesDescomptats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCCSèrieAgrupacióEfectes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCCTraspassarCarteraExercici As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCCRemesesRebutsDescompte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCCFacturesIEfectesACobrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCCBaixaCobramentDescomptats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCCExportacióEfectes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFinal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFinalRegularització As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFinalTancament As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFinalObertura As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFinalOberturaNova As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFinalOberturaActualització As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pictCandau As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuLlistatsBalançosEstructuratsCost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistatsRelacDespeses As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsActualActualitzarConsolidacio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsCreacióNovesComptabilitats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsCrearComptabilitatBuida As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsCrearComptabilitatPlena As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsConsolidarComptabilitats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsActualCompactarBD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuActualitzarMdb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsActualImportarArxiuTxt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnexionar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS1btnCentresdeCost As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuLlistatsBalançosEstructuratsImprimir As System.Windows.Forms.ToolStripMenuItem
End Class
