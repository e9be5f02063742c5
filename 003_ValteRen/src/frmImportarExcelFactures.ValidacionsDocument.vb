' Whenever txtColRefDocument or txtColComentari loses focus, its handler passes that textbox
' itself to zVerificarCodiCol, once for each loss of focus.
Partial Public Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

    Private Sub txtColRefDocument_LostFocus(sender As Object, e As EventArgs) Handles txtColRefDocument.LostFocus
        zVerificarCodiCol(txtColRefDocument)
    End Sub

    Private Sub txtColComentari_LostFocus(sender As Object, e As EventArgs) Handles txtColComentari.LostFocus
        zVerificarCodiCol(txtColComentari)
    End Sub

End Class
