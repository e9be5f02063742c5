' Reads lookup lists and a few bounds from the accounting database. Each list function opens its
' own OleDb connection and runs one grouped query. It copies the rows, in query order, into a new
' array returned to the caller, then closes everything on success. The functions share the class's
' connection strings, the Idioma setting that picks the Catalan or Spanish error prefix, and the
' path in Camí shown in error messages. Beside them are helpers that place months and dates in the
' fiscal year defined by MesInici and map account-code lengths onto the configured levels. One
' routine rewrites the Tecles table from the current function-key texts.
Imports System.Data.OleDb

Partial Public Class clsGwComptabilitat

    ''' <summary>
    ''' Bolcar a la cadena de strings els comptes usats a IvaSup, amb la seva descripció
    ''' o només els codis.
    ''' </summary>
    Public Function IvaSupComptesUsats(Optional ByVal xNomesCodis As Boolean = False) As String()
        ' The result stays Nothing when the query returns no rows, so callers get Nothing rather
        ' than an empty array. If an exception happens after the array is assigned, the partly
        ' filled array is returned after the message.
        IvaSupComptesUsats = Nothing
        Dim Trs As OleDbConnection = Nothing
        Dim Trd As OleDbDataAdapter
        Dim Trt As DataTable
        Try
            Dim r As Integer = 0

            Trs = New OleDbConnection(CadenaConnexió)
            Trs.Open()
            ' IvaSup reaches the account through its detail line in AssentDet, and the account
            ' description through Comptes. Both joins are LEFT, so IvaSup rows are kept even
            ' without a match. First() is the Access aggregate that takes one description for each
            ' grouped account code, which gives one row per distinct account.
            Dim TrSQL As String = "" &
            "SELECT" &
            " AsdCompte," &
            " First(ComDescripció) AS xComDescripció" &
            " FROM IvaSup LEFT JOIN (AssentDet LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi) ON IvaSup.IvSAsdIdDet = AssentDet.AsdIdDet" &
            " GROUP BY AsdCompte"
            Trd = New OleDbDataAdapter(TrSQL, Trs)
            Trt = New DataTable
            Trd.Fill(Trt)
            If Trt.Rows.Count > 0 Then
                ' The array is bound to the return value before the loop, so the caller receives
                ' the same array that the loop fills by position r.
                Dim xRes(Trt.Rows.Count - 1) As String : IvaSupComptesUsats = xRes
                Dim Trr As DataRow = Nothing
                For Each Trr In Trt.Rows
                    If xNomesCodis Then
                        xRes(r) = Trr("AsdCompte")
                    Else
                        ' With descriptions, each entry is the code, a space, a middle dot, a
                        ' space and then the description. For example, code 4300001 with
                        ' description Clients gives '4300001 · Clients'.
                        xRes(r) = Trr("AsdCompte") & " · " & Trr("xComDescripció")
                    End If
                    r = r + 1
                Next
            End If
            Trt.Dispose()
            Trd.Dispose()
            Trs.Close()
            Trs.Dispose()
        Catch Ex As Exception
            ' Any failure while opening, querying or filling ends up here. The message joins the
            ' language-dependent prefix, the table name and the database path from Camí, and the
            ' function then returns whatever its result holds.
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'IvaSup' de " & fCR(1) & Camí & fCR(2) & Ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Bolcar a la cadena de strings els NIF d'IvaSup amb el seu nom fiscal.
    ''' </summary>
    Public Function IvaSupNifs() As String()
        IvaSupNifs = Nothing
        Dim Trs As OleDbConnection = Nothing
        Dim Trd As OleDbDataAdapter
        Dim Trt As DataTable
        Try
            Dim r As Integer = 0

            Trs = New OleDbConnection(CadenaConnexió)
            Trs.Open()
            ' One row per distinct NIF in IvaSup. The LEFT JOIN keeps NIFs that have no entry in
            ' DadesFiscals, and First() takes one fiscal name for each.
            Dim TrSQL As String = "" &
            "SELECT" &
            " IvSNif," &
            " First(DadFisNom) AS xDadFisNom" &
            " FROM IvaSup LEFT JOIN DadesFiscals ON IvaSup.IvSNif = DadesFiscals.DadFisNif" &
            " GROUP BY IvSNif"
            Trd = New OleDbDataAdapter(TrSQL, Trs)
            Trt = New DataTable
            Trd.Fill(Trt)
            If Trt.Rows.Count > 0 Then
                ' ReDim on the function name sizes the return value directly to the row count.
                ' SetValue then stores each 'NIF · name' string at position r.
                ReDim IvaSupNifs(Trt.Rows.Count - 1)
                Dim Trr As DataRow = Nothing
                For Each Trr In Trt.Rows
                    IvaSupNifs.SetValue(Trr("IvSNif") & " · " & Trr("xDadFisNom"), r)
                    r = r + 1
                Next
            End If
            Trt.Dispose()
            Trd.Dispose()
            Trs.Close()
            Trs.Dispose()
        Catch Ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'IvaSup' de " & fCR(1) & Camí & fCR(2) & Ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Bolcar a la cadena de strings els països dels NIF d'IvaSup.
    ''' </summary>
    Public Function IvaSupPaïsos() As String()
        IvaSupPaïsos = Nothing
        Dim Trs As OleDbConnection = Nothing
        Dim Trd As OleDbDataAdapter
        Dim Trt As DataTable
        Try
            Dim r As Integer = 0

            ' Uses the read-only connection string, unlike the NIF and account lists above.
            Trs = New OleDbConnection(CadenaConnexióReadOnly)
            Trs.Open()
            ' Concatenating the country with '' turns a Null country into an empty string in
            ' Access SQL. NIFs with no fiscal data or no country therefore merge into one empty
            ' entry instead of a separate Null group.
            Dim TrSQL As String = "" &
            "SELECT" &
            " [DadFisPaís] & '' AS xPaís" &
            " FROM IvaSup LEFT JOIN DadesFiscals ON IvaSup.IvSNif = DadesFiscals.DadFisNif" &
            " GROUP BY [DadFisPaís] & '';"
            Trd = New OleDbDataAdapter(TrSQL, Trs)
            Trt = New DataTable
            Trd.Fill(Trt)
            If Trt.Rows.Count > 0 Then
                ReDim IvaSupPaïsos(Trt.Rows.Count - 1)
                Dim Trr As DataRow = Nothing
                For Each Trr In Trt.Rows
                    IvaSupPaïsos.SetValue(Trr("xPaís"), r)
                    r = r + 1
                Next
            End If
            Trt.Dispose()
            Trd.Dispose()
            Trs.Close()
            Trs.Dispose()
        Catch Ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'IvaSup' de " & fCR(1) & Camí & fCR(2) & Ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Bolcar a la cadena els percentatges dels tipus d'IVA amb recàrrec (TpIRS = 'S').
    ''' </summary>
    Public Function IvaSupPerc() As Single()
        IvaSupPerc = Nothing
        Dim Trs As OleDbConnection = Nothing
        Dim Trd As OleDbDataAdapter
        Dim Trt As DataTable
        Try
            Dim r As Integer = 0

            Trs = New OleDbConnection(CadenaConnexióReadOnly)
            Trs.Open()
            ' The same & '' step makes a Null TpIRS compare as an empty string, so only rows
            ' flagged exactly 'S' pass. Ordering by TpIPercent gives the array in ascending
            ' percentage order.
            Dim TrSQL As String = "" &
            "Select * From TipusIva Where TpIRS & '' = 'S' Order by TpIPercent "
            Trd = New OleDbDataAdapter(TrSQL, Trs)
            Trt = New DataTable
            Trd.Fill(Trt)
            If Trt.Rows.Count > 0 Then
                ReDim IvaSupPerc(Trt.Rows.Count - 1)
                Dim Trr As DataRow = Nothing
                For Each Trr In Trt.Rows
                    ' Each percentage is rounded to two decimals before it is narrowed to Single,
                    ' so a stored 5.2049 becomes 5.2.
                    IvaSupPerc.SetValue(CSng(Math.Round(Trr("TpIPercent"), 2)), r)
                    r = r + 1
                Next
            End If
            Trt.Dispose()
            Trd.Dispose()
            Trs.Close()
            Trs.Dispose()
        Catch Ex As Exception
            MsgBox(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'TipusIva' de " & fCR(1) & Camí & fCR(2) & Ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Bolcar a la cadena de strings els valors del camp 'IvSResum' d'IvaSup.
    ''' </summary>
    Public Function IvaSupResums() As String()
        IvaSupResums = Nothing
        Dim Trs As OleDbConnection = Nothing
        Dim Trd As OleDbDataAdapter
        Dim Trt As DataTable
        Try
            Dim r As Integer = 0

            Trs = New OleDbConnection(CadenaConnexió)
            Trs.Open()
            ' Grouping by IvSResum returns each distinct summary value once.
            Dim TrSQL As String = "" _
                        & "Select IvSResum from IvaSup Group By IvSResum"
            Trd = New OleDbDataAdapter(TrSQL, Trs)
            Trt = New DataTable
            Trd.Fill(Trt)
            If Trt.Rows.Count > 0 Then
                ReDim IvaSupResums(Trt.Rows.Count - 1)
                Dim Trr As DataRow = Nothing
                For Each Trr In Trt.Rows
                    ' Appending an empty string turns a DBNull summary into '', so the Null group
                    ' shows up as an empty entry.
                    IvaSupResums.SetValue(Trr("IvSResum") & "", r)
                    r = r + 1
                Next
            End If
            Trt.Dispose()
            Trd.Dispose()
            Trs.Close()
            Trs.Dispose()
        Catch Ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'IvaSup' de " & fCR(1) & Camí & fCR(2) & Ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Convertir un mes natural al període de l'exercici segons el mes d'inici.
    ''' </summary>
    Public Function MesToPer(ByVal xMes As Byte) As Integer
        ' Months before the start month belong to the end of the fiscal year, so they wrap by
        ' adding 12 to the usual offset. With MesInici = 4, month 2 gives 2 - 4 + 13 = 11 and
        ' month 4 gives 1. Month values outside 1 to 12 are not checked.
        If xMes < MesInici Then
            Return xMes - MesInici + 13
        Else
            Return xMes - MesInici + 1
        End If
    End Function

    ''' <summary>
    ''' Retornar l'exercici al qual pertany una data.
    ''' </summary>
    Public Function QuinExerciciEs(ByVal xData As Date) As String
        ' A fiscal year that starts in January is named by its single year; any other start gives
        ' a name spanning two years. With MesInici = 7, a date in month 3 of year Y gives Y-1 and
        ' Y joined by a hyphen, while month 9 of year Y gives Y and Y+1.
        If MesInici = 1 Then
            Return Year(xData) & ""
        Else
            Dim xMes As Integer = Month(xData)
            If xMes < MesInici Then
                Return (Year(xData) - 1) & "-" & Year(xData)
            Else
                Return Year(xData) & "-" & (Year(xData) + 1)
            End If
        End If
    End Function

    ''' <summary>
    ''' Retornar el nivell d'un codi de compte segons la seva llargada, o -1.
    ''' </summary>
    Public Function QuinNivellÉs(ByVal xCodi As Object) As Integer
        QuinNivellÉs = -1
        ' Every level is checked and the last match wins, so if two levels share a length the
        ' higher index is returned. A length that matches no level leaves -1. For example, with
        ' level lengths 1, 2 and 4, a four-character code returns 2.
        For n As Integer = 0 To NivellsQuants - 1
            If Len(xCodi) = Nivells(n) Then QuinNivellÉs = n
        Next
    End Function

    ''' <summary>
    ''' Retornar el nivell d'un codi de compte de costos segons la seva llargada, o -1.
    ''' </summary>
    Public Function QuinNivellÉsCostos(ByVal xCodi As Object) As Integer
        QuinNivellÉsCostos = -1
        ' Unlike QuinNivellÉs, this loop stops at the first matching level, so a repeated length
        ' resolves to the lowest index.
        For n As Integer = 0 To NivellsCostosComptesQuants - 1
            If Len(xCodi) = NivellsCostosComptes(n) Then
                QuinNivellÉsCostos = n
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Bolcar la cadena de strings els valors del camp ccRemCap 'RemCapBanc'.
    ''' Cada element del string porta 5 dígits identificadors mes un guió mes les dades del camp en si.
    ''' </summary>
    Public Function RemesesBancs() As String()
        RemesesBancs = Nothing
        Dim Trs As OleDbConnection = Nothing
        Dim Trd As OleDbDataAdapter
        Dim Trt As DataTable
        Try
            Dim r As Integer = 0

            Trs = New OleDbConnection(CadenaConnexió)
            Trs.Open()
            ' One row per bank code used in ccRemCap, with the bank name taken from ccBancs when a
            ' match exists.
            Dim TrSQL As String = "" &
            "SELECT " &
            "ccRemCap.RemCapBanc," &
            " First(ccBancs.BanNom) AS xBanNom" &
            " FROM ccRemCap LEFT JOIN ccBancs ON ccRemCap.RemCapBanc = ccBancs.BanCodi" &
            " GROUP BY ccRemCap.RemCapBanc"
            Trd = New OleDbDataAdapter(TrSQL, Trs)
            Trt = New DataTable
            Trd.Fill(Trt)
            If Trt.Rows.Count > 0 Then
                ReDim RemesesBancs(Trt.Rows.Count - 1)
                Dim Trr As DataRow = Nothing
                For Each Trr In Trt.Rows
                    ' The code is padded with five spaces and cut to five characters, so every
                    ' entry starts with a fixed-width code. '12' becomes '12   - ' followed by the
                    ' name, and '1234567' becomes '12345- '.
                    RemesesBancs.SetValue(Left(CStr(Trr("RemCapBanc") & Space(5)), 5) & "- " & Trr("xBanNom"), r)
                    r = r + 1
                Next
            End If
            Trt.Dispose()
            Trd.Dispose()
            Trs.Close()
            Trs.Dispose()
        Catch Ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'VencimPaga' de " & fCR(1) & Camí & fCR(2) & Ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Retornar el primer i l'últim identificador de ccRemCap.
    ''' </summary>
    Public Function RemesesMinMaxNúmero() As Long()
        ' Both bounds default to 0. The caller gets that value when the option is off, when the
        ' table is empty (Min and Max return Null) or when the query fails.
        Dim MinMax(1) As Long
        MinMax(0) = 0
        MinMax(1) = 0
        Try
            ' ccRemCap is read only when OpcióCarCli is set; otherwise the zero pair is returned
            ' without opening a connection.
            If OpcióCarCli Then
                Dim Trr As DataRow
                Dim TrSQL As String
                Dim Trd As OleDbDataAdapter
                Dim Trt As DataTable
                Dim Trs As New OleDbConnection(CadenaConnexió)
                Trs.Open()
                TrSQL = "SELECT Min(RemCapId) AS xMin, Max(RemCapId) as xMax FROM ccRemCap"
                Trd = New OleDbDataAdapter(TrSQL, Trs)
                Trt = New DataTable
                Trd.Fill(Trt)
                If Trt.Rows.Count > 0 Then
                    Trr = Trt.Rows(0)
                    If Not IsDBNull(Trr("xMin")) Then MinMax(0) = CLng(Trr("xMin"))
                    If Not IsDBNull(Trr("xMax")) Then MinMax(1) = CLng(Trr("xMax"))
                End If
                Trt.Dispose()
                Trd.Dispose()
                Trs.Close()
                Trs.Dispose()
            End If
        Catch Ex As Exception
            MessageBox.Show("ERROR buscant el primer i últim venciment de la Taula 'ccRemCap' de " & fCR(1) & Camí & fCR(2) & Ex.Message)
        End Try
        Return MinMax
    End Function

    ''' <summary>
    ''' Bolcar a la cadena de strings els valors de RetenIRPF 'RetNif' amb el nom fiscal,
    ''' separats per ' · '.
    ''' </summary>
    Public Function RetenIrpfNifs() As String()
        ' Same shape as IvaSupNifs, applied to the RetenIRPF table: one entry per distinct NIF,
        ' with one fiscal name taken by First().
        RetenIrpfNifs = Nothing
        Dim Trs As OleDbConnection = Nothing
        Dim Trd As OleDbDataAdapter
        Dim Trt As DataTable
        Try
            Dim r As Integer = 0
            Trs = New OleDbConnection(CadenaConnexió)
            Trs.Open()
            Dim TrSQL As String = "" &
            "SELECT" &
            " RetNif," &
            " First(DadFisNom) AS xDadFisNom" &
            " FROM RetenIRPF LEFT JOIN DadesFiscals ON RetenIRPF.RetNif = DadesFiscals.DadFisNif" &
            " GROUP BY RetNif"
            Trd = New OleDbDataAdapter(TrSQL, Trs)
            Trt = New DataTable
            Trd.Fill(Trt)
            If Trt.Rows.Count > 0 Then
                ReDim RetenIrpfNifs(Trt.Rows.Count - 1)
                Dim Trr As DataRow = Nothing
                For Each Trr In Trt.Rows
                    RetenIrpfNifs.SetValue(Trr("RetNif") & " · " & Trr("xDadFisNom"), r)
                    r = r + 1
                Next
            End If
            Trt.Dispose()
            Trd.Dispose()
            Trs.Close()
            Trs.Dispose()
        Catch Ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'RetenIRPF' de " & fCR(1) & Camí & fCR(2) & Ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Control de taules Tecles
    ''' </summary>
    Public Function TeclesDeFuncióDesar() As Boolean
        TeclesDeFuncióDesar = False
        Dim TecDa As New OleDbDataAdapter()
        Dim xSQL As String
        Try
            Dim objConn As New OleDbConnection(CadenaConnexió)
            ' Obrir connexió.
            objConn.Open()
            ' Esborrar-les totes.
            xSQL = "DELETE From Tecles"
            ' All existing rows are removed first, so the table ends up holding exactly the
            ' non-empty keys written below. If a later insert throws, the deleted rows are not
            ' restored and the function returns False.
            TecDa.DeleteCommand = New OleDbCommand(xSQL, objConn)
            Dim i As Integer = TecDa.DeleteCommand.ExecuteNonQuery()
            ' Inserir-les totes amb els seus valors.
            Dim x As Integer = 0
            ' Walks indices 0 to 10 of LaActual.TeclesDeFunció, eleven slots in all. The condition
            ' is tested after the body, so index 10 is included. Empty texts are skipped and get
            ' no row.
            Do
                If LaActual.TeclesDeFunció(x) <> "" Then
                    ' The stored key code is the index plus two, so slot 0 is saved as '2' and
                    ' slot 10 as '12'. Both values pass through aSqlString before they are placed
                    ' into the statement.
                    xSQL = "INSERT INTO Tecles" &
                    " (TeclCodi, TeclDescripció)" &
                    " VALUES (" &
                    aSqlString(CStr(x + 2), False) & ", " &
                    aSqlString(LaActual.TeclesDeFunció(x), False) & ")"
                    TecDa.InsertCommand = New OleDbCommand(xSQL, objConn)
                    i = TecDa.InsertCommand.ExecuteNonQuery()
                End If
                x = x + 1
            Loop Until x > 10
            objConn.Close()
            objConn.Dispose()
            ' True is set only after every statement has run and the connection is closed.
            TeclesDeFuncióDesar = True
        Catch ex As Exception
            MessageBox.Show(Trad("ERROR desant les tecles de funció" & "{ES}" & "ERROR guardando las teclas de función", "", False) & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Bolcar la cadena de strings els valors del camp 'VenCobBanc' de VencimCobr.
    ''' </summary>
    Public Function VencimCobrBancs() As String()
        VencimCobrBancs = Nothing
        Dim Trs As OleDbConnection = Nothing
        Dim Trd As OleDbDataAdapter
        Dim Trt As DataTable
        Try
            Dim r As Integer = 0

            Trs = New OleDbConnection(CadenaConnexió)
            Trs.Open()
            ' Each distinct bank value of VencimCobr appears once. The & '' further down maps a
            ' DBNull bank to an empty entry.
            Dim TrSQL As String = "" _
                        & "Select VenCobBanc from VencimCobr Group By VenCobBanc"
            Trd = New OleDbDataAdapter(TrSQL, Trs)
            Trt = New DataTable
            Trd.Fill(Trt)
            If Trt.Rows.Count > 0 Then
                ReDim VencimCobrBancs(Trt.Rows.Count - 1)
                Dim Trr As DataRow = Nothing
                For Each Trr In Trt.Rows
                    VencimCobrBancs.SetValue(Trr("VenCobBanc") & "", r)
                    r = r + 1
                Next
            End If
            Trt.Dispose()
            Trd.Dispose()
            Trs.Close()
            Trs.Dispose()
        Catch Ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'VencimCobr' de " & fCR(1) & Camí & fCR(2) & Ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Retornar el primer i l'últim identificador de VencimCobr.
    ''' </summary>
    Public Function VencimCobrMinMaxId() As Long()
        ' Same zero defaults as RemesesMinMaxNúmero, but VencimCobr is always queried, with no
        ' option check.
        Dim MinMax(1) As Long
        MinMax(0) = 0
        MinMax(1) = 0
        Try
            Dim Trr As DataRow
            Dim TrSQL As String
            Dim Trd As OleDbDataAdapter
            Dim Trt As DataTable
            Dim Trs As New OleDbConnection(CadenaConnexió)
            Trs.Open()
            ' Min and Max over an empty table still return one row, holding Null values. The
            ' IsDBNull checks leave those bounds at 0.
            TrSQL = "SELECT Min(VenCobId) AS xMin, Max(VenCobId) as xMax FROM VencimCobr"
            Trd = New OleDbDataAdapter(TrSQL, Trs)
            Trt = New DataTable
            Trd.Fill(Trt)
            If Trt.Rows.Count > 0 Then
                Trr = Trt.Rows(0)
                If Not IsDBNull(Trr("xMin")) Then MinMax(0) = CLng(Trr("xMin"))
                If Not IsDBNull(Trr("xMax")) Then MinMax(1) = CLng(Trr("xMax"))
            End If
            Trt.Dispose()
            Trd.Dispose()
            Trs.Close()
            Trs.Dispose()
        Catch Ex As Exception
            MessageBox.Show("ERROR buscant el primer i últim venciment de la Taula 'VencimCobr' de " & fCR(1) & Camí & fCR(2) & Ex.Message)
        End Try
        Return MinMax
    End Function

End Class
