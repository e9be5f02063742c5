''' <summary>
''' Dialog that asks for a code: on load it translates its captions and clears pbTriat, and the
''' button or Enter stores the trimmed text in pbTriat and closes, so closing otherwise leaves
''' pbTriat empty.
''' </summary>
Public Class frmCodiNou

    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click

        pbTriat = Trim(txtParCodi.Text)

        Me.Close()

    End Sub

    Private Sub frmEntraCodi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Text = Trad(Me.Tag, "", True)
        lblTipPalId.Text = Trad("Codi{ES}Código", "", False)
        btnAcceptar.Text = Trad(btnAcceptar.Tag, "", True)

        pbTriat = ""

    End Sub

    Private Sub txtCodi_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtParCodi.KeyPress

        ' Character code 13 is Enter, which accepts the same way as btnAcceptar.
        If Asc(e.KeyChar) = 13 Then

            pbTriat = Trim(txtParCodi.Text)

            Me.Close()

        End If

    End Sub

End Class
