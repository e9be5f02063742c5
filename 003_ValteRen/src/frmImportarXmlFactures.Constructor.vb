Imports ICSharpCode.SharpZipLib.Zip
Imports MySql.Data.MySqlClient

Partial Public Class frmImportarXmlFactures
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private mBPlong As Integer = 25
    Private mCancelar As Boolean = False   'Botó Cancelar per aturar el procés

    Private mClsCompteAntic As New clsGwCompte

    Private mPlantilla As String = ""
    Private mEmesesRebudes As String = ""
    Private mCamíArxiu As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form sobreescribe a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not when disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still released even when disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
