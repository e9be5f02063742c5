''' <summary>
''' Asks for a new password twice and returns it through shared variables: pbTriatBoolean becomes
''' True only on a successful Accept, and pbTriat then holds the text.
''' </summary>
Public Class frmPasswordCanviar

    Private Sub frmPasswordCanviar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtPassword0.Text = ""
        pbTriat = False
        pbTriatBoolean = False

        'Idioma de la Forma
        If pbIdiomaActual <> "CA" Then
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
            Next
        End If
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        If txtPassword0.Text = txtPassword1.Text Then
            If Trim(txtPassword0.Text) = "" Then
                If MsgBox(Trad(60.004, "Segur que voleu deixar el password en blanc ?", False), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' The boxes are compared untrimmed but stored trimmed, so "ab " in both gives "ab";
            ' pbTriatBoolean distinguishes an accepted blank password from a cancel.
            pbTriat = Trim(txtPassword0.Text)
            pbTriatBoolean = True
            Me.Close()

        Else
            MsgBox(Trad(60.005, "El password nou i el de confirmació són diferents!!", False))
        End If
    End Sub

End Class
