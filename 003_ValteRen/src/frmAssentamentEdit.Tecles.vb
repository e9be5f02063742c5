' Closes the form when Escape is pressed, and shows any error raised while closing in a message
' box instead of letting it escape the key handler.
Imports MySql.Data.MySqlClient

Partial Public Class frmAssentamentEdit
    Inherits System.Windows.Forms.Form

    '****************************************************************************************************
    '****************************************************************************************************
    '****************************************************************************************************
    '* TECLES (KeyDown) 
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown
        Try
            ' Only Escape is acted on, and e.Handled is not set.
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            ' The message joins the form name, the current method name, the result of
            ' modFuncions.fCR(2) and the exception text.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & _
                modFuncions.fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
