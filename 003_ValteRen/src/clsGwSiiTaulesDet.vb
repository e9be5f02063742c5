''' <summary>
''' Looks up one entry in the SiiTaulesDet table by table id and value, and holds its table, value
''' and language-specific description in public fields. Carregar clears the fields and then runs a
''' parameterised query over the GwMissatges connection. xDescripció calls Carregar and returns the
''' description, so it also overwrites this instance's fields.
''' </summary>
Public Class clsGwSiiTaulesDet
    Public SiiTDTaula As String
    Public SiiTDValor As String
    Public xSiiTDDescripció As String

    Public Sub New()
    End Sub

    Public Sub Buidar()
        SiiTDTaula = ""
        SiiTDValor = ""
        xSiiTDDescripció = ""
    End Sub

    ''' <summary>
    ''' An empty xIdioma falls back to pbIdiomaActual. "AN" or "CA" read the Catalan column, and any
    ''' other language reads the Spanish one. An empty xTaulaId, or a lookup that finds no row,
    ''' leaves every field empty.
    ''' </summary>
    Public Sub Carregar(xTaulaId As String, xValor As String, Optional xIdioma As String = "")
        Dim cnGem As OleDb.OleDbConnection = Nothing
        Dim rsGem As System.Data.DataRow
        Dim sqlStr As String
        Dim daGem As OleDb.OleDbDataAdapter
        Dim dtGem As DataTable

        If xIdioma = "" Then xIdioma = pbIdiomaActual

        Buidar()
        If xTaulaId <> "" Then
            ' introduir els valors existents a la BD
            Try
                cnGem = New OleDb.OleDbConnection(GwMissatges.CadenaConnexió)
                cnGem.Open()

                ' OleDb binds "?" placeholders by position, so the two AddWithValue calls must
                ' stay in this order; their names are ignored.
                sqlStr = "SELECT * FROM SiiTaulesDet WHERE SiiTDTaula = ? And SiiTDValor = ?"
                daGem = New OleDb.OleDbDataAdapter(sqlStr, cnGem)
                daGem.SelectCommand.Parameters.AddWithValue("@SiiTDTaula", xTaulaId)
                ' Sends an empty string when xValor is Nothing.
                daGem.SelectCommand.Parameters.AddWithValue("@SiiTDValor", If(xValor, ""))
                dtGem = New DataTable
                daGem.Fill(dtGem)
                If dtGem.Rows.Count > 0 Then
                    rsGem = dtGem.Rows(0)
                    With rsGem
                        SiiTDTaula = .Item("SiiTDTaula")
                        SiiTDValor = .Item("SiiTDValor")
                        If xIdioma = "AN" Or xIdioma = "CA" Then
                            xSiiTDDescripció = .Item("SiiTDDescripcióCA")
                        Else
                            xSiiTDDescripció = .Item("SiiTDDescripcióES")
                        End If
                    End With
                End If

                dtGem.Dispose()
                daGem.Dispose()


                cnGem.Close()
                cnGem.Dispose()
            Catch ex As Exception
                ' error en la creació
                If cnGem IsNot Nothing Then cnGem.Dispose()
                ' After an error the message is shown and the fields stay cleared from Buidar.
                MessageBox.Show("ERROR Llegint la Taula 'SiiTDTaulesDet' de " & fCR(1) & GwMissatges.Camí & fCR(2) & ex.Message)
                Exit Sub
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns "" when no entry matches.
    ''' </summary>
    Public Function xDescripció(xTaulaId As String, xValor As String, Optional xIdioma As String = "") As String
        If xIdioma = "" Then xIdioma = pbIdiomaActual

        xDescripció = ""
        Carregar(xTaulaId, xValor, xIdioma)
        xDescripció = xSiiTDDescripció
    End Function
End Class
