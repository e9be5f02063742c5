''' <summary>
''' Asks for a code and stores it, trimmed, in the shared pbTriat when Accept or Enter is used, so
''' the caller can read pbTriat after the form closes.
''' </summary>
Public Class frmEntraCodi
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        pbTriat = Trim(txtCodi.Text)
        Close()
    End Sub

    Private Sub frmEntraCodi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = Trad(Tag, "", True)
        btnAcceptar.Text = Trad(btnAcceptar.Tag, "", True)

        ' Cleared on load, so closing the form any other way leaves pbTriat empty.
        pbTriat = ""

    End Sub

    Private Sub txtCodi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodi.KeyPress
        ' Key code 13 is Enter, which accepts the code just like the button does.
        If Asc(e.KeyChar) = 13 Then
            pbTriat = Trim(txtCodi.Text)
            Close()
        End If
    End Sub
End Class
