Partial Class frmImportarXmlFactures
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtSeleccionaIvaCompte2 As System.Windows.Forms.TextBox
    Friend WithEvents btnSeleccionaDescompteCompte As System.Windows.Forms.Button
    Friend WithEvents txtSeleccionaDescompteCompte As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnSeleccionaIvaCompte5 As System.Windows.Forms.Button
    Friend WithEvents txtSeleccionaIvaCompte5 As System.Windows.Forms.TextBox
    Friend WithEvents numIvaPerc6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents numIvaPerc5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents numIvaPerc4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents numIvaPerc3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numIvaPerc2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numIvaPerc1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSeleccionaIvaCompte7 As System.Windows.Forms.Button
    Friend WithEvents txtSeleccionaIvaCompte7 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
