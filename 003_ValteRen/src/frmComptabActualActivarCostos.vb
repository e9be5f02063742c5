''' <summary>
''' Dialog where the user picks how many cost-centre levels to use, from one to four, and enters a
''' value for each one. The option buttons set how many level text boxes can be edited. The accept
''' button checks the entered values. If they pass, it sets pbTriatBoolean to True, fills pbTriats
''' and closes the form. The result is left in pbTriatBoolean and pbTriats rather than returned.
''' Loading the form and pressing cancel both reset them to False and empty.
''' </summary>
Public Class frmComptabActualActivarCostos

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The reset happens first. Closing the form any way other than a valid accept then leaves
        ' no choice stored.
        pbTriatBoolean = False
        pbTriats.Clear()
        Try
            Me.Text = Trad(Me.Tag, Me.Text)
            ' Only direct children of the form are visited. A control with an empty Tag keeps its
            ' designer text.
            For Each ctl As Control In Me.Controls
                If ctl.Tag <> "" Then
                    ctl.Text = Trad(ctl.Tag, ctl.Text, True)
                End If
            Next
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub optQuants1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optQuants1.Click
        ' The later boxes are locked and emptied here, and likewise by the other options. A stale
        ' value then stays hidden and reads as 0 through Val.
        Me.txtNivellsCostos2.ReadOnly = True
        Me.txtNivellsCostos2.Text = ""
        Me.txtNivellsCostos3.ReadOnly = True
        Me.txtNivellsCostos3.Text = ""
        Me.txtNivellsCostos4.ReadOnly = True
        Me.txtNivellsCostos4.Text = ""
    End Sub

    Private Sub optQuants2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optQuants2.Click
        Me.txtNivellsCostos2.ReadOnly = False
        Me.txtNivellsCostos3.ReadOnly = True
        Me.txtNivellsCostos3.Text = ""
        Me.txtNivellsCostos4.ReadOnly = True
        Me.txtNivellsCostos4.Text = ""
    End Sub

    Private Sub optQuants3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optQuants3.Click
        Me.txtNivellsCostos2.ReadOnly = False
        Me.txtNivellsCostos3.ReadOnly = False
        Me.txtNivellsCostos4.ReadOnly = True
        Me.txtNivellsCostos4.Text = ""
    End Sub

    Private Sub optQuants4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optQuants4.Click
        Me.txtNivellsCostos2.ReadOnly = False
        Me.txtNivellsCostos3.ReadOnly = False
        Me.txtNivellsCostos4.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus lets typing replace the old value.
    ''' </summary>
    Private Sub txtNivellsCostos1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNivellsCostos1.GotFocus
        txtNivellsCostos1.SelectAll()
    End Sub
    Private Sub txtNivellsCostos2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNivellsCostos2.GotFocus
        txtNivellsCostos2.SelectAll()
    End Sub
    Private Sub txtNivellsCostos3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNivellsCostos3.GotFocus
        txtNivellsCostos3.SelectAll()
    End Sub
    Private Sub txtNivellsCostos4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNivellsCostos4.GotFocus
        txtNivellsCostos4.SelectAll()
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Try
            Dim inNumNivellsTriats As Integer
            ' If no option is checked, the count stays 0. A valid first level then still passes,
            ' and pbTriats is left empty.
            If optQuants1.Checked Then inNumNivellsTriats = 1
            If optQuants2.Checked Then inNumNivellsTriats = 2
            If optQuants3.Checked Then inNumNivellsTriats = 3
            If optQuants4.Checked Then inNumNivellsTriats = 4

            ' Val gives 0 for text that is not numeric, so empty or non-numeric input fails the
            ' first-level check.
            Dim inNivellsCostos1 As Integer = Val(txtNivellsCostos1.Text)
            Dim inNivellsCostos2 As Integer = Val(txtNivellsCostos2.Text)
            Dim inNivellsCostos3 As Integer = Val(txtNivellsCostos3.Text)
            Dim inNivellsCostos4 As Integer = Val(txtNivellsCostos4.Text)

            Dim lbError As Boolean = False
            ' lbError becomes True only when level 1 is between 1 and 9. Each chosen later level
            ' must also be greater than the one before and at most 9. The count test skips
            ' unchosen levels. For example, three levels of 2, 4 and 6 pass even though box 4
            ' reads 0. Levels of 2 and 2 fail because each step must rise.
            If inNivellsCostos1 > 0 And inNivellsCostos1 <= 9 Then
                If (inNivellsCostos2 > inNivellsCostos1 And inNivellsCostos2 <= 9) Or inNumNivellsTriats < 2 Then
                    If (inNivellsCostos3 > inNivellsCostos2 And inNivellsCostos3 <= 9) Or inNumNivellsTriats < 3 Then
                        If (inNivellsCostos4 > inNivellsCostos3 And inNivellsCostos4 <= 9) Or inNumNivellsTriats < 4 Then
                            lbError = True
                        End If
                    End If
                End If
            End If

            If lbError Then
                pbTriatBoolean = True
                ' One value is appended per chosen level, in order, so pbTriats ends up holding a
                ' strictly ascending list.
                pbTriats.Clear()
                If inNumNivellsTriats >= 1 Then
                    pbTriats.Add(inNivellsCostos1)
                End If
                If inNumNivellsTriats >= 2 Then
                    pbTriats.Add(inNivellsCostos2)
                End If
                If inNumNivellsTriats >= 3 Then
                    pbTriats.Add(inNivellsCostos3)
                End If
                If inNumNivellsTriats = 4 Then
                    pbTriats.Add(inNivellsCostos4)
                End If
                Me.Close()
            Else
                ' On failure the form stays open, and the values stored at load are left
                ' untouched.
                MsgBox(Trad(6112.111, "Els nivells dels Centres de Cost, són incorrectes."))
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Cancel stores the same empty result as loading the form.
        pbTriatBoolean = False
        pbTriats.Clear()
        Me.Close()
    End Sub
End Class
