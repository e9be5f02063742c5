Partial Class frmImportarTxt
    Inherits System.Windows.Forms.Form

    Friend WithEvents comboDiaris As System.Windows.Forms.ComboBox
    Friend WithEvents comboArxius As System.Windows.Forms.ComboBox
End Class
