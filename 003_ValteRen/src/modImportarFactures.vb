Imports System.Data.OleDb

''' <summary>
''' Shared by the Excel and XML invoice imports.
''' </summary>
Module modImportarFactures

    ''' <summary>
    ''' Looks for an entry line already posted for this invoice: same account, same document
    ''' ("series/number" for issued invoices with a series, else the number), same amount, on the
    ''' side the import writes it (credit for issued "E", debit for received "R"). Returns ""
    ''' when there is none, else the journal and number of each such entry.
    ''' </summary>
    Public Function zComprovarDuplicitatFactures(xEmesesRebudes As String, xNumFra As String, xSèrie As String, xCompte As String, xImport As Double) As String
        Dim lResultat As String = ""
        Try
            Dim lDocument As String = IIf(xEmesesRebudes = "E" And Trim(xSèrie) <> "", Left(Trim(xSèrie) & "/" & Trim(xNumFra), 60), Trim(xNumFra))
            Using lConn As New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                lConn.Open()
                Dim lCmd As New OleDbCommand("SELECT AssentCap.AscDiari, AssentCap.AscNúmero FROM AssentDet INNER JOIN AssentCap ON AssentDet.AsdIdCap = AssentCap.AscIdCap " &
                                             "WHERE AssentDet.AsdCompte = ? AND AssentDet.AsdControl = ? AND AssentDet.AsdDH = ? AND Abs(AssentDet.AsdImport - ?) < 0.005", lConn)
                lCmd.Parameters.AddWithValue("@AsdCompte", Trim(xCompte & ""))
                lCmd.Parameters.AddWithValue("@AsdControl", lDocument)
                lCmd.Parameters.AddWithValue("@AsdDH", IIf(xEmesesRebudes = "E", "H", "D"))
                lCmd.Parameters.AddWithValue("@AsdImport", Math.Round(xImport, 2))
                Using lRd As OleDbDataReader = lCmd.ExecuteReader()
                    While lRd.Read()
                        lResultat &= IIf(lResultat = "", "", ", ") & Trim(lRd("AscDiari") & " " & lRd("AscNúmero"))
                    End While
                End Using
            End Using
        Catch ex As Exception
            MsgBox("zComprovarDuplicitatFactures" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return lResultat
    End Function

End Module
