''' <summary>
''' Whenever this form gets focus, it restores and focuses every other open form, and hovering over
''' lblEmpresaNom shows LaActual.Camí as a tooltip.
''' </summary>
Public Class frmValteRenLogoInicial
    Public pbTooltip As New ToolTip

    Private Sub frmValteRenLogoInicial_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

        Dim fff As Form
        For Each fff In Application.OpenForms
            ' Forms are compared by Name, so any other open form with this form's name is skipped
            ' as well.
            If fff.Name <> Name Then
                If fff.WindowState = FormWindowState.Minimized Then
                    fff.WindowState = FormWindowState.Normal
                End If
                fff.Focus()
            End If
        Next
    End Sub

    Private Sub lblEmpresaNom_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmpresaNom.MouseHover
        pbTooltip.SetToolTip(lblEmpresaNom, LaActual.Camí)

    End Sub

End Class
