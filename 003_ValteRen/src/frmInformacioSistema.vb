''' <summary>
''' Fills a read-only panel with the current user, machine, working and temporary folders,
''' executable path and two component flags, after translating its captions through Trad.
''' </summary>
Public Class frmInformacioSistema

    Private Sub btnSortir_Click(sender As System.Object, e As System.EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    Private Sub frmInformacioSistema_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = Trad(Me.Tag, Me.Text, False)

        Dim ctlFill As Control
        For Each ctlFill In Me.Controls
            ' Only the form's direct child controls are visited, so controls inside panels or
            ' group boxes keep their original text.
            If ctlFill.Tag <> "" Then ctlFill.Text = Trad(ctlFill.Tag, ctlFill.Text, True)
        Next

        Me.txtUsuari.Text = pbUsuariWindows
        Me.txtEquip.Text = My.Computer.Name
        Me.txtCarpetaActual.Text = CurDir()
        ' Assembled from the startup folder and product name, e.g. C:\App and ValteRen give
        ' C:\App\ValteRen.exe.
        Me.txtCamíPrograma.Text = Application.StartupPath & "\" & Application.ProductName & ".exe"
        Me.txtDirTmp.Text = System.IO.Path.GetTempPath()
        Me.txtDbsTmp.Text = LaTemporal.Camí
        Me.chkCrystal.Checked = pbCrystalInstalat
        Me.chkMySql.Checked = pbMySQLInstalat


    End Sub
End Class
