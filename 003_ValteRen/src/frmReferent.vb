''' <summary>
''' About box. On load it translates the title and the exit button, then shows the product name, the
''' formatted version and the company name taken from the application's assembly information. The
''' exit button just closes the form.
''' </summary>
Public Class frmReferent

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Text = Trad(Me.Tag, Me.Text, True)
            btnSortir.Text = Trad(btnSortir.Tag, btnSortir.Text, False)
            lblProducte.Text = Application.ProductName
            lblVersió.Text = "ver. " & VersióFormat(Application.ProductVersion)
            lblCompanyia.Text = Application.CompanyName
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnSortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

End Class
