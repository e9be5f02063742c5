''' <summary>
''' Edits one Xec record and shows the name of the account it refers to. On load, the form fills its
''' controls from the record keyed by mXecId, so mXecId must be set before the form loads. Account
''' and cash codes are expanded when their boxes lose focus. On exit, the controls are copied back
''' into the record, which is then saved. The form closes only when the save reports success, so a
''' failed save leaves the user's edits on screen.
''' </summary>
Public Class frmCCXec

    ''' <summary>
    ''' Key passed to Carregar in Me_Load to choose the record to edit.
    ''' </summary>
    Public mXecId As Int64
    Private mClsXec As New clsGwCCXec
    Private mClsClient As New clsGwCompte
    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is swallowed and resent as Tab, so it moves to the next control instead of acting
        ' as Enter.
        If e.KeyChar = Chr(13) Then e.Handled = True : SendKeys.Send("{TAB}")
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            ' Only the form's direct children are translated, because nested containers are not
            ' walked.
            For Each lpObjecte In Me.Controls
                If lpObjecte.tag <> "" Then lpObjecte.text = Trad(lpObjecte.tag, lpObjecte.text, False)
            Next

            With mClsXec
                ' The record must be loaded first, because the account lookup on the next line
                ' uses its XecClient.
                .Carregar(LaActual, mXecId)
                mClsClient.Carregar(LaActual, .XecClient, Nothing)

                txtXecId.Text = .XecId
                txtXecClient.Text = .XecClient : lblCompteDescripció.Text = mClsClient.ComDescripció
                txtXecNúmero.Text = .XecNúmero
                txtXecBanc.Text = .XecBanc
                ' Assigning a date earlier than the picker's MinDate would throw, so such a date
                ' falls back to today. The value date then falls back to the situation date.
                dtpXecDataSituació.Value = IIf(.XecDataSituació < dtpXecDataSituació.MinDate, Today.Date, .XecDataSituació)
                dtpXecDataValor.Value = IIf(.XecDataValor < dtpXecDataValor.MinDate, dtpXecDataSituació.Value, .XecDataValor)
                txtXecImport.Text = Format(.XecImport, "0.00")
                txtXecSituació.Text = .XecSituació
                txtXecCaixa.Text = .XecCaixa

                ' These two boxes are only filled here and are never copied back by
                ' btnSortir_Click.
                txtCobrCapId.Text = .CercarUltimCobrament(LaActual)
                txtIngrDetIngrés.Text = .CercarUltimIngres(LaActual)

                txtXecObservacions.Text = .XecObservacions
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " _Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaCompte_Click(sender As Object, e As EventArgs) Handles btnTriaClient.Click

        Dim lpCompte As String
        ' An empty box starts the chooser at "430".
        lpCompte = TriaCompte(IIf(txtXecClient.Text = "", "430", txtXecClient.Text))
        If lpCompte <> txtXecClient.Text And lpCompte <> "" Then
            txtXecClient.Text = lpCompte
            txtXecClient.Focus()
            ' Focus followed by Tab fires txtXecClient_LostFocus, which expands the code and
            ' reloads the account description.
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtXecClient_LostFocus(sender As Object, e As EventArgs) Handles txtXecClient.LostFocus
        txtXecClient.Text = LaActual.ExpandirCodiCompte(Trim(txtXecClient.Text))
        ' The account is reloaded only when the code differs from the one already loaded.
        If txtXecClient.Text <> mClsClient.ComCodi Then mClsClient.Carregar(LaActual, txtXecClient.Text, Nothing) : lblCompteDescripció.Text = mClsClient.ComDescripció
    End Sub

    Private Sub txtXecCaixa_LostFocus(sender As Object, e As EventArgs) Handles txtXecCaixa.LostFocus
        Dim lpCaixa As String = txtXecCaixa.Text
        txtXecCaixa.Text = LaActual.ExpandirCodiCompte(Trim(txtXecCaixa.Text))
    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Try
        With mClsXec
            ' Text is converted implicitly into the record's fields, so unconvertible input
            ' throws, is reported by the Catch, and the form stays open.
            .XecId = txtXecId.Text
            .XecClient = txtXecClient.Text
            .XecNúmero = txtXecNúmero.Text
            .XecBanc = txtXecBanc.Text
            .XecDataValor = dtpXecDataValor.Value
            .XecImport = txtXecImport.Text
            .XecSituació = txtXecSituació.Text
            .XecDataSituació = dtpXecDataSituació.Value
            .XecCaixa = txtXecCaixa.Text
            .XecObservacions = txtXecObservacions.Text
            If .Desar(LaActual) Then Me.Close()
        End With
        Catch ex As Exception
            MsgBox(Me.Name & " btnSortir_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtXecImport_LostFocus(sender As Object, e As EventArgs) Handles txtXecImport.LostFocus
        txtXecImport.Text = PuntToComa(txtXecImport.Text, True)
    End Sub
End Class
