''' <summary>
''' A dialog that stores the user's choice among five options as 0 to 4 in the shared value
''' pbResolucióModiFiscal. On load it sets texts from Trad using each Tag, then checks the option
''' matching the stored value. Closing the form by any route writes the checked option back, and the
''' accept button only closes.
''' </summary>
Public Class frmImportarTxtModiFiscal

    Private Sub me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' If no option is checked, the shared value keeps its previous content.
            If opt0.Checked Then pbResolucióModiFiscal = 0
            If opt1.Checked Then pbResolucióModiFiscal = 1
            If opt2.Checked Then pbResolucióModiFiscal = 2
            If opt3.Checked Then pbResolucióModiFiscal = 3
            If opt4.Checked Then
                pbResolucióModiFiscal = 4
                MsgBox(Trad(3.002, "Procés cancelat."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End If
        Catch excep As Exception
            ' The error is shown rather than rethrown, so the form still closes.
            MsgBox(Me.Name + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name + fCR(1) + excep.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try   ' gestió d'errors
    End Sub
    Private Sub me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)           ' traduir títol del formulari
            For Each objecte In Me.Controls                 ' traduir els controls del formulari
                If objecte.tag <> "" Then objecte.text = Trad(objecte.tag, objecte.text)
                ' Only controls whose names start with "grp", in any case, are searched one level
                ' deeper.
                If Microsoft.VisualBasic.Strings.LCase(Microsoft.VisualBasic.Strings.Left(objecte.name, 3)) = "grp" Then
                    For Each objecte2 In objecte.Controls
                        If objecte2.tag <> "" Then objecte2.text = Trad(objecte2.tag, objecte2.text)
                    Next objecte2
                End If
            Next objecte
            ' A stored value outside 0–4 leaves every option unchecked.
            If pbResolucióModiFiscal = 0 Then opt0.Checked = True
            If pbResolucióModiFiscal = 1 Then opt1.Checked = True
            If pbResolucióModiFiscal = 2 Then opt2.Checked = True
            If pbResolucióModiFiscal = 3 Then opt3.Checked = True
            If pbResolucióModiFiscal = 4 Then opt4.Checked = True

        Catch excep As Exception

            MsgBox(Me.Name + " " + System.Reflection.MethodInfo.GetCurrentMethod().Name + fCR(1) + excep.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try   ' gestió d'errors
    End Sub

    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Me.Close()
    End Sub
End Class
