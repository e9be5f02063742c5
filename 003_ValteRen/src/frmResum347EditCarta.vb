' Lets the user edit a three-part letter (salutation, body and closing) in Catalan or in Spanish,
' kept in shared pbCarta347 variables. mIdiomaCarta and mImportMinim must be set before the form
' is first activated, because the texts are loaded only then. zCarregarTextos fills any empty part
' from translated texts and shows the parts in the three text boxes. The restore button clears the
' stored texts so that they are rebuilt. The save button copies the boxes back into the variables
' for the letter's language.
Partial Public Class frmResum347EditCarta

    ''' <summary>
    ''' "CA" selects the Catalan variables, and any other value selects the Spanish ones. While
    ''' texts load, this value also becomes pbIdiomaActual, so Trad returns text in the letter's
    ''' language.
    ''' </summary>
    Public mIdiomaCarta As String  'Terme 347Carta
    ''' <summary>
    ''' Put into the body in place of #1#, formatted with "standard".
    ''' </summary>
    Public mImportMinim As Double
    ''' <summary>
    ''' Activated fires every time the form regains focus. Without this guard, each reload would
    ''' overwrite what the user has typed in the boxes.
    ''' </summary>
    Private mPrimeraActivacio As Boolean = True

    Private Sub frmResum347EditCarta_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            '--- en les activacions següents, no fem res
            If mPrimeraActivacio = False Then Exit Sub
            mPrimeraActivacio = False

            '--- carreguem els textos corresponents
            zCarregarTextos()

        Catch ex As Exception
            MsgBox(Me.Name & "_Activated" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub frmResum347EditCarta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores position and size under the form name so Load can read them back on the next
            ' opening.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmResum347EditCarta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'inicialitzem control 1a activació
            mPrimeraActivacio = True

            '--- posició i mides de l'inici
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)

            '--- traduim textos fixes del formulari
            If pbIdiomaActual <> "CA" Then
                Me.Text = Trad(Me.Tag, Me.Text)
                For Each xControl In Me.Controls
                    If xControl.tag <> "" Then xControl.text = Trad(xControl.tag, xControl.text, False)
                Next xControl
            End If

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zCarregarTextos()
        '-----------------------------------------------------
        ' Carreguem les variables amb els textos de la carta
        '-----------------------------------------------------
        Dim oIdiomaTemp As String

        Try
            '---- guardem idioma actual per regenerar-lo tot seguit
            oIdiomaTemp = pbIdiomaActual
            ' Trad translates into pbIdiomaActual, so it is switched to the letter's language here
            ' and put back at the end.
            If pbIdiomaActual <> mIdiomaCarta Then pbIdiomaActual = mIdiomaCarta

            If mIdiomaCarta = "CA" Then
                '---- carreguem els textos en català

                If pbCarta347Salutació_CA & "" = "" Then
                    pbCarta347Salutació_CA = Trad(1039.171, "Benvolguts Srs.")
                End If
                If pbCarta347Text_CA & "" = "" Then
                    pbCarta347Text_CA = Trad(1039.172, "", True) & Trad(1039.173, "", True) & Trad(1039.174, "", True)

                    ' For example, an mImportMinim of 3005.06 becomes "3,005.06" under an English
                    ' culture. #2# takes LaActual.AnyInici.
                    pbCarta347Text_CA = Replace(pbCarta347Text_CA, "#1#", Format(mImportMinim, "standard"))
                    pbCarta347Text_CA = Replace(pbCarta347Text_CA, "#2#", LaActual.AnyInici)
                End If
                If pbCarta347Comiat_CA & "" = "" Then
                    pbCarta347Comiat_CA = Trad(1039.191, "", True) & fCR(2) & Trad(1039.192, "", True)
                End If

                txtText0.Text = pbCarta347Salutació_CA
                txtText1.Text = pbCarta347Text_CA
                txtText2.Text = pbCarta347Comiat_CA

            Else
                '---- carreguem els textos en castellà

                If pbCarta347Salutació_ES & "" = "" Then
                    pbCarta347Salutació_ES = Trad(1039.171, "Benvolguts Srs.")
                End If
                If pbCarta347Text_ES & "" = "" Then
                    pbCarta347Text_ES = Trad(1039.172) & Trad(1039.173) & Trad(1039.174)

                    pbCarta347Text_ES = Replace(pbCarta347Text_ES, "#1#", Format(mImportMinim, "standard"))
                    pbCarta347Text_ES = Replace(pbCarta347Text_ES, "#2#", LaActual.AnyInici)
                End If
                If pbCarta347Comiat_ES & "" = "" Then
                    pbCarta347Comiat_ES = Trad(1039.191) & fCR(2) & Trad(1039.192)
                End If

                txtText0.Text = pbCarta347Salutació_ES
                txtText1.Text = pbCarta347Text_ES
                txtText2.Text = pbCarta347Comiat_ES
            End If

            '---- re-generem l'idioma d'entrada
            If oIdiomaTemp <> pbIdiomaActual Then pbIdiomaActual = oIdiomaTemp

        Catch ex As Exception
            MsgBox(Me.Name & "_zCarregarTextos" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnRestituir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestituir.Click
        Dim xMsg As String
        xMsg = Trad(1039.406, "Voleu anular les modificacions fetes i restituir", False) & " " &
               Trad(1039.407, "el text al contingut per defecte original ?", False)
        If MsgBox(xMsg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            pbCarta347Salutació_CA = ""
            pbCarta347Text_CA = ""
            pbCarta347Comiat_CA = ""

            pbCarta347Salutació_ES = ""
            pbCarta347Text_ES = ""
            pbCarta347Comiat_ES = ""
        End If

        ' This runs whatever the answer. On No, only the stored texts are reloaded, which discards
        ' unsaved edits in the boxes. On Yes, both languages are cleared, but only the current one
        ' is rebuilt now.
        zCarregarTextos()

    End Sub

    Private Sub btnDesar_i_Sortir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDesar_i_Sortir.Click
        '---- assignem els textos editats a les variables
        If mIdiomaCarta = "CA" Then
            pbCarta347Salutació_CA = txtText0.Text
            pbCarta347Text_CA = txtText1.Text
            pbCarta347Comiat_CA = txtText2.Text
        Else
            pbCarta347Salutació_ES = txtText0.Text
            pbCarta347Text_ES = txtText1.Text
            pbCarta347Comiat_ES = txtText2.Text
        End If

        '---- sortim
        Me.Close()
    End Sub
End Class
