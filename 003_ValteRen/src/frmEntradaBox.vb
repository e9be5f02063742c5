''' <summary>
''' Form that collects one line of text into the shared pbTriat and pbTriatCancel values, which keep
''' their cancel state unless Enter (non-numeric mode) or the accept button stores the trimmed text
''' and closes the form.
''' </summary>
Public Class frmEntradaBox

    Public mÉsNumèric As Boolean

    Private Sub frmEntradaBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Resetting on load means closing the form any other way leaves an empty, cancelled
        ' result.
        pbTriat = "" : pbTriatCancel = True

    End Sub

    Private Sub txtTextEntrat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTextEntrat.KeyPress

        If Asc(e.KeyChar) = 13 Then

            If mÉsNumèric = True Then

                ' In numeric mode, Enter only reformats the text and leaves the form open, so the
                ' accept button must confirm.
                txtTextEntrat.Text = PuntToComa(txtTextEntrat.Text, True)

            Else

                pbTriatCancel = False
                pbTriat = Trim(txtTextEntrat.Text)
                Me.Close()

            End If

        End If

    End Sub

    Private Sub txtTextEntrat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTextEntrat.LostFocus

        ' Reformats again when focus leaves the box, so the numeric text is already converted when
        ' the accept button is clicked.
        If mÉsNumèric = True Then
            txtTextEntrat.Text = PuntToComa(txtTextEntrat.Text, True)
        End If

    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click

        pbTriat = Trim(txtTextEntrat.Text)
        pbTriatCancel = False
        Me.Close()

    End Sub

End Class
