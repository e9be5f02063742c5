''' <summary>
''' Form that loads and saves three program options: the startup language, the startup display style
''' and the number of days between update checks, all kept in the per-user settings store through
''' GetSetting and SaveSetting. Load fills the controls from the stored values. Closing checks the
''' day count and only then writes all three values, so every way of closing the form saves. The
''' restore button either offers to close the other open forms or, when none remain, deletes the
''' stored "Forms" section.
''' </summary>
Public Class frmOpcionsPrograma

    Private Sub FrmOpcionsPrograma_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Ctl As Control, StrIdioma As String

        Me.Text = Trad(Me.Tag, Me.Text, False)
        ' Only the form's top-level controls are visited, so controls inside containers keep their
        ' designer text.
        For Each Ctl In Me.Controls
            If Ctl.Tag <> "" Then Ctl.Text = Trad(Ctl.Tag, Ctl.Text, True)
        Next

        'Descripció estils
        ComboEstil.Items.Add(Trad("Arbre{ES}Arbol", "", False))
        ComboEstil.Items.Add(Trad("Taula{ES}Tabla", "", False))
        'Idioma inici
        StrIdioma = GetSetting(Application.ProductName, "Settings", "IdiomaInicial", "")
        For Each obj In ComboIdioma.Items
            ' The language is stored as the two-letter prefix that Closing saves, so each item is
            ' matched by its first two characters.
            If StrIdioma = Microsoft.VisualBasic.Left(obj, 2) Then ComboIdioma.Text = obj
        Next
        StrIdioma = GetSetting(Application.ProductName, "Settings", "EstilInicial", "")
        ' The style is stored as the full item text, so it matches only when the text was saved
        ' under the same translation.
        For Each obj In ComboEstil.Items
            If StrIdioma = obj Then ComboEstil.Text = obj
        Next

        'Dies consulta actualitzacions
        txtDies.Text = GetSetting(Application.ProductName, "Settings", "ConsultarActualitzacionsDies", "15")

    End Sub

    Private Sub BtnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    Private Sub frmOpcionsPrograma_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim IDies As Long

        IDies = Val(txtDies.Text)
        ' Val keeps only the leading number, so "7.5" gives 7 and "abc" gives 0; the box is
        ' rewritten with that integer and closing is cancelled so the user sees the corrected
        ' value.
        If Not IsNumeric(txtDies.Text) OrElse txtDies.Text <> IDies Then Me.txtDies.Text = IDies : e.Cancel = True : txtDies.Focus() : Exit Sub
        If IDies <> GetSetting(Application.ProductName, "settings", "ConsultarActualitzacionsDies", "15") Then
            ' Zero turns the periodic check off and is confirmed only when it differs from the
            ' stored value; answering No keeps the form open.
            If IDies = 0 Then
                If MsgBox(Trad(7100.011, "Voleu suprimir la consulta periòdica automàtica de noves versions ?", False), vbDefaultButton2 Or vbYesNo) = vbNo Then e.Cancel = True : txtDies.Focus() : Exit Sub
            End If
        End If

        SaveSetting(Application.ProductName, "Settings", "IdiomaInicial", UCase(Microsoft.VisualBasic.Left(ComboIdioma.Text, 2)))
        SaveSetting(Application.ProductName, "Settings", "EstilInicial", ComboEstil.Text)
        SaveSetting(Application.ProductName, "Settings", "ConsultarActualitzacionsDies", txtDies.Text)

    End Sub

    Private Sub BtnRestituir_Click(sender As Object, e As EventArgs) Handles BtnRestituir.Click

        Dim fForm As Form, StrLlista As String, StrMissatge As String

        Try

            StrLlista = ""
            StrMissatge = ""
            ' Lists every open form except the start-up forms, the general menu and this one.
            For Each fForm In Application.OpenForms
                If fForm.Name <> "frmValteRenLogoInicial" And fForm.Name <> "frmValteRenMenúGeneral" _
                    And fForm.Name <> "frmStarter" _
                    And fForm.Name <> Me.Name Then StrLlista = StrLlista & fForm.Text & fCR(1)
            Next

            If StrLlista <> "" Then
                StrMissatge = Trad(1085.002, "Tanqueu primer totes les finestres obertes:", False)
                If MsgBox(StrMissatge & fCR(2) & StrLlista, vbDefaultButton2 Or vbYesNo) = vbYes Then
                    ' Closing a form removes it from Application.OpenForms, so the forms are
                    ' copied to an array before the loop.
                    Dim aForms(Application.OpenForms.Count - 1) As Form
                    CType(Application.OpenForms, System.Collections.ICollection).CopyTo(aForms, 0)
                    For Each fForm In aForms
                        If fForm.Name <> "frmValteRenLogoInicial" And fForm.Name <> "frmValteRenMenúGeneral" _
                            And fForm.Name <> "frmStarter" _
                            And fForm.Name <> Me.Name Then
                            If fForm.WindowState = FormWindowState.Minimized Then fForm.WindowState = FormWindowState.Normal
                            fForm.Focus()
                            fForm.Close()
                        End If
                    Next
                End If
                ' The settings are not reset in the same click, even after the other forms close;
                ' reset happens only when none are listed.
                Exit Sub
            End If

            ' DeleteSetting raises an error for a section that does not exist, so one known key is
            ' checked first.
            If GetSetting(Application.ProductName, "Forms", "frmValteRenMenúGeneralHeight", "") <> "" Then DeleteSetting(Application.ProductName, "Forms")


        Catch ex As Exception

            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & "Obrir .MDB" &
                fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

End Class
