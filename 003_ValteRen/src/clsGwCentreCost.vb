Imports System.Data.OleDb

''' <summary>
''' One row of the Centres table: a cost centre, or a centre followed by an account code (the
''' "sub-cost" rows that FerSubCost and clsGwAssentDet.AcumularAssentament add). CenDeure/CenHaver
''' hold CenDeure00..13 and CenHaver00..13; the other derived fields are worked out by Carregar.
''' </summary>
Public Class clsGwCentreCost
    Public CenCodi As String
    Public CenDescripció As String
    Public CenBloquejat As Boolean
    ''' <summary>
    ''' CenDeure(13) has 14 slots, 0 to 13, one for each column CenDeure00 to CenDeure13. Slot 13
    ''' gives the final balance.
    ''' </summary>
    Public CenDeure(13) As Double
    Public CenHaver(13) As Double
    ''' <summary>
    ''' This counts the other centres of the same length that share the parent-level prefix.
    ''' </summary>
    Public CenQuantsGermansHiHa As Integer
    ''' <summary>
    ''' This counts the rows whose code starts with CenCodi, not counting the row itself.
    ''' </summary>
    Public CenQuantsSubcomptes As Integer
    Public CenSaldoFinal As Double
    Public CenÉsOperatiu As Boolean
    ''' <summary>
    ''' Every method that opens its own connection takes the connection string from here. Carregar
    ''' replaces it with the caller's instance, so it or an explicit assignment has to come first.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat

    Public Sub Buidar()
        CenCodi = ""
        CenDescripció = ""
        CenBloquejat = False
        ' ReDim gives new arrays filled with zeros.
        ReDim CenDeure(13)
        ReDim CenHaver(13)
        CenQuantsGermansHiHa = 0
        CenQuantsSubcomptes = 0
        CenSaldoFinal = 0
        CenÉsOperatiu = False
    End Sub

    ''' <summary>
    ''' Loads the centre xCodi. A code with no row leaves CenCodi = "", but CenQuantsGermansHiHa is
    ''' still counted (zComprovarCentre offers to create a missing centre only when it has siblings).
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xCodi As String, Optional xConn As OleDbConnection = Nothing)
        Dim xConn2 As OleDbConnection
        Buidar()
        ' This is stored before the empty-code exit, so later calls still have connection strings.
        ClsComptabilitat = xClsComptabilitat
        xCodi = xCodi & ""
        Try
            ' An empty code leaves everything cleared and touches no database.
            If xCodi = "" Then Exit Sub
            ' A connection passed in is used and left open. Otherwise a read-only one is opened
            ' here and closed at the end.
            If IsNothing(xConn) Then
                xConn2 = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                xConn2.Open()
            Else
                xConn2 = xConn
            End If

            Dim xAdp As New OleDbDataAdapter("SELECT * FROM Centres WHERE CenCodi = ?", xConn2)
            xAdp.SelectCommand.Parameters.AddWithValue("?", xCodi)
            Dim xTaula As New DataTable
            xAdp.Fill(xTaula)
            If xTaula.Rows.Count > 0 Then
                With xTaula.Rows(0)
                    CenCodi = .Item("CenCodi") & ""
                    CenDescripció = .Item("CenDescripció") & ""
                    CenBloquejat = CBool(NullToZero(.Item("CenBloquejat")))
                    For i As Integer = 0 To 13
                        ' Format(i, "00") builds the column names CenDeure00 to CenDeure13 and
                        ' CenHaver00 to CenHaver13.
                        CenDeure(i) = NullToZero(.Item("CenDeure" & Format(i, "00")))
                        CenHaver(i) = NullToZero(.Item("CenHaver" & Format(i, "00")))
                    Next
                End With
                ' For example, CenDeure(13) 500 and CenHaver(13) 200 give 300.
                CenSaldoFinal = CenDeure(13) - CenHaver(13)
                ' Like with a trailing "%" matches the prefix, and "<> ?" excludes the centre
                ' itself. For example, "12" counts "121" and "12" followed by an account.
                CenQuantsSubcomptes = zComptar("SELECT Count(*) FROM Centres WHERE CenCodi Like ? AND CenCodi <> ?", xConn2, CenCodi & "%", CenCodi)
                ' A centre that entry lines can take has the full operative length.
                CenÉsOperatiu = (Len(CenCodi) = xClsComptabilitat.LongitudCentreCostOperatiu)
            End If
            xTaula.Dispose()
            xAdp.Dispose()

            ' Siblings are counted from xCodi itself, so this runs even when no row was found. A
            ' level of 0 counts none.
            Dim xNivell As Integer = xClsComptabilitat.QuinNivellÉsCostos(xCodi)
            If xNivell > 0 Then
                ' For example, if xNivell is 1 and NivellsCostosComptes(0) is 2, the code "1234"
                ' counts the other 4-character codes that start with "12".
                CenQuantsGermansHiHa = zComptar("SELECT Count(*) FROM Centres WHERE CenCodi Like ? AND Len(CenCodi) = ? AND CenCodi <> ?", xConn2,
                    Left(xCodi, xClsComptabilitat.NivellsCostosComptes(xNivell - 1)) & "%", Len(xCodi), xCodi)
            End If

            ' Only the connection opened here is closed.
            If IsNothing(xConn) Then
                xConn2.Close()
                xConn2.Dispose()
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCentreCost.Carregar (CenCodi = '" & xCodi & "')" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Each value is bound to the next "?" in order, and the scalar result comes back as Long.
    ''' </summary>
    Private Function zComptar(xSql As String, xConn As OleDbConnection, ParamArray xValors() As Object) As Long
        Dim xCmd As New OleDbCommand(xSql, xConn)
        For Each xValor In xValors
            xCmd.Parameters.AddWithValue("?", xValor)
        Next
        Return CLng(NullToZero(xCmd.ExecuteScalar))
    End Function

    ''' <summary>
    ''' Returns the affected row count. When no connection is given, it opens and closes its own
    ''' writable connection from ClsComptabilitat.
    ''' </summary>
    Private Function zExecutar(xSql As String, xConn As OleDbConnection, xValors As Object()) As Long
        Dim xConn2 As OleDbConnection = xConn
        If IsNothing(xConn) Then
            xConn2 = New OleDbConnection(ClsComptabilitat.CadenaConnexió)
            xConn2.Open()
        End If
        Dim xCmd As New OleDbCommand(xSql, xConn2)
        For Each xValor In xValors
            xCmd.Parameters.AddWithValue("?", xValor)
        Next
        zExecutar = xCmd.ExecuteNonQuery()
        If IsNothing(xConn) Then
            xConn2.Close()
            xConn2.Dispose()
        End If
    End Function

    ''' <summary>
    ''' An empty separator gives ", CenDeure00, ..., CenHaver13" for the INSERT column list. " = ?"
    ''' gives ", CenDeure00 = ?, ..." for the UPDATE. Each of the 28 entries has a leading comma.
    ''' </summary>
    Private Function zColumnesPeriodes(xSeparador As String) As String
        Dim x As String = ""
        For i As Integer = 0 To 13
            x &= ", CenDeure" & Format(i, "00") & xSeparador
        Next
        For i As Integer = 0 To 13
            x &= ", CenHaver" & Format(i, "00") & xSeparador
        Next
        Return x
    End Function

    ''' <summary>
    ''' The 31 values are code, description, blocked flag, 14 Deure and 14 Haver, in the same order
    ''' as the column lists.
    ''' </summary>
    Private Function zValors() As List(Of Object)
        Dim xValors As New List(Of Object) From {CenCodi, CenDescripció & "", CenBloquejat}
        xValors.AddRange(CenDeure.Cast(Of Object))
        xValors.AddRange(CenHaver.Cast(Of Object))
        Return xValors
    End Function

    Public Function Crear(Optional xConn As OleDbConnection = Nothing) As Boolean
        Dim xOK As Boolean = False
        Try
            Dim xSql As String = "INSERT INTO Centres (CenCodi, CenDescripció, CenBloquejat" & zColumnesPeriodes("") &
                ") VALUES (?" & Replace(Space(30), " ", ", ?") & ")"
            If zExecutar(xSql, xConn, zValors.ToArray) = 1 Then
                xOK = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut crear el centre de cost: {ES}No se ha podido crear el centro de coste: ", "", False) & CenCodi & " - " & CenDescripció, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCentreCost.Crear (CenCodi = '" & CenCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOK
    End Function

    ''' <summary>
    ''' xCodi is the existing key and CenCodi the value written. If they differ, the row is renamed.
    ''' </summary>
    Public Function Desar(xCodi As String, Optional xConn As OleDbConnection = Nothing) As Boolean
        Dim xOK As Boolean = False
        Try
            Dim xSql As String = "UPDATE Centres SET CenCodi = ?, CenDescripció = ?, CenBloquejat = ?" & zColumnesPeriodes(" = ?") & " WHERE CenCodi = ?"
            Dim xValors As List(Of Object) = zValors()
            ' The key goes last so that it binds to the "?" of the WHERE.
            xValors.Add(xCodi)
            If zExecutar(xSql, xConn, xValors.ToArray) = 1 Then
                xOK = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar el centre de cost: {ES}No se ha podido guardar el centro de coste: ", "", False) & xCodi & " - " & CenDescripció, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCentreCost.Desar (CenCodi = '" & xCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOK
    End Function

    ''' <summary>
    ''' Deletes the centre and every row under it (sub-centres and sub-cost rows). Returns the rows
    ''' deleted.
    ''' </summary>
    Public Function Eliminar() As Long
        Dim xQuants As Long = 0
        Try
            ' Deleting "12" also removes "121", "12" plus any account, and so on. An empty CenCodi
            ' is skipped because "%" alone would match every row.
            If CenCodi <> "" Then xQuants = zExecutar("DELETE FROM Centres WHERE CenCodi Like ?", Nothing, {CenCodi & "%"})
        Catch ex As Exception
            MsgBox("ERROR clsGwCentreCost.Eliminar (CenCodi = '" & CenCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xQuants
    End Function

    ''' <summary>
    ''' Entry lines whose centre followed by account falls under this code.
    ''' </summary>
    Public Function ComptarAssentaments() As Long
        Dim xQuants As Long = 0
        Try
            Dim xConn As New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
            xConn.Open()
            ' In Jet SQL, & joins centre and account. For example, centre "1234" with account
            ' "6000" gives "12346000", which matches a CenCodi of "12".
            xQuants = zComptar("SELECT Count(*) FROM AssentDet WHERE AsdCentreCost & AsdCompte Like ?", xConn, CenCodi & "%")
            xConn.Close()
            xConn.Dispose()
        Catch ex As Exception
            MsgBox("ERROR clsGwCentreCost.ComptarAssentaments (CenCodi = '" & CenCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xQuants
    End Function

    ''' <summary>
    ''' Adds to Centres the rows CenCodi + account at each account level of xCompte that are
    ''' missing, named after the account, as AcumularAssentament does for the lines it accumulates.
    ''' </summary>
    Public Function FerSubCost(xCompte As String, Optional xConn As OleDbConnection = Nothing) As Boolean
        Dim xOK As Boolean = False
        Dim xConn2 As OleDbConnection = xConn
        Try
            ' Only centres of full operative length, with a non-empty account, get sub-cost rows.
            ' Otherwise it returns False without opening anything.
            If Len(CenCodi) <> ClsComptabilitat.LongitudCentreCostOperatiu Or xCompte = "" Then Return False
            If IsNothing(xConn) Then
                xConn2 = New OleDbConnection(ClsComptabilitat.CadenaConnexió)
                xConn2.Open()
            End If
            Dim xSubCost As New clsGwCentreCost
            Dim xCompteNivell As New clsGwCompte
            ' With Nivells {3, 4, 5, 8} and account "6290", centre "1234" gets "1234629" and
            ' "12346290". Level 5 is longer than the account, so the loop stops.
            For n As Integer = 0 To ClsComptabilitat.NivellsQuants - 1
                If ClsComptabilitat.Nivells(n) > Len(xCompte) Then Exit For
                Dim x As String = CenCodi & Left(xCompte, ClsComptabilitat.Nivells(n))
                ' Only missing rows are created, so calling again adds nothing new.
                If zComptar("SELECT Count(*) FROM Centres WHERE CenCodi = ?", xConn2, x) = 0 Then
                    xCompteNivell.Carregar(ClsComptabilitat, Left(xCompte, ClsComptabilitat.Nivells(n)), xConn2)
                    ' The same object is reused on each pass, so it is cleared each time and its
                    ' arrays go back to zero.
                    xSubCost.Buidar()
                    xSubCost.ClsComptabilitat = ClsComptabilitat
                    xSubCost.CenCodi = x
                    xSubCost.CenDescripció = xCompteNivell.ComDescripció
                    ' A failed create skips xOK = True and returns False. Rows already created by
                    ' earlier passes stay.
                    If Not xSubCost.Crear(xConn2) Then Exit Try
                End If
            Next
            xOK = True
        Catch ex As Exception
            MsgBox("ERROR clsGwCentreCost.FerSubCost (" & CenCodi & xCompte & ")" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' A connection passed in stays open. Only the one opened here is closed.
        If IsNothing(xConn) And Not IsNothing(xConn2) Then
            xConn2.Close()
            xConn2.Dispose()
        End If
        Return xOK
    End Function

    Public Function Anterior() As String
        ' This is the greatest code of the same length that sorts below CenCodi. Posterior is the
        ' smallest one above it.
        Return zVeí("SELECT Max(CenCodi) FROM Centres WHERE CenCodi < ? AND Len(CenCodi) = ?")
    End Function

    Public Function Posterior() As String
        Return zVeí("SELECT Min(CenCodi) FROM Centres WHERE CenCodi > ? AND Len(CenCodi) = ?")
    End Function

    ''' <summary>
    ''' The neighbouring centre of the same length, or "" when there is none.
    ''' </summary>
    Private Function zVeí(xSql As String) As String
        Dim xCodi As String = ""
        Try
            Dim xConn As New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
            xConn.Open()
            Dim xCmd As New OleDbCommand(xSql, xConn)
            xCmd.Parameters.AddWithValue("?", CenCodi)
            xCmd.Parameters.AddWithValue("?", Len(CenCodi))
            ' Appending "" turns the Null returned when there is no neighbour into "".
            xCodi = xCmd.ExecuteScalar & ""
            xConn.Close()
            xConn.Dispose()
        Catch ex As Exception
            MsgBox("ERROR clsGwCentreCost.zVeí (CenCodi = '" & CenCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xCodi
    End Function
End Class
