' On closing, sets pbTriatBoolean to True exactly when btnModificar is hidden.
Option Strict Off
Option Explicit On
Imports System.Data.SqlTypes

Partial Public Class frmComptabActualCaracterístiques
    Inherits System.Windows.Forms.Form
    Friend WithEvents frameContrasGemWin As System.Windows.Forms.GroupBox
    
#Region "Windows Form Designer generated code "
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Ignores e.Cancel, so the flag is set even if the close is later cancelled.
        pbTriatBoolean = Not btnModificar.Visible

    End Sub
#End Region
End Class
