' Lets the user choose one of five options for pbResolucióAltaFiscal: loading translates captions
' and checks the option matching the stored value, and any close writes the checked option's index
' back.
Imports System.Windows.Forms
Imports Microsoft.Win32
Public Class frmImportarTxtAltaFiscal

    Private Sub me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If opt0.Checked Then pbResolucióAltaFiscal = 0
            If opt1.Checked Then pbResolucióAltaFiscal = 1
            If opt2.Checked Then pbResolucióAltaFiscal = 2
            If opt3.Checked Then pbResolucióAltaFiscal = 3
            ' Index 4 means cancel; the colon keeps the message inside the If, so it shows only
            ' when opt4 is checked.
            If opt4.Checked Then pbResolucióAltaFiscal = 4 : MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim x As Object
        Try
            ' An empty Tag means the control has no translation key and keeps its text.
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each x In Me.Controls
                If x.tag <> "" Then x.text = Trad(x.tag, x.text, False)
                ' Children are translated one level deep, only inside controls whose name starts
                ' with grp in any case.
                If LCase(Microsoft.VisualBasic.Left(x.name, 3)) = "grp" Then
                    For Each y In x.Controls
                        If y.tag <> "" Then y.text = Trad(y.tag, y.text, False)
                    Next
                End If
            Next

            ' A value outside 0 to 4 leaves the designer's default checked.
            If pbResolucióAltaFiscal = 0 Then opt0.Checked = True
            If pbResolucióAltaFiscal = 1 Then opt1.Checked = True
            If pbResolucióAltaFiscal = 2 Then opt2.Checked = True
            If pbResolucióAltaFiscal = 3 Then opt3.Checked = True
            If pbResolucióAltaFiscal = 4 Then opt4.Checked = True

        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click
        ' FormClosing stores the choice, so accepting needs nothing else.
        Me.Close()
    End Sub
End Class
