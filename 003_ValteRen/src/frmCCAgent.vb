''' <summary>
''' Edits one agent's code and name: on load it translates captions, loads the record for mAgCodi
''' and fills the text boxes, and the exit button writes the boxes back and saves before closing.
''' </summary>
Public Class frmCCAgent
    Public mAgCodi As String

    Private mClsGWAgent As New clsGWCCAgent

    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is swallowed and sent on as Tab, so it moves focus to the next control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            ' Only the form's direct children are translated, so controls inside containers keep
            ' their text.
            For Each lControl In Me.Controls
                If lControl.tag <> "" Then lControl.text = Trad(lControl.tag, lControl.text, False)
            Next
            With mClsGWAgent
                .Carregar(LaActual, mAgCodi)
                txtAgCodi.Text = .AgCodi
                txtAgNom.Text = .AgNom
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " _Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnSortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Try
            With mClsGWAgent
                .AgCodi = txtAgCodi.Text
                .AgNom = txtAgNom.Text
                ' If saving throws, Close is skipped and the form stays open after the message.
                .Desar(LaActual)
                Me.Close()
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " _Sortir" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
