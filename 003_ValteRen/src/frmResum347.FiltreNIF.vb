' Hooks the NIF check box's Click event to a handler whose body is empty.
Partial Public Class frmResum347
    Inherits System.Windows.Forms.Form

    Private Sub chkNIF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNIF.Click
    End Sub

End Class
