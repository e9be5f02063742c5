<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIvaRepEdit
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtIvRRectQuotaRecarRectificada As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents lblRectRecEq As Label
    Friend WithEvents grpTipusRectif As GroupBox
    ''' <summary>
    ''' The rectification type is likewise held by which of these two options is checked.
    ''' </summary>
    Friend WithEvents optRectTipusI As RadioButton
    Friend WithEvents optRectTipusS As RadioButton
    Friend WithEvents txtIvRRectQuotaRectificada As TextBox
    Friend WithEvents lblRectBase As Label
    Friend WithEvents txtIvRRectBaseRectificada As TextBox
    Friend WithEvents lblRectImport As Label
    Friend WithEvents txtIvRTipusOperació As TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents btnTriaTipusOperació As Button
    Friend WithEvents lblTipusOperació As Label
    Friend WithEvents lblTeclesDeFunció As Label
    Friend WithEvents grpImportsRectificats As GroupBox

    ' Entren, per part de l'invocador:
    '       mIvRId
    '       mAlta
    '       mClsAssentCap
    '       mClsAssentDet
    Public mIvRId As Long
    ''' <summary>
    ''' Public fields the caller does not set keep their defaults: False here, and 0 for mIvRId. A
    ''' caller that sets neither gets an entry with identifier 0 and mAlta False.
    ''' </summary>
    Public mAlta As Boolean

    ''' <summary>
    ''' These header and line objects are Public and start as Nothing. The form has no reference to
    ''' an accounting entry until the caller assigns them.
    ''' </summary>
    Public mClsAssentCap As clsGwAssentCap      ' Classe de la capçalera d'assentament
    Public mClsAssentDet As clsGwAssentDet      ' Classe de les línies d'assentament

    Private mClsIvaRep As New clsGwIvaRep        ' Classe de les declaracions trimestrals per l'IVA
    Private mClsPaís As New clsPaís     ' Classe dels països

    ' Per a la gestió de SII
    Private mClsSiiTaulesDet As New clsGwSiiTaulesDet      ' Classe de les Línies de taules SII

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is ReDim'd. Indexing it before
    ''' then throws. Single keeps about seven significant digits, so stored percentages are rounded
    ''' to that precision.
    ''' </summary>
    Private mIvRPerc() As Single    ' Vector que conté, per a cada declaració, l'IVA percebut

    ''' <summary>
    ''' A Boolean field starts as False. The flag is False until this class's own code sets it.
    ''' </summary>
    Private mPrimeraActivació As Boolean    ' Indica si és la primera vegada que es pinta una nova pàgina

End Class
