''' <summary>
''' Holds one row of the Res347Net table reached through LaTemporal, with one public field per
''' column, and empties, inserts, reads or updates that table using SQL text built by concatenating
''' values passed through aSqlString, aSqlPunt and aSqlBoolean. Each database method opens the
''' LaTemporal connection, runs one statement and closes it again, also in its error path, and
''' reports errors in a message box instead of raising them. A row is found by R347_AB and R347_NIF,
''' with R347_Descripció added when the NIF is empty in Carregar and always in Desar. Buidar resets
''' the fields, and Carregar calls it first so a failed lookup leaves blank values.
''' </summary>
Public Class clsRes347
    Public R347_AB As String
    Public R347_NIF As String
    Public R347_Descripció As String
    ''' <summary>
    ''' Overall amount; the partial amounts T1 to T4 are stored beside it and nothing here checks
    ''' that they add up to it.
    ''' </summary>
    Public R347_Acumulat As Double
    Public R347_AcumulatT1 As Double
    Public R347_AcumulatT2 As Double
    Public R347_AcumulatT3 As Double
    Public R347_AcumulatT4 As Double
    Public R347_Selector As Boolean
    Public R347_Província As String
    Public R347_País As String
    Public R347_PaísNom As String
    Public R347_Carrer As String
    Public R347_Població As String
    Public R347_CodiPostal As String

    Public Function BuidarLaTaula() As Boolean
        ' --------------------------------
        Dim xOk As Boolean = False

        Dim xSQL As String = "Select * From Res347Net"
        Try
            ' Returns True once the delete runs, whether or not any rows existed; if the
            ' connection does not open, nothing is deleted and False is returned.
            If (LaTemporal.ObrirConnexió()) Then
                Dim OleDbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("Delete From Res347Net", LaTemporal.Connexió)
                Dim valorRetornat As Long = OleDbCmd.ExecuteNonQuery()
                xOk = True
                LaTemporal.TancarConnexió()
            End If
        Catch ex As Exception
            LaTemporal.TancarConnexió()
            MsgBox("clsRes347.BuidarLaTaula" & fCR(1) & LaTemporal.Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOk
    End Function

    Public Sub Buidar()
        ' ----------------
        Me.R347_AB = ""
        Me.R347_NIF = ""
        Me.R347_Descripció = ""
        Me.R347_Acumulat = 0
        Me.R347_AcumulatT1 = 0
        Me.R347_AcumulatT2 = 0
        Me.R347_AcumulatT3 = 0
        Me.R347_AcumulatT4 = 0
        Me.R347_Selector = False
        Me.R347_Província = ""
        Me.R347_País = ""
        Me.R347_PaísNom = ""
        Me.R347_Carrer = ""
        Me.R347_Població = ""
        Me.R347_CodiPostal = ""
    End Sub

    Public Function Crear() As Boolean
        ' -------------------------------
        ' Desa un nou registre
        Dim xOk As Boolean = False

        Dim xSQL As String = ""
        Try
            ' Every column is written, key columns included; text goes through aSqlString, amounts
            ' through aSqlPunt and the selector through aSqlBoolean.
            xSQL = "Insert Into Res347Net (R347_AB, R347_NIF, R347_Descripció, " &
                                         "R347_Acumulat, R347_AcumulatT1, R347_AcumulatT2, R347_AcumulatT3, R347_AcumulatT4, " &
                                         "R347_Selector, R347_Província, R347_País, R347_PaísNom, " &
                                         "R347_Carrer, R347_Població, R347_CodiPostal ) " &
                                         "Values (" & aSqlString(Me.R347_AB, False) & ", " & aSqlString(Me.R347_NIF, False) & ", " & aSqlString(Me.R347_Descripció, False) & ", " &
                                         aSqlPunt(Me.R347_Acumulat) & ", " & aSqlPunt(Me.R347_AcumulatT1) & ", " & aSqlPunt(Me.R347_AcumulatT2) & ", " & aSqlPunt(Me.R347_AcumulatT3) & ", " & aSqlPunt(Me.R347_AcumulatT4) & ", " &
                                         aSqlBoolean(Me.R347_Selector) & ", " & aSqlString(Me.R347_Província, False) & ", " & aSqlString(Me.R347_País, False) & ", " & aSqlString(Me.R347_PaísNom, False) & ", " &
                                         aSqlString(Me.R347_Carrer, False) & ", " & aSqlString(Me.R347_Població, False) & ", " & aSqlString(Me.R347_CodiPostal, False) & " )"
            LaTemporal.ObrirConnexió()
            Dim valorRetornat As Integer
            Using OleDbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(xSQL, LaTemporal.Connexió)
                valorRetornat = OleDbCmd.ExecuteNonQuery()
            End Using
            LaTemporal.TancarConnexió()

            ' True when the insert affected at least one row.
            xOk = (valorRetornat > 0)
        Catch ex As Exception
            LaTemporal.TancarConnexió()
            MsgBox("clsRes347.Crear " & fCR(1) & Me.R347_AB & "  /  " & Me.R347_NIF & "  /  " & Me.R347_Descripció & modFuncions.fCR(1) & LaTemporal.Camí & modFuncions.fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOk
    End Function

    Public Function Carregar(xAB As String, xNIF As String, Optional xDescripció As String = "") As Boolean
        ' ---------------------------------------------------------------------------------------------------
        Dim xOk As Boolean = False
        Dim xOleDbDataAdapter As OleDb.OleDbDataAdapter = Nothing
        Try
            ' Cleared first, so when no row matches or an error occurs the fields are empty or
            ' zero and False is returned.
            Me.Buidar()

            Dim xSQL As String = "SELECT * FROM Res347Net " &
                                 "WHERE R347_AB = " & aSqlString(xAB, False) & " And R347_NIF = " & aSqlString(xNIF, False)
            ' Only with an empty NIF does the description join the filter; with a NIF given,
            ' xDescripció is ignored. Example: xAB "A", xNIF "" and xDescripció "X" select rows
            ' with AB "A", an empty NIF and description "X".
            If (xNIF = "") Then
                xSQL = xSQL & " And R347_Descripció = " & aSqlString(xDescripció, False)
            End If
            LaTemporal.ObrirConnexió()
            xOleDbDataAdapter = New OleDb.OleDbDataAdapter(xSQL, LaTemporal.Connexió)
            Dim TaulaDades As New DataTable
            xOleDbDataAdapter.Fill(TaulaDades)

            ' Only the first matching row is read; any further matches are ignored.
            If (TaulaDades.Rows.Count > 0) Then
                With TaulaDades.Rows(0)
                    Me.R347_AB = .Item("R347_AB") & ""
                    Me.R347_NIF = .Item("R347_NIF") & ""
                    Me.R347_Descripció = .Item("R347_Descripció") & ""
                    ' Amount columns go through NullToZero, while text columns are appended to ""
                    ' to turn each item into a string.
                    Me.R347_Acumulat = NullToZero(.Item("R347_Acumulat"))
                    Me.R347_AcumulatT1 = NullToZero(.Item("R347_AcumulatT1"))
                    Me.R347_AcumulatT2 = NullToZero(.Item("R347_AcumulatT2"))
                    Me.R347_AcumulatT3 = NullToZero(.Item("R347_AcumulatT3"))
                    Me.R347_AcumulatT4 = NullToZero(.Item("R347_AcumulatT4"))
                    Me.R347_Selector = .Item("R347_Selector")
                    Me.R347_Província = .Item("R347_Província") & ""
                    Me.R347_País = .Item("R347_País") & ""
                    Me.R347_PaísNom = .Item("R347_PaísNom") & ""
                    Me.R347_Carrer = .Item("R347_Carrer") & ""
                    Me.R347_Població = .Item("R347_Població") & ""
                    Me.R347_CodiPostal = .Item("R347_CodiPostal") & ""
                End With
                xOk = True
            End If

            TaulaDades.Dispose()
            xOleDbDataAdapter.Dispose()
            LaTemporal.TancarConnexió()

        Catch ex As Exception
            If (xOleDbDataAdapter IsNot Nothing) Then xOleDbDataAdapter.Dispose()
            LaTemporal.TancarConnexió()
            MsgBox("clsRes347.Carregar " & fCR(1) & xAB & "  /  " & xNIF & "  /  " & xDescripció & fCR(1) & LaTemporal.Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOk
    End Function

    ''' <summary>
    ''' Returns an Object holding True only when exactly one row was updated; no match or several
    ''' matches give False.
    ''' </summary>
    Public Function Desar()
        ' ------------
        Dim xOk As Object = False
        Try
            ' The key columns sit only in the Where clause and are never updated, so changing
            ' R347_AB, R347_NIF or R347_Descripció on the object makes this update aim at a
            ' different row. Unlike Carregar, the description is always part of the match.
            Dim xSQL As String = "UPDATE Res347Net SET " &
                                 "R347_Acumulat   = " & aSqlPunt(Me.R347_Acumulat) & ", " &
                                 "R347_AcumulatT1 = " & aSqlPunt(Me.R347_AcumulatT1) & ", " &
                                 "R347_AcumulatT2 = " & aSqlPunt(Me.R347_AcumulatT2) & ", " &
                                 "R347_AcumulatT3 = " & aSqlPunt(Me.R347_AcumulatT3) & ", " &
                                 "R347_AcumulatT4 = " & aSqlPunt(Me.R347_AcumulatT4) & ", " &
                                 "R347_Selector   = " & aSqlBoolean(Me.R347_Selector) & ", " &
                                 "R347_Província  = " & aSqlString(Me.R347_Província, False) & ", " &
                                 "R347_País       = " & aSqlString(Me.R347_País, False) & ", " &
                                 "R347_PaísNom    = " & aSqlString(Me.R347_PaísNom, False) & ", " &
                                 "R347_Carrer     = " & aSqlString(Me.R347_Carrer, False) & ", " &
                                 "R347_Població   = " & aSqlString(Me.R347_Població, False) & ", " &
                                 "R347_CodiPostal = " & aSqlString(Me.R347_CodiPostal, False) & " " &
                                 "Where R347_AB         = " & aSqlString(Me.R347_AB, False) & " " &
                                 "  And R347_NIF        = " & aSqlString(Me.R347_NIF, False) & " " &
                                 "  And R347_Descripció = " & aSqlString(Me.R347_Descripció, False)
            LaTemporal.ObrirConnexió()
            Dim OleDbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(xSQL, LaTemporal.Connexió)
            Dim valorRetornat As Long = OleDbCmd.ExecuteNonQuery
            If (valorRetornat = 1) Then
                xOk = True
            End If
            LaTemporal.TancarConnexió()

        Catch ex As Exception
            LaTemporal.TancarConnexió()
            MsgBox("clsRes347.Desar " & fCR(1) & Me.R347_AB & "  /  " & Me.R347_NIF & "  /  " & Me.R347_Descripció & modFuncions.fCR(1) & LaTemporal.Camí & modFuncions.fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xOk
    End Function

End Class
