''' <summary>
''' Lets the user pick one entry of pbPlaGenCompModels: the caller puts the current choice in
''' pbTriat, and after closing pbTriat holds the accepted text.
''' </summary>
Public Class frmPGCTria

    Private Sub frmPGCTria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
        For Each ctl In Me.Controls
            If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
        Next
        comboPGC.Items.Clear()
        For Each pgc As String In pbPlaGenCompModels
            comboPGC.Items.Add(pgc)
        Next
        comboPGC.Text = pbTriat
        ' Cleared so that Cancel or closing the window leaves pbTriat empty.
        pbTriat = ""
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAcceptar.Click
        pbTriat = comboPGC.Text
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
