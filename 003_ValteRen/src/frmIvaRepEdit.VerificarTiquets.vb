' Counts the tickets in the range typed into the first and last ticket boxes and flags a mismatch
' with the entered count.
Partial Public Class frmIvaRepEdit
    Inherits System.Windows.Forms.Form

#Region " Rutines "
    Private Sub zVerificarTiquetsN()
        Try
            Dim TA As Long = Int(Val(txtIvRTiquetsA.Text))
            Dim TZ As Long = Int(Val(txtIvRTiquetsZ.Text))
            Dim N As Long
            ' For example, 101 to 150 gives 50; if either end is zero, the count is 0.
            If TA <> 0 And TZ <> 0 Then N = TZ - TA + 1 Else N = 0
            lblTiquetsN.Text = N
            ' The label shows only when the entered count disagrees.
            lblTiquetsN.Visible = (N <> Val(txtIvRTiquetsN.Text))

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub
#End Region
End Class
