''' <summary>
''' Lets the user pick one entry from comboDiaris, which LaActual.DiarisOmplirCombo fills. On load
''' it selects the first item, then any item whose first two characters equal mDiari; the last match
''' wins. It also clears pbTriat, so pbTriat stays empty if the form closes without Accept. Accept
''' stores the trimmed first two characters in pbTriat and the rest of the text in
''' pbTriatDescripció.
''' </summary>
Public Class frmDiarisTria
#Region "Declaracions"
    ' per enviar cap on ha de carregar
    Public mDiari As String
#End Region
    Private Sub frmDiarisTria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = Trad(Me.Tag, "", True) ' Traduccio

        ' omplir els diaris 
        LaActual.DiarisOmplirCombo(comboDiaris)

        ' posar el primer per defecte
        comboDiaris.Text = comboDiaris.Items(0)
        Dim pbArray
        If mDiari <> "" Then
            For Each pbArray In comboDiaris.Items
                If Strings.Left(pbArray, 2) = mDiari Then
                    comboDiaris.Text = pbArray
                End If
            Next
        End If
        pbTriat = ""
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        pbTriat = Trim(Strings.Left(comboDiaris.Text, 2))
        pbTriatDescripció = Trim(Mid(comboDiaris.Text, 3))
        Me.Close()
    End Sub
End Class
