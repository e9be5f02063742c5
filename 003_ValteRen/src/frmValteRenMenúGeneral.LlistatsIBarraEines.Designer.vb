Partial Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuLlistatsVencimCobr As ToolStripMenuItem
    Friend WithEvents mnuLlistatsVencimPaga As ToolStripMenuItem
    Friend WithEvents mnuLlistatsSumesiSaldos As ToolStripMenuItem
    Friend WithEvents mnuLlistatsBalançosEstructurats As ToolStripMenuItem
    Friend WithEvents mnuLlistatsPlaDeComptes As ToolStripMenuItem
    Friend WithEvents mnuArxiusComptesBancaris As ToolStripMenuItem
    Friend WithEvents mnuLlistatsResumCliPro As ToolStripMenuItem
    Friend WithEvents mnuLlistatsComptesAnualsOficials As ToolStripMenuItem
    Friend WithEvents mnuUtilsActualImportarTxtKais As ToolStripMenuItem
    Friend WithEvents mnuUtilsActualImportacióAssentamentsExcel As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents mnuLlistatsCostos As ToolStripMenuItem
    Friend WithEvents mnuLlistatsCarteraClients As ToolStripMenuItem
    Friend WithEvents mnuLlistatsCCLlistatEfectesClient As ToolStripMenuItem
    Friend WithEvents mnuLlistatsccLlistatRemeses As ToolStripMenuItem
    Friend WithEvents mnuCostosResumGeneralExplotació As ToolStripMenuItem
    Friend WithEvents mnuUtilsActualImportacióFacturesExcel As ToolStripMenuItem
    Friend WithEvents mnuLlistatsExtractesDeCompteExtracteIndividual As ToolStripMenuItem
    Friend WithEvents mnuLlistatsExtractesDeCompteLlistats As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents TS1btnComptes As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents TS1btnAssentaments As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents TS1btnExtractes As ToolStripButton
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents mnuReacumularAssentaments As ToolStripMenuItem
    Friend WithEvents mnuCostosLlistatExtracteCentre As ToolStripMenuItem
    Friend WithEvents mnuUtilitatsCercarActualitzacions As ToolStripMenuItem
    Friend WithEvents mnuCostosSumesISaldos As ToolStripMenuItem
    Friend WithEvents mnuUtilsActualImportarDadesFiscalsIComplementàries As ToolStripMenuItem
    Friend WithEvents mnuCCGestióCarteraDeClients As ToolStripMenuItem
    Friend WithEvents mnuCanviMassiuCodiComptesExcel As ToolStripMenuItem
    Friend WithEvents mnuFtpPujarActual As ToolStripMenuItem
    Friend WithEvents mnuUtilitatsInstallarComponentCrystalReportsnet As ToolStripMenuItem
    Friend WithEvents mnuCCAgentsComercials As ToolStripMenuItem
    Friend WithEvents mnuCCCobraments As ToolStripMenuItem
    Friend WithEvents mnuArxiusIvaRep As ToolStripMenuItem
    Friend WithEvents mnuArxiusIvaSup As ToolStripMenuItem
    Friend WithEvents mnuArxiusIvaHabituals As ToolStripMenuItem
    Friend WithEvents ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuCCRemesesRebutsCobrament As ToolStripMenuItem
End Class
