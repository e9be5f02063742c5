Public Class frmIdiomaInicial

    Private Sub FrmIdiomaInicial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Setting Checked from code raises no Click, so the caption and button keep their Catalan text
    ''' and Tag keeps the value the caller passed. An empty or unmatched Tag checks Català
    ''' and is set to "CA".
    ''' </summary>
    Private Sub frmIdiomaInicial_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'si li esta passat l'idioma a utilitzar en el TAG el selecciona, si no li esta passat el posa a catala
        Select Case Me.Tag
            Case "CA", ""
                rbCatala.Checked = True
                Me.Tag = "CA"
            Case "ES"
                rbEspañol.Checked = True
            Case "EN"
                rbEnglish.Checked = True
            Case "FR"
                rbFrançais.Checked = True
            Case "AN"
                rbAndorra.Checked = True
            Case Else
                rbCatala.Checked = True
                Me.Tag = "CA"
        End Select

    End Sub

    Private Sub rbCatala_Click(sender As Object, e As EventArgs) Handles rbCatala.Click
        Me.Text = "CALVANOR - Seleccioneu l'IDIOMA inicial"
        Me.Tag = "CA"

        btnContinuar.Text = "Continuar"
    End Sub

    Private Sub rbEnglish_Click(sender As Object, e As EventArgs) Handles rbEnglish.Click
        Me.Text = "CALVANOR - Select initial LANGUAGE"
        Me.Tag = "EN"

        btnContinuar.Text = "Continue"
    End Sub

    Private Sub rbEspañol_Click(sender As Object, e As EventArgs) Handles rbEspañol.Click
        Me.Text = "CALVANOR - Seleccione el IDIOMA inicial"
        Me.Tag = "ES"

        btnContinuar.Text = "Continuar"
    End Sub

    Private Sub rbFrançais_Click(sender As Object, e As EventArgs) Handles rbFrançais.Click
        Me.Text = "CALVANOR - Sélectionnez la LANGUE initiale"
        Me.Tag = "FR"

        btnContinuar.Text = "Continuer"
    End Sub

    Private Sub rbAndorra_Click(sender As Object, e As EventArgs) Handles rbAndorra.Click
        Me.Text = "CALVANOR - Seleccioneu l'IDIOMA inicial"
        Me.Tag = "AN"

        btnContinuar.Text = "Continuar"
    End Sub

    Private Sub BtnContinuar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuar.Click
        ' Tag is saved as it stands, so continuing without a click stores the shown choice; with
        ' no control box this button is the way out.
        SaveSetting(Application.ProductName, "Settings", "IdiomaInicial", Me.Tag)

        Me.Close()
    End Sub
End Class
