''' <summary>
''' Reads one record of the Partides table, matched on its ParCodi column, into the public ParCodi
''' and ParDesc fields. Carregar always clears them first through Buidar. A blank id, no matching
''' row or a read error therefore leaves both as empty strings. xDescripció runs Carregar and hands
''' back the description that was loaded.
''' </summary>
Public Class clsCodi
#Region "Propietats d'instància"
    Public ParCodi, ParDesc, ParId As String
#End Region
#Region "Mètodes"
    Public Sub Buidar()
        'buidar
        ParCodi = "" : ParDesc = ""
    End Sub
    Public Sub Carregar(xId As String)
        Buidar()
        If xId = "" Then Exit Sub
        Try
            Dim req As String = "SELECT * FROM Partides WHERE ParCodi = ?"
            Dim con As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            Dim dat As New OleDb.OleDbDataAdapter(req, con)
            ' OleDb matches parameters by their position against the ? placeholder, so the name
            ' given here serves only as a label.
            dat.SelectCommand.Parameters.AddWithValue("@ParCodi", xId)
            Dim taula As DataTable = New DataTable
            dat.Fill(taula)
            If taula.Rows.Count > 0 Then
                With taula.Rows(0)
                    'Obtenir dades
                    ParCodi = .Item("ParCodi") & "" : ParDesc = .Item("ParDesc") & ""
                End With
            End If
            'Vaciar els objectes de les dades
            taula.Dispose()
            dat.Dispose()
            con.Close() : con.Dispose()
        Catch ex As Exception
            MessageBox.Show("ERROR Llegint '" & xId & "' la Taula 'Partides' de " & fCR(1) & fCR(2) & ex.Message)
            Exit Sub
        End Try
    End Sub
    Function xDescripció(xId As String, xClsComptabilitat As clsGwComptabilitat) As String
        Carregar(xId)
        xDescripció = ParDesc
    End Function
#End Region
End Class
