' Helpers that blank a 1-based object array and join it into one semicolon-terminated CSV line,
' showing any exception in a message box.
Imports System.Data.OleDb
Partial Public Class frmIvaRepSiiExcel
    Inherits System.Windows.Forms.Form

    Private Sub zBuidarArray(ByVal xArray() As Object)
        Try
            ' Index 0 is skipped, so only slots 1 to the upper bound are cleared.
            For vIndL = 1 To xArray.GetUpperBound(0)
                xArray(vIndL) = ""
            Next
        Catch ex As Exception
            MsgBox("zBuidarArray() " & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Function zLiniaCompleta(ByVal xArray() As Object) As String
        zLiniaCompleta = ""
        Try
            For vIndL = 1 To xArray.GetUpperBound(0)
                ' Each value, including the last, gets a trailing semicolon, so elements "a" and
                ' "b" give "a;b;".
                zLiniaCompleta = zLiniaCompleta + (xArray(vIndL) & ";")
            Next
        Catch ex As Exception
            MsgBox("zBuidarArray() " & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
End Class
