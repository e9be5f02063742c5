' Designer-generated partial Windows Forms class that declares the form's controls and state
' fields and releases its component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCCCobrament
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnNouEfectePagar As System.Windows.Forms.Button
    Friend WithEvents txtXecDataValor As System.Windows.Forms.TextBox
    Friend WithEvents optTPV As System.Windows.Forms.RadioButton

    Public mCobrCapId As Long
    Private mPrimeraActivació As Boolean
    Private mClsCobrament As New clsGwCCCobrament
    Private mNoEsborrisElXec As Boolean
    Private mCancelar As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, and the Nothing check covers a
            ' form with no designer-created components.
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            ' Being in Finally, the base form is always disposed, even when disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
