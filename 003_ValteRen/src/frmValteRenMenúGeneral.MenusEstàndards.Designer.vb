Partial Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

    Friend WithEvents ImportarAssentamentsXMLToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExtracteDeMovimentsPerPressupostToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExtracteDeMovimentsPerPartidaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PerduesIGuanysPerPressupostToolStripMenuItem As ToolStripMenuItem
End Class
