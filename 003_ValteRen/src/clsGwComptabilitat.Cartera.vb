' Reads and updates an Access-style accounting database through OleDb, with each method opening
' its own connection from CadenaConnexió and closing it before returning. Two methods blank the
' cost-centre codes in the entry detail tables and return how many rows changed. The rest fill
' lookup data from the receivables tables: a pair of earliest and latest dates, or an array of
' distinct codes padded to a fixed width, sometimes followed by a description. Every method
' catches its own exceptions and shows them in a message box instead of rethrowing, so a failure
' reaches the caller only as a default result: 0, a Date.MinValue pair, or Nothing.
Option Explicit On
Option Infer Off
Imports System.Data.OleDb ' Això ens permetrà treballa amb bases de dades Access. ( En comptes d' System.Data.SqlClient per a Sql Server )

Partial Public Class clsGwComptabilitat


    ''' <summary>
    ''' Clears AsdCentreCost on every AssentDet row that holds a non-empty code and returns the
    ''' number of rows changed; if the connection or update fails, Conta is never set and the result
    ''' is 0.
    ''' </summary>
    Public Function AssentamentsDesassignarCentresDeCostTots() As Integer
        ' Poso a NUL tots els Centres de Cost dels Assentaments
        Dim Conta As Integer = 0

        Try
            Using Connexió As New OleDbConnection(CadenaConnexió)
            Connexió.Open()

            ' Because of the Where clause, rows that are already empty are not counted. Rows whose
            ' AsdCentreCost is NULL also fail the <> comparison, so they stay NULL and are not
            ' counted either.
            Dim Cmd As New OleDbCommand("Update AssentDet Set AsdCentreCost = '' Where AsdCentreCost <> '' ", Connexió)
            Conta = Cmd.ExecuteNonQuery()

            Connexió.Close()
            Connexió.Dispose()
            End Using

        Catch ex As Exception
            ' The method name comes from reflection, so this handler text stays correct if it is
            ' copied into another method; the exception is swallowed and the caller only sees the
            ' 0 count.
            MsgBox("clsGwComptabilitat  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try

        AssentamentsDesassignarCentresDeCostTots = Conta

    End Function

    ''' <summary>
    ''' Same operation as the method above, applied to the predefined entry details in PreAssentDet;
    ''' it returns the changed-row count, or 0 on failure.
    ''' </summary>
    Public Function AssentamentsPredefinitsDesassignarCentresDeCostTots() As Integer
        ' Poso a NUL tots els Centres de cost dels Assentaments Predefinits.
        Dim Conta As Integer = 0

        Try
            Using Connexió As New OleDbConnection(CadenaConnexió)
            Connexió.Open()

            ' As above, rows with a NULL PreAsdCentreCost are neither changed nor counted.
            Dim Cmd As New OleDbCommand("Update PreAssentDet Set PreAsdCentreCost = '' Where PreAsdCentreCost <> '' ", Connexió)
            Conta = Cmd.ExecuteNonQuery()

            Connexió.Close()
            Connexió.Dispose()
            End Using

        Catch ex As Exception
            MsgBox("clsGwComptabilitat  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try

        AssentamentsPredefinitsDesassignarCentresDeCostTots = Conta

    End Function

    ''' <summary>
    ''' Returns a two-element array in which index 0 is the earliest CarVenciment in ccCartera and
    ''' index 1 is the latest. An element left at Date.MinValue means "no date", so callers must
    ''' test for that value rather than for Nothing.
    ''' </summary>
    Public Function ccEfectesVencimentMinMax() As Date()
        Dim VencimentMinMax(1) As Date
        VencimentMinMax(0) = Date.MinValue
        VencimentMinMax(1) = Date.MinValue

        Try
            ' When OpcióCarCli is False, no query runs and both elements stay Date.MinValue.
            If OpcióCarCli = True Then
                Using Connexió As New OleDbConnection(CadenaConnexió)
                Connexió.Open()

                Dim strSQL As String = "SELECT Min(CarVenciment) As xMin, Max(CarVenciment) As xMax FROM ccCartera"

                Using adp As New OleDbDataAdapter(strSQL, Connexió)
                Dim dt As New DataTable
                adp.Fill(dt)

                ' An aggregate query without GROUP BY returns a single row even on an empty table.
                ' In that case Min and Max are NULL, which is why each column is checked with
                ' IsDBNull before CDate.
                If dt.Rows.Count > 0 Then
                    Dim dr As DataRow
                    dr = dt.Rows(0)
                    If IsDBNull(dr("xMin")) = False Then
                        VencimentMinMax(0) = CDate(dr("xMin"))
                    End If
                    If IsDBNull(dr("xMax")) = False Then
                        VencimentMinMax(1) = CDate(dr("xMax"))
                    End If
                End If

                dt.Dispose()
                adp.Dispose()
                End Using

                Connexió.Close()
                Connexió.Dispose()
                End Using
            End If

        Catch ex As Exception
            MessageBox.Show("Error buscant el primer i últim venciment de la Taula 'ccCartera' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try

        ccEfectesVencimentMinMax = VencimentMinMax
    End Function

    ''' <summary>
    ''' Builds one "code - description" entry per row of ccSituacions, in SitCodi order. The result
    ''' is Nothing when the table has no rows or the read fails before the assignment below.
    ''' </summary>
    Public Function ccEfectesSituacions() As String()
        Dim strSQL As String
        Dim Situacions() As String = Nothing

        Try
            Using Connexió As New OleDbConnection(CadenaConnexió)
            Connexió.Open()

            ' Reads the Catalan description column when pbIdiomaActual is "CA" and the Spanish one
            ' otherwise. Aliasing the chosen column to xDescripció lets the loop read it under one
            ' fixed name.
            strSQL = "Select SitCodi, " & IIf(pbIdiomaActual = "CA", "SitDescripcióCA", "SitDescripcióES") & " As xDescripció From ccSituacions Order by SitCodi"

            Dim adp As New OleDbDataAdapter(strSQL, Connexió)
            Dim dt As New DataTable
            adp.Fill(dt)

            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                ReDim Situacions(dt.Rows.Count - 1)
                Dim fila As Integer = 0

                For Each dr In dt.Rows
                    ' The code is padded or cut to exactly two characters so that the entries line
                    ' up. For example, code "D" with description "Descomptat" becomes "D  -
                    ' Descomptat", and a code "ABC" would be cut to "AB".
                    Situacions(fila) = Left(dr("SitCodi") & Space(2), 2) & " - " & dr("xDescripció")
                    fila = fila + 1
                Next dr
            End If

            ' The return value is set inside the Try, so an exception raised earlier leaves the
            ' function returning Nothing.
            ccEfectesSituacions = Situacions
            dt.Dispose()
            adp.Dispose()

            Connexió.Close()
            Connexió.Dispose()
            End Using

        Catch ex As Exception
            ' The message language follows Idioma, which is a different setting from the
            ' pbIdiomaActual that chose the description column.
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'ccSituacions' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same pattern as ccEfectesSituacions, applied to ccFormaPaga: two-character codes with a
    ''' language-dependent description, in code order, or Nothing when there are no rows or on
    ''' failure.
    ''' </summary>
    Public Function ccEfectesForPags() As String()
        Dim strSQL As String
        Dim ForPags() As String = Nothing

        Try
            Using Connexió As New OleDbConnection(CadenaConnexió)
            Connexió.Open()

            strSQL = "Select ForPagCodi, " & IIf(pbIdiomaActual = "CA", "ForPagDescripcióCA", "ForPagDescripcióES") & " As xDescripció From ccFormaPaga Order by ForPagCodi"

            Dim adp As New OleDbDataAdapter(strSQL, Connexió)
            Dim dt As New DataTable
            adp.Fill(dt)

            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                ReDim ForPags(dt.Rows.Count - 1)
                Dim fila As Integer = 0

                For Each dr In dt.Rows
                    ForPags(fila) = Left(dr("ForPagCodi") & Space(2), 2) & " - " & dr("xDescripció")
                    fila = fila + 1
                Next dr
            End If

            ccEfectesForPags = ForPags
            dt.Dispose()
            adp.Dispose()

            Connexió.Close()
            Connexió.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'ccFomaPaga' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' Returns one entry per distinct FacAgent found in ccFactures, together with that agent's name
    ''' from ccAgents; the result is Nothing when there are no invoices or on failure.
    ''' </summary>
    Public Function ccFacturesAgents() As String()
        Dim Agents() As String = Nothing

        Try
            Using Connexió As New OleDbConnection(CadenaConnexió)
            Connexió.Open()

            ' The LEFT JOIN keeps agents that have no ccAgents row, and their name comes back
            ' NULL. Grouping is on FacAgent only, so First() is what supplies a single name per
            ' group.
            Dim strSQL As String = "SELECT ccFactures.FacAgent, First(ccAgents.AgNom) AS xAgNom FROM ccFactures LEFT JOIN ccAgents ON ccFactures.FacAgent = ccAgents.AgCodi GROUP BY ccFactures.FacAgent"

            Dim adp As New OleDbDataAdapter(strSQL, Connexió)
            Dim dt As New DataTable
            adp.Fill(dt)

            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                ReDim Agents(dt.Rows.Count - 1)
                Dim fila As Integer = 0

                For Each dr In dt.Rows
                    ' The agent code is padded or cut to nine characters. For example, "A12"
                    ' becomes "A12      - " followed by the name.
                    Agents(fila) = Left(dr("FacAgent") & Space(9), 9) & " - " & dr("xAgNom")
                    fila = fila + 1
                Next dr
            End If

            ccFacturesAgents = Agents
            dt.Dispose()
            adp.Dispose()

            Connexió.Close()
            Connexió.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show("Function ccFacturesAgents - " & IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'ccFactures' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Lists the discount accounts of remittance headers that contain at least one effect in
    ''' situation 'D', each with its description from Comptes.
    ''' </summary>
    Public Function ccFacturesComptesDescompteBanc() As String()
        Dim Comptes() As String = Nothing

        Try
            Using Connexió As New OleDbConnection(CadenaConnexió)
            Connexió.Open()

            ' The join goes from ccDescDet to the effect through DescDetEfecte = CarId, and to the
            ' remittance header through DescDetRemesa = DescCapId. The header's DescCapDescompte
            ' is then looked up in Comptes. Despite the RIGHT JOINs, the WHERE on CarSituació
            ' drops any detail row with no matching effect.
            Dim strSQL As String = "SELECT ccDescCap.DescCapDescompte, First(Comptes.ComDescripció) AS xComDescripció " &
                                   "FROM (ccDescCap LEFT JOIN Comptes ON ccDescCap.DescCapDescompte = Comptes.ComCodi) RIGHT JOIN (ccCartera RIGHT JOIN ccDescDet ON ccCartera.CarId = ccDescDet.DescDetEfecte) ON ccDescCap.DescCapId = ccDescDet.DescDetRemesa " &
                                   "WHERE ccCartera.CarSituació = 'D' " &
                                   "GROUP BY ccDescCap.DescCapDescompte"

            Dim adp As New OleDbDataAdapter(strSQL, Connexió)
            Dim dt As New DataTable
            adp.Fill(dt)

            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                ReDim Comptes(dt.Rows.Count - 1)
                Dim fila As Integer = 0

                For Each dr In dt.Rows
                    ' The account code is padded or cut to nine characters, the same width used by
                    ' the agent list.
                    Comptes(fila) = Left(dr("DescCapDescompte") & Space(9), 9) & " - " & dr("xComDescripció")
                    fila = fila + 1
                Next dr
            End If

            ccFacturesComptesDescompteBanc = Comptes
            dt.Dispose()
            adp.Dispose()

            Connexió.Close()
            Connexió.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show("Function ccFacturesComptesDescompteBanc - " & IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'ccDescCap' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same min/max scheme as ccEfectesVencimentMinMax, applied to FacData in ccFactures. It is
    ''' also skipped when OpcióCarCli is False, and Date.MinValue marks a date that is missing.
    ''' </summary>
    Public Function ccFacturesDataMinMax() As Date()
        Dim DatesMinMax(1) As Date
        DatesMinMax(0) = Date.MinValue
        DatesMinMax(1) = Date.MinValue

        Try
            If OpcióCarCli = True Then
                Using Connexió As New OleDbConnection(CadenaConnexió)
                Connexió.Open()

                Dim strSQL As String = "SELECT Min(FacData) AS xMin, Max(FacData) as xMax FROM ccFactures"

                Dim adp As New OleDbDataAdapter(strSQL, Connexió)
                Dim dt As New DataTable
                adp.Fill(dt)

                If dt.Rows.Count > 0 Then
                    Dim dr As DataRow
                    dr = dt.Rows(0)
                    If IsDBNull(dr("xMin")) = False Then
                        DatesMinMax(0) = CDate(dr("xMin"))
                    End If
                    If IsDBNull(dr("xMax")) = False Then
                        DatesMinMax(1) = CDate(dr("xMax"))
                    End If
                End If

                dt.Dispose()
                adp.Dispose()

                Connexió.Close()
                Connexió.Dispose()
                End Using
            End If

        Catch ex As Exception
            ' Unlike the other readers, this message names the class and method and shows no
            ' language-dependent text.
            MsgBox("clsGwComptabilitat.ccFacturesDataMinMax() " & fCR(1) & Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        ccFacturesDataMinMax = DatesMinMax
    End Function


    ''' <summary>
    ''' Returns the distinct FacGerent values in ccFactures, padded or cut to nine characters with
    ''' no description; the result is Nothing when there are no rows or on failure.
    ''' </summary>
    Public Function ccFacturesGerents() As String()
        Dim Gerents() As String = Nothing

        Try
            Using Connexió As New OleDbConnection(CadenaConnexió)
            Connexió.Open()

            ' GROUP BY without an aggregate works like DISTINCT here. Invoices with a NULL
            ' FacGerent form a group of their own and so add one entry to the list.
            Dim strSQL As String = "SELECT FacGerent FROM ccFactures GROUP BY FacGerent"

            Dim adp As New OleDbDataAdapter(strSQL, Connexió)
            Dim dt As New DataTable
            adp.Fill(dt)

            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                ReDim Gerents(dt.Rows.Count - 1)
                Dim fila As Integer = 0

                For Each dr In dt.Rows
                    Gerents(fila) = Left(dr("FacGerent") & Space(9), 9)
                    fila = fila + 1
                Next dr
            End If

            ccFacturesGerents = Gerents
            dt.Dispose()
            adp.Dispose()

            Connexió.Close()
            Connexió.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show("Function ccFacturesGerents - " & IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'ccFactures' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same scheme as ccFacturesGerents, applied to the distinct FacGrup values: nine-character
    ''' entries, or Nothing when there are no rows or on failure.
    ''' </summary>
    Public Function ccFacturesGrups() As String()
        Dim Grups() As String = Nothing

        Try
            Using Connexió As New OleDbConnection(CadenaConnexió)
            Connexió.Open()

            Dim strSQL As String = "SELECT FacGrup FROM ccFactures GROUP BY FacGrup"

            Dim adp As New OleDbDataAdapter(strSQL, Connexió)
            Dim dt As New DataTable
            adp.Fill(dt)

            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                ReDim Grups(dt.Rows.Count - 1)
                Dim fila As Integer = 0

                For Each dr In dt.Rows
                    Grups(fila) = Left(dr("FacGrup") & Space(9), 9)
                    fila = fila + 1
                Next dr
            End If

            ccFacturesGrups = Grups
            dt.Dispose()
            adp.Dispose()

            Connexió.Close()
            Connexió.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show("Function ccFacturesGrups - " & IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'ccFactures' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same scheme applied to the distinct FacSerie values, but each entry is padded or cut to ten
    ''' characters instead of nine.
    ''' </summary>
    Public Function ccFacturesSèries() As String()
        Dim Sèries() As String = Nothing

        Try
            Using Connexió As New OleDbConnection(CadenaConnexió)
            Connexió.Open()

            Dim strSQL As String = "SELECT FacSerie FROM ccFactures GROUP BY FacSerie"

            Dim adp As New OleDbDataAdapter(strSQL, Connexió)
            Dim dt As New DataTable
            adp.Fill(dt)

            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                ReDim Sèries(dt.Rows.Count - 1)
                Dim fila As Integer = 0

                For Each dr In dt.Rows
                    ' For example, the series "A" becomes "A" followed by nine spaces, and any
                    ' longer series is cut to its first ten characters.
                    Sèries(fila) = Left(dr("FacSerie") & Space(10), 10)
                    fila = fila + 1
                Next dr
            End If

            ccFacturesSèries = Sèries
            dt.Dispose()
            adp.Dispose()

            Connexió.Close()
            Connexió.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show("Function ccFacturesSèries - " & IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'ccFactures' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try

    End Function


End Class
