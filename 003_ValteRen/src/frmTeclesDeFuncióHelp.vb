''' <summary>
''' Shows a grid that pairs each function key from F2 to F12 with its text in
''' LaActual.TeclesDeFunció. On load it restores its saved position and size, translates its
''' captions and fills the rows, and on close it saves position and size again under the same form
''' name so the next Load finds them.
''' </summary>
Public Class frmTeclesDeFuncióHelp

    ''' <summary>
    ''' The values are saved under Me.Name, which is the same key Me_Load reads back, so renaming
    ''' the form would lose the saved layout.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Top and Left get 10, 0 and three quarters of pbYmax or pbXmax (600 when pbYmax is
            ' 800). Width and Height get the designer size, MinimumSize and the full pbXmax or
            ' pbYmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)
            Me.Text = Trad(Me.Tag, Me.Text, True)
            btnSortir.Text = Trad(btnSortir.Tag, btnSortir.Text, False)
            colDescripció.HeaderText = Trad("Descripció{ES}Descripción", "", False)
            ' F2 a F12 = TeclesDeFunció(0 a 10).
            For x As Integer = 0 To 10
                ' The parentheses make the addition run before the concatenation, so x = 3 gives
                ' "F5". TeclesDeFunció needs indexes 0 to 10; a shorter array throws, and the
                ' Catch keeps the rows already added.
                dgv1.Rows.Add("F" & (x + 2), LaActual.TeclesDeFunció(x))
            Next
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnSortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

End Class
