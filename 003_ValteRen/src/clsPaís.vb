''' <summary>
''' Holds one row of the Paisos table in public fields. Carregar clears the fields through Buidar,
''' reads the row matching a code and copies its columns into them. xDescripció calls Carregar and
''' returns the Catalan or Spanish name, so each call goes back to the database and the fields keep
''' whatever the last requested code loaded.
''' </summary>
Public Class clsPaís
    Public PaiCodi As String
    Public PaiNúmero As Integer
    Public PaiNomCA As String
    Public PaiNomES As String
    Public PaiObservacions As String

    ''' <summary>
    ''' Resets every field, so an empty code or an unmatched one leaves no values from an earlier
    ''' load.
    ''' </summary>
    Public Sub Buidar()
        PaiCodi = ""
        PaiNúmero = 0
        PaiNomCA = ""
        PaiNomES = ""
        PaiObservacions = ""
    End Sub

    Public Sub Carregar(ByVal xId As String)
        Buidar()

        ' An empty code returns with the fields cleared and never queries the database.
        If xId = "" Then Exit Sub

        Dim DR As DataRow
        Dim Comanda As String
        Dim ADP As System.Data.OleDb.OleDbDataAdapter
        Dim DT As DataTable

        Dim cnn As New OleDb.OleDbConnection

        Try
            Comanda = "SELECT * FROM Paisos WHERE PaiCodi = ?"

            If GwMissatges.CadenaConnexió = "" Then
                cnn = New System.Data.OleDb.OleDbConnection(GwMissatges.CadenaConnexió)
                cnn.Open()

                ADP = New System.Data.OleDb.OleDbDataAdapter(Comanda, cnn)
            Else
                ADP = New System.Data.OleDb.OleDbDataAdapter(Comanda, GwMissatges.Conexió)
            End If
            ' OleDb binds the ? placeholder by position, so the order of parameters matters, not
            ' the name given here.
            ADP.SelectCommand.Parameters.AddWithValue("@PaiCodi", xId)

            DT = New DataTable
            ADP.Fill(DT)
            ' When no row matches, the fields keep the cleared values set by Buidar.
            If DT.Rows.Count > 0 Then
                DR = DT.Rows(0)

                With DR
                    ' Concatenating with "" turns a DBNull column into an empty string instead of
                    ' raising an error.
                    PaiCodi = .Item("PaiCodi") & ""

                    ' A null number is skipped, so PaiNúmero keeps the 0 set by Buidar.
                    If Not IsDBNull(.Item("paiNúmero")) Then
                        PaiNúmero = .Item("PaiNúmero")
                    End If

                    PaiNomCA = .Item("PaiNomCA") & ""
                    PaiNomES = .Item("PaiNomEs") & ""
                    PaiObservacions = .Item("PaiObservacions") & ""
                End With
            End If

            DT.Dispose()
            ADP.Dispose()

            If GwMissatges.CadenaConnexió = "" Then cnn.Close()
            cnn.Dispose()
        Catch ex As Exception
            ' The error is shown and swallowed, and fields set before the failure keep their
            ' values.
            MessageBox.Show("ERROR Llegint '" & xId & "' la Taula 'Paisos' de " & fCR(1) & GwMissatges.Camí & fCR(2) & ex.Message)
            Exit Sub
        End Try
    End Sub

    Public Function xDescripció(ByVal xId As String, Optional ByVal xIdioma As String = "") As String
        If xIdioma = "" Then
            xIdioma = pbIdiomaActual
        End If

        xDescripció = ""

        Carregar(xId)

        ' For example, "CA" and "AN" both return PaiNomCA, while "ES" or any other value returns
        ' PaiNomES.
        If xIdioma = "CA" Or xIdioma = "AN" Then
            xDescripció = PaiNomCA
        Else
            xDescripció = PaiNomES
        End If
    End Function
End Class
