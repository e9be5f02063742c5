' Sets up the form's constructor and disposal, plus the helper objects and flags each form
' instance starts with, all created when the instance is built.
Option Explicit On

Partial Public Class frmAdjudicacions
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private mClsFrmPressupost As New clsGwPressupost
    Private mClsCompteAntic As New clsGwCompte
    Private mPrimeraCarregadaDgv As Boolean = True
    Private mCancelarExportacio As Boolean = False
    Private mEstilClassic As Boolean = False
    Private mClsComptabilitat As New clsGwComptabilitat
    Private mFiltre As String = ""
    Private mTotesSeleccionades As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer added none, so the check avoids a null
            ' call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
