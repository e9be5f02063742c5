' Produces a half-transparent copy of an image with its blue channel saturated, and lets the user
' replace the txtPartida code through TriaCodiPartida, starting from the current text.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO.Path
Imports System.Data.SqlClient
Partial Public Class frmComptesGastos
    Inherits System.Windows.Forms.Form

    Private Function resaltarImatge(ByVal imatgeOriginal As Image) As Bitmap
        Dim imatgeResaltada As New Bitmap(imatgeOriginal.Width, imatgeOriginal.Height)
        Dim gr As Graphics = Graphics.FromImage(imatgeResaltada)
        ' Red and green pass through, alpha is halved, and the bottom row adds 1.0 to blue, so
        ' every pixel's blue saturates; alpha 255 becomes about 128.
        Dim cm As ColorMatrix = New ColorMatrix(New Single()() _
        {New Single() {1, 0, 0, 0, 0}, _
         New Single() {0, 1, 0, 0, 0}, _
         New Single() {0, 0, 1, 0, 0}, _
         New Single() {0, 0, 0, 0.5, 0}, _
         New Single() {0, 0, 1, 0, 1}})
        Dim ia As ImageAttributes = New ImageAttributes()
        ia.SetColorMatrix(cm)
        gr.DrawImage(imatgeOriginal, New Rectangle(0, 0, imatgeOriginal.Width, imatgeOriginal.Height), _
                   0, 0, imatgeOriginal.Width, imatgeOriginal.Height, GraphicsUnit.Pixel, ia)
        gr.Dispose()
        ia.Dispose()
        ' The caller owns the new bitmap and should dispose it; the source image is not modified.
        Return imatgeResaltada
    End Function
    Private Sub zTriaCodi()

        Dim Partida As String
        Partida = TriaCodiPartida(txtPartida.Text)
        ' An empty result from TriaCodiPartida leaves the existing text as it was.
        If Partida <> "" Then
            txtPartida.Text = Partida
        End If
    End Sub
    Private Sub btnTriaPartida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaPartida.Click
        zTriaCodi()
    End Sub
End Class
