<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAssentamentEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblImpDivisa As System.Windows.Forms.Label
    Friend WithEvents lblDivisaDescripció As System.Windows.Forms.Label
    Friend WithEvents lblDIV As System.Windows.Forms.Label
    Friend WithEvents lblCanviInv As System.Windows.Forms.Label
    Friend WithEvents txtCanviInv As System.Windows.Forms.TextBox
    Friend WithEvents lblCanvi As System.Windows.Forms.Label
    Friend WithEvents txtAsdImportDivisa As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents optImportEur As System.Windows.Forms.RadioButton
    Friend WithEvents optCanvi As System.Windows.Forms.RadioButton
    Friend WithEvents optImportDiv As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents grpEuroDivisa As System.Windows.Forms.GroupBox
    Friend WithEvents optDivisa As System.Windows.Forms.RadioButton
    Friend WithEvents optEuro As System.Windows.Forms.RadioButton
    Friend WithEvents lblAsdnNota As System.Windows.Forms.Label
    Friend WithEvents btnNota1 As System.Windows.Forms.Button
    Friend WithEvents btnNota0 As System.Windows.Forms.Button
    Friend WithEvents btnNotaAnt As System.Windows.Forms.Button
    Friend WithEvents lblCtrl As System.Windows.Forms.Label
    Friend WithEvents lblFletxaEsquerra As System.Windows.Forms.Label
    Friend WithEvents btnComptes As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblParDesc As System.Windows.Forms.Label
    Friend WithEvents btnTriaPartida1 As System.Windows.Forms.Button
    Friend WithEvents txtPartida As System.Windows.Forms.TextBox
    Friend WithEvents lblPressupost As System.Windows.Forms.Label
    Friend WithEvents lblPreDesc As System.Windows.Forms.Label
    Friend WithEvents btnTriaPressupost1 As System.Windows.Forms.Button
    Friend WithEvents txtPressupost As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtAsdRefDocument As System.Windows.Forms.TextBox
    Friend WithEvents lblCtrlReturnRD As System.Windows.Forms.Label
    Friend WithEvents lblCtrlReturnPre As System.Windows.Forms.Label
    Friend WithEvents lblCtrlReturnPar As System.Windows.Forms.Label
    Friend WithEvents btnImportAnt As System.Windows.Forms.Button
    Friend WithEvents btnParAnt As System.Windows.Forms.Button
    Friend WithEvents btnCentreAnt As System.Windows.Forms.Button
    Friend WithEvents btnPreAnt As System.Windows.Forms.Button
    Friend WithEvents btnComptaAnt As System.Windows.Forms.Button
    Friend WithEvents btnDescAnt As System.Windows.Forms.Button
    Friend WithEvents btnControlAnt As System.Windows.Forms.Button
    Friend WithEvents btnAsdRefDocAnt As System.Windows.Forms.Button

#Region " Declarations "
    ''' <summary>
    ''' These fields are Public, so code outside the form can read and write them directly. Changing
    ''' a name or type here also affects every caller that sets them, not just this class.
    ''' </summary>
    Public mParId As String
    Public mPreId As String
    Public mCenCodi As String
    Public mParCodi As String
    Public mPreCodi As String
    ''' <summary>
    ''' This is a 64-bit Long, unlike the String identifiers above. Any value copied between this
    ''' field and those strings needs an explicit conversion.
    ''' </summary>
    Public mAsdIdDet As Long

    ''' <summary>
    ''' From here on the state is Private, so only this class can change it. These fields can be
    ''' reorganised without touching other forms.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    'variable per controlar quins son els camps s'ha de retornar el valor
    'per defecte
    'variable que fa referència al compte triat
    'variable que fa referència al Centre de cost triat
    'variable que guarda la divisa triada
    'si es tria el compte quan estas afegint s'hi guarda
    'si es tria el centre de cost quan estas afegint s'hi guarda (desapareix despres del fallo de la compte PGC2007)
    'si s'ha triat el botó de Autocomptabilització de REMESA

#End Region

End Class
