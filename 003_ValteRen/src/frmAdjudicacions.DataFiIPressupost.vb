' Checks that the second search date does not fall before the first, warning the user if it does,
' and routes the two budget-choice buttons to their own selection routines.
Imports System.Reflection

Partial Public Class frmAdjudicacions
    Inherits System.Windows.Forms.Form

    Private Function comprovarDataFiMajor() As Boolean
        comprovarDataFiMajor = False
        Try
            ' If either text box does not hold a parsable date, CType throws, so the Catch shows
            ' the error and the function returns False.
            Dim dataFi As Date = CType(Me.txtBuscaData.Text, Date)
            Dim dataFi1 As Date = CType(Me.txtBuscaData1.Text, Date)
            ' DateDiff counts whole days from the first date to the second, so 10/05 to 08/05
            ' gives -2 and is rejected, while equal dates give 0 and pass.
            Dim d As Long = DateDiff("d", dataFi, dataFi1)
            If d < 0 Then
                MsgBox(Trad("La data fi no pot ser inferior a la data ininci{ES}La fecha fin no puede ser inferior a la fecha inicio", "", False), MsgBoxStyle.Exclamation)
                Return False
            End If
            comprovarDataFiMajor = True
        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function


    Private Sub btnTriaPressupost_Click(sender As Object, e As EventArgs) Handles btnTriaPressupost.Click
        zTriaPressupost()
    End Sub

    Private Sub btnTriaPressupost1_Click(sender As Object, e As EventArgs) Handles btnTriaPressupost1.Click
        zTriaPressupost1()
    End Sub


End Class
