''' <summary>
''' Sets up the VAT settlement listing form and unchecks its menu item in the general menu when the
''' form closes. When the language is not Catalan, the captions of the form, of its direct controls
''' and of controls inside groupbox-named containers are translated through their Tag. The month and
''' quarter combos are filled and set to their first item. Only the combo for the selected period
''' type is visible.
''' </summary>
Public Class frmIvaLiquidacióLlistat

    Private Sub frmIvaLiquidacióLlistat_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        pbfrmMenúGeneral.mnuLlistatsIvaLiquidació.Checked = False
    End Sub


    Private Sub frmIvaLiquidacióLlistat_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Traduir Controls
        If pbIdiomaActual <> "CA" Then
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each a As Object In Me.Controls
                If a.tag <> "" Then a.text = Trad(a.tag, a.text, False)
                ' Only one level of nesting is translated, and only inside controls whose name
                ' starts with "groupbox".
                If LCase(Strings.Left(a.name, 8)) = "groupbox" Then
                    For Each b As Object In a.Controls
                        If b.tag <> "" Then b.text = Trad(b.tag, b.text, False)
                    Next
                End If
            Next
        End If
        ' Elements creats dinàmicament
        For mes As Integer = 0 To 11
            ' Each item passes Trad the Catalan and Spanish names joined by the "{ES}" marker.
            comboMesos.Items.Add(Trad(pbMesosCA(mes) & "{ES}" & pbMesosES(mes), "", True))
        Next
        comboMesos.Text = comboMesos.Items(0)

        comboTrimestres.Items.Add(Trad("Primer{ES}Primero", "", True))
        comboTrimestres.Items.Add(Trad("Segon{ES}Segundo", "", True))
        comboTrimestres.Items.Add(Trad("Tercer{ES}Tercero", "", True))
        comboTrimestres.Items.Add(Trad("Quart{ES}Cuarto", "", True))
        comboTrimestres.Text = comboTrimestres.Items(0)

        ' Checking optTrimestral here raises its CheckedChanged, and that handler sets the first
        ' combo visibility.
        If Not optMensual.Checked And Not optTrimestral.Checked Then optTrimestral.Checked = True
    End Sub


    Private Sub optMensual_CheckedChanged(sender As Object, e As EventArgs) Handles optMensual.CheckedChanged
        ' Both handlers set both combos, because changing one radio button fires both events.
        comboMesos.Visible = optMensual.Checked
        comboTrimestres.Visible = optTrimestral.Checked
    End Sub

    Private Sub optTrimestral_CheckedChanged(sender As Object, e As EventArgs) Handles optTrimestral.CheckedChanged
        comboMesos.Visible = optMensual.Checked
        comboTrimestres.Visible = optTrimestral.Checked
    End Sub
End Class
