''' <summary>
''' Dialog that collects two text fields and four numbers, and appends them to the shared
''' pbTriatColection when the user accepts. On load it restores the saved position and size, then
''' translates the captions of the form, its controls, and the controls inside containers whose
''' names start with "grp". On close it saves the form's geometry. The numeric boxes are normalized
''' when they lose focus, and Enter moves focus the way Tab does. Closing without accepting adds
''' nothing to the collection.
''' </summary>
Public Class frmAssentamentsPredefParametres

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Saves the geometry under the form's Name, which is the key Me_Load reads it back
            ' with.
            Call modFuncions.FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Si tecla es ENTER --> Envio un TAB
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            ' Marking the key handled stops the Enter character itself from being processed, so
            ' only the sent Tab takes effect.
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' Propietats Form
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 700, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 600, pbYmax)

            ' idiomes
            Me.Text = Trad(Me.Tag, Me.Text, True)
            ' c and c2 are late-bound Objects, so Tag, Text, Name and Controls are resolved at run
            ' time.
            For Each c In Me.Controls
                If c.tag <> "" Then
                    c.text = Trad(c.tag, c.text, False)
                End If
                ' Only one level of nesting is translated, and only inside containers named "grp…"
                ' in any letter case.
                If LCase(Strings.Left(c.name, 3)) = "grp" Then
                    For Each c2 In c.Controls
                        If c2.tag <> "" Then
                            c2.text = Trad(c2.tag, c2.text, False)
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Try
            ' CDbl reads the text with the current culture; all conversions run before anything is
            ' added, so if one throws the collection is untouched and the form remains open.
            Dim n1 As Double = CDbl(txtN1.Text)
            Dim n2 As Double = CDbl(txtN2.Text)
            Dim n3 As Double = CDbl(txtN3.Text)
            Dim n4 As Double = CDbl(txtN4.Text)
            ' Items are appended in a fixed order: the two trimmed strings first, then the four
            ' Doubles N1 to N4.
            pbTriatColection.Add(Trim(txtA1.Text))
            pbTriatColection.Add(Trim(txtA2.Text))
            pbTriatColection.Add(n1)
            pbTriatColection.Add(n2)
            pbTriatColection.Add(n3)
            pbTriatColection.Add(n4)

            ' Close raises FormClosing, which stores the geometry.
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtN1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtN1.LostFocus
        ' Blank text becomes "0" so the CDbl in btnAcceptar_Click does not fail on an empty box.
        ' Other text goes through PuntToComa. txtN2 to txtN4 follow the same rule.
        If Trim(txtN1.Text) = "" Then txtN1.Text = "0" Else txtN1.Text = PuntToComa(txtN1.Text, True)
    End Sub

    Private Sub txtn2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtN2.LostFocus
        If Trim(txtN2.Text) = "" Then txtN2.Text = "0" Else txtN2.Text = PuntToComa(txtN2.Text, True)
    End Sub

    Private Sub txtn3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtN3.LostFocus
        If Trim(txtN3.Text) = "" Then txtN3.Text = "0" Else txtN3.Text = PuntToComa(txtN3.Text, True)
    End Sub

    Private Sub txtn4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtN4.LostFocus
        If Trim(txtN4.Text) = "" Then txtN4.Text = "0" Else txtN4.Text = PuntToComa(txtN4.Text, True)
    End Sub

End Class
