''' <summary>
''' Shows and edits one budget record. On load it restores the saved window size and position,
''' translates the controls that have a Tag, and loads the budget named by mPreId through
''' mClsFrmPressupost into the text boxes and the checkbox. The exit button is also the save path:
''' it checks the code and both dates, copies the fields back, saves with Desar and closes only when
''' that succeeds. Closing by any route stores the window geometry.
''' </summary>
Public Class frmPressupostFitxa

#Region "Declaracions"
    ''' <summary>
    ''' The caller must set this before the form loads, because Load passes it to Carregar to choose
    ''' which budget is read.
    ''' </summary>
    Public mPreId As String
    Private mClsFrmPressupost As New clsGwPressupost
#End Region

#Region "Form"

    Private Sub frmPressupostFitxa_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmPressupostFitxa_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Name, Height, MinimumSize.Height, pbYmax)
            Text = Trad(Tag, "", True)
            ' Only controls with a non-empty Tag are translated; the Tag is the key and the
            ' current text goes with it.
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text)
            Next
            mClsFrmPressupost.Carregar(LaActual, mPreId)
            With mClsFrmPressupost
                Me.txtPreCodi.Text = .PreCodi
                Me.txtPreDesc.Text = .PreDesc
                ' A date equal to pbDataBuida shows as an empty box; any other date shows as
                ' dd/MM/yyyy.
                Me.txtPreDataInici.Text = IIf(.PreDataInici = pbDataBuida, "", Format(.PreDataInici, "dd/MM/yyyy"))
                Me.txtPreDataFi.Text = IIf(.PreDataFi = pbDataBuida, "", Format(.PreDataFi, "dd/MM/yyyy"))
                Me.chkPreBaixa.Checked = .PreBaixa
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " _Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtPreDataInici_Validated(sender As Object, e As EventArgs) Handles txtPreDataInici.Validated
        txtPreDataInici.Text = ComprovarDates(txtPreDataInici, True)
    End Sub

    Private Sub txtPreDataFi_Validated(sender As Object, e As EventArgs) Handles txtPreDataFi.Validated
        txtPreDataFi.Text = ComprovarDates(txtPreDataFi, True)
    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Try
            ' The code is required: a blank or all-space code stops the save, keeps the form open
            ' and puts focus on the code box.
            If Trim(txtPreCodi.Text) = "" Then
                MsgBox(Trad("Cal un codi de pressupost{ES}Hace falta un código de presupuesto", "", False), MsgBoxStyle.Exclamation)
                txtPreCodi.Focus()
                Exit Sub
            End If
            ' zDataBona rewrites each box as it checks it, so a failed date leaves the box cleared
            ' and nothing is saved.
            If Not zDataBona(txtPreDataInici) Or Not zDataBona(txtPreDataFi) Then Exit Sub
            With mClsFrmPressupost
                .PreCodi = Trim(Me.txtPreCodi.Text)
                .PreDesc = Me.txtPreDesc.Text
                ' A blank box goes back to pbDataBuida, the same marker Load turns into an empty
                ' box, so an empty date survives a load and save cycle.
                .PreDataInici = IIf(Trim(txtPreDataInici.Text) = "", pbDataBuida, CDate(txtPreDataInici.Text))
                .PreDataFi = IIf(Trim(txtPreDataFi.Text) = "", pbDataBuida, CDate(txtPreDataFi.Text))
                .PreBaixa = chkPreBaixa.Checked
                ' The order check is skipped when the end date is empty, so a budget with no end
                ' date can always be saved.
                If .PreDataFi <> pbDataBuida And .PreDataFi < .PreDataInici Then
                    MsgBox(Trad("La data final és anterior a la inicial{ES}La fecha final es anterior a la inicial", "", False), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' A failed Desar returns without closing, so the user's edits stay on screen.
                If Not .Desar(LaActual) Then Exit Sub
            End With
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " _Sortir" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Procediments"

    ''' <summary>
    ''' Dates are optional, so a blank box counts as valid. Otherwise the box takes the result of
    ''' ComprovarDates, and an empty result is treated as invalid.
    ''' </summary>
    Private Function zDataBona(ByVal xText As TextBox) As Boolean
        If Trim(xText.Text) = "" Then Return True
        xText.Text = ComprovarDates(xText, True)
        Return xText.Text <> ""
    End Function

#End Region

End Class
