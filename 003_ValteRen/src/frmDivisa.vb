' Edits one record held in clsGwDivisa, loaded for mDivCodi. On load the form restores its saved
' position and size, translates tagged captions, and shows the code, description, rate (five
' decimals) and date. btnSortir_Click copies the fields back, saves and closes. FormClosing stores
' the form's geometry. Every handler reports errors in a message box that names the form and the
' method.
Imports System.Reflection
Public Class frmDivisa

#Region "Declaracions"
    Public mDivCodi As String

    Private mClsDivisa As New clsGwDivisa

#End Region

    Private Sub frmDivisa_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Character 13 is Enter; it is consumed and replaced by a Tab, so Enter moves to the next
        ' field instead of reaching the focused control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            ' limits del formulari
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            ' Left is capped at three quarters of pbXmax (with pbXmax 1000, at most 750), so a
            ' restored form stays partly on screen; width and height are capped at the full
            ' extent.
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, MyBase.Size.Width, MyBase.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, MyBase.Size.Height, MyBase.MinimumSize.Height, pbYmax)

            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)

            ' traduccio dels labels i els menus
            Dim c
            ' Only direct children of the form are visited; controls inside containers keep their
            ' designer text.
            For Each c In Controls
                If c.tag <> "" Then
                    c.text = Trad(c.tag, c.text, False)
                End If
            Next

            With mClsDivisa

                ' If loading fails, the catch below shows the error and the fields keep their
                ' designer values.
                .Carregar(mDivCodi)

                txtDivCodi.Text = .DivCodi
                txtDivDescripció.Text = .DivDescripció
                txtDivCanvi.Text = Format(.DivCanvi1Euro, "0.00000")
                dtp1.Value = .DivData

            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Try
            With mClsDivisa
                .DivCodi = txtDivCodi.Text
                .DivDescripció = txtDivDescripció.Text
                ' CDbl reads the text in the five-decimal form that txtDivCanvi_LostFocus writes.
                .DivCanvi1Euro = CDbl(txtDivCanvi.Text)
                .DivData = dtp1.Value
                ' Close runs only after Desar returns, so a failed save keeps the form open with
                ' the user's edits.
                .Desar()
                Me.Close()
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtDivCanvi_LostFocus(sender As Object, e As EventArgs) Handles txtDivCanvi.LostFocus
        Try
            txtDivCanvi.Text = Trim(txtDivCanvi.Text)
            If Len(txtDivCanvi.Text) = 0 Then
                txtDivCanvi.Text = 0
            Else
                ' Blank input becomes 0. Other text goes through PuntToComa and CDbl, then is
                ' reformatted to five decimals, matching the load format. On a parse failure the
                ' typed text stays as it is.
                txtDivCanvi.Text = Format(CDbl(PuntToComa(txtDivCanvi.Text, False)), "0.00000")
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
