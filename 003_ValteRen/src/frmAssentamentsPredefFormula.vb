''' <summary>
''' A dialog for entering either a formula or a plain number. On accept, btnAcceptar_Click validates
''' the text according to the selected radio button, writes the normalised text back to txtformula,
''' clears mCancelar and closes. Cancelling sets mCancelar to True, so the caller reads txtformula
''' only after checking that flag.
''' </summary>
Public Class frmAssentamentsPredefFormula

    ''' <summary>
    ''' True fins que s'accepta: el que crida només llegeix txtformula quan és False.
    ''' </summary>
    Public mCancelar As Boolean = True

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Text = Trad(Me.Tag, Me.Text, True)
            For Each c In Me.Controls
                If c.tag <> "" Then c.text = Trad(c.tag, c.text, False)
            Next
            ' Resetting the flag here means that closing the form without either button still
            ' counts as cancelled.
            mCancelar = True
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Return is routed to the accept button, and Handled marks the key as consumed.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            btnAcceptar.PerformClick()
        End If
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Try
            Dim xText As String = Trim(txtformula.Text)
            ' Empty input skips every check, so blank text is accepted as "" with mCancelar False.
            If xText <> "" Then
                If rbtnFormula.Checked Then
                    If Not zFórmulaBona(xText) Then
                        MsgBox(Trad("La fórmula només pot tenir números, [N1] a [N4] i + - * /{ES}La fórmula sólo puede tener números, [N1] a [N4] y + - * /", "", False), MsgBoxStyle.Exclamation)
                        txtformula.Focus()
                        Exit Sub
                    End If
                    ' Formula mode always returns text starting with "=", so "[N1]*2" becomes
                    ' "=[N1]*2".
                    If Microsoft.VisualBasic.Left(xText, 1) <> "=" Then xText = "=" & xText
                Else
                    ' Number mode strips every "=". A non-numeric result keeps the form open and
                    ' shows no message.
                    xText = Replace(xText, "=", "")
                    xText = PuntToComa(xText, True)
                    If Not IsNumeric(xText) Then
                        txtformula.Focus()
                        Exit Sub
                    End If
                End If
            End If
            txtformula.Text = xText
            mCancelar = False
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        mCancelar = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Una fórmula que AssPredefCalcularFòrmula sap llegir: números, [N1]..[N4], x, i + - * /.
    ''' </summary>
    Private Function zFórmulaBona(ByVal xText As String) As Boolean
        ' Only characters are checked, not their order. "=[N1]*2" reduces to "1*2" and passes,
        ' while "[N5]" keeps its letters and fails.
        Dim xF As String = LCase(Replace(xText, " ", ""))
        If Microsoft.VisualBasic.Left(xF, 1) = "=" Then xF = Mid(xF, 2)
        For i As Integer = 1 To 4
            xF = Replace(xF, "[n" & i & "]", "1")
        Next
        ' Input made only of "=" or spaces leaves nothing here and is rejected.
        If xF = "" Then Return False
        For Each xC As Char In xF
            If InStr("0123456789.,+-*/x", xC) = 0 Then Return False
        Next
        Return True
    End Function

End Class
