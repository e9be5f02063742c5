Imports System.Data.OleDb

''' <summary>
''' One account of the Comptes table. ComDeure/ComHaver hold the columns ComDeure00..13 and
''' ComHaver00..13. ComNivell, ComPare, ComÉsOperatiu, ComCalCentreCost, ComCostosNivell0,
''' ComQuantsGermansHiHa, ComQuantsSubcomptes and ComSaldoFinal are worked out by Carregar and
''' not stored.
''' </summary>
Public Class clsGwCompte
    Public ComCodi As String
    Public ComDescripció As String
    Public ComNif As String
    Public ComObservacions As String
    Public ComCostos As Boolean
    ''' <summary>
    ''' VB array bounds are inclusive, so 13 gives 14 slots (0 to 13) matching columns ComDeure00 to
    ''' ComDeure13. Carregar takes ComSaldoFinal from slot 13.
    ''' </summary>
    Public ComDeure(13) As Double
    Public ComHaver(13) As Double
    Public ComNivell As Integer
    Public ComPare As String
    Public ComÉsOperatiu As Boolean
    Public ComCalCentreCost As Boolean
    Public ComCostosNivell0 As Boolean
    Public ComQuantsGermansHiHa As Integer
    Public ComQuantsSubcomptes As Integer
    Public ComSaldoFinal As Double
    ''' <summary>
    ''' Carregar and CanviCodi replace this with the caller's instance. zExecutar,
    ''' ComptarAssentaments and zVeí take their connection strings from it, so they rely on one of
    ''' those calls having run first.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat
    Public ClsGwDadesFiscals As New clsGwDadesFiscals

    ''' <summary>
    ''' ReDim without Preserve makes new zeroed arrays rather than clearing the old ones in place,
    ''' so an array a caller took earlier keeps its values.
    ''' </summary>
    Public Sub Buidar()
        ComCodi = ""
        ComDescripció = ""
        ComNif = ""
        ComObservacions = ""
        ComCostos = False
        ReDim ComDeure(13)
        ReDim ComHaver(13)
        ' -1 means the level has not been worked out. Carregar leaves it so only when the code is
        ' empty.
        ComNivell = -1
        ' Nothing rather than "": it stays Nothing for a level-0 code or an empty code.
        ComPare = Nothing
        ComÉsOperatiu = False
        ComCalCentreCost = False
        ComCostosNivell0 = False
        ComQuantsGermansHiHa = 0
        ComQuantsSubcomptes = 0
        ComSaldoFinal = 0
        ' Also clears the fiscal data, so reloading an account with no NIF does not keep the
        ' previous account's fiscal record.
        ClsGwDadesFiscals.Buidar()
    End Sub

    ''' <summary>
    ''' Loads the account xCodi. A code with no row leaves ComCodi = "", but ComNivell, ComPare and
    ''' ComQuantsGermansHiHa are still worked out from the code (zComprovarCompte offers to create
    ''' a missing account only when it has siblings). A given xConn is used and left open.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xCodi As String, Optional xConn As OleDbConnection = Nothing)
        Dim xConn2 As OleDbConnection = Nothing
        Buidar()
        ClsComptabilitat = xClsComptabilitat
        ' Appending "" turns a Nothing code into "", so the empty test below covers both cases.
        xCodi = xCodi & ""
        Try
            ' Leaving here happens before any connection is opened, so nothing needs closing.
            If xCodi = "" Then Exit Sub
            ' The connection is owned here only when the caller passed none. The same test at the
            ' end decides whether to close it. Reads use the read-only connection string.
            If IsNothing(xConn) Then
                xConn2 = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                xConn2.Open()
            Else
                xConn2 = xConn
            End If

            ' OleDb binds ? markers by position, so parameters must be added in the order the
            ' markers appear.
            Dim xAdp As New OleDbDataAdapter("SELECT * FROM Comptes WHERE ComCodi = ?", xConn2)
            xAdp.SelectCommand.Parameters.AddWithValue("?", xCodi)
            Dim xTaula As New DataTable
            xAdp.Fill(xTaula)
            If xTaula.Rows.Count > 0 Then
                With xTaula.Rows(0)
                    ComCodi = .Item("ComCodi") & ""
                    ComDescripció = .Item("ComDescripció") & ""
                    ComNif = .Item("ComNif") & ""
                    ComObservacions = .Item("ComObservacions") & ""
                    ComCostos = CBool(NullToZero(.Item("ComCostos")))
                    For i As Integer = 0 To 13
                        ' Column names are built from the index. For example, i = 7 gives
                        ' ComDeure07 and ComHaver07. A Null amount goes through NullToZero.
                        ComDeure(i) = NullToZero(.Item("ComDeure" & Format(i, "00")))
                        ComHaver(i) = NullToZero(.Item("ComHaver" & Format(i, "00")))
                    Next
                End With
                ' Debit minus credit of slot 13. For example, 1500 and 400 give 1100. With no row,
                ' it stays at the 0 set by Buidar.
                ComSaldoFinal = ComDeure(13) - ComHaver(13)
            End If
            xTaula.Dispose()
            xAdp.Dispose()

            ' The parent is the code cut to the length of the level above (as NouCodiésBo does).
            ComNivell = xClsComptabilitat.QuinNivellÉs(xCodi)
            ' Level 0 has no parent. Otherwise Nivells(ComNivell - 1) is the code length of the
            ' level above. If that length is 4, code 4300001 gets parent 4300.
            If ComNivell > 0 Then
                ComPare = Left(xCodi, xClsComptabilitat.Nivells(ComNivell - 1))
                ' Siblings share the parent prefix and the code length, and the account itself is
                ' excluded. With parent 4300 and code 4300001, 4300002 counts but 43000 and
                ' 4300001 do not. Because this uses xCodi, it also works for a code with no row.
                ComQuantsGermansHiHa = zComptar("SELECT Count(*) FROM Comptes WHERE ComCodi Like ? AND Len(ComCodi) = ? AND ComCodi <> ?", xConn2, ComPare & "%", Len(xCodi), xCodi)
            End If

            ' The following values exist only for an account that was found.
            If ComCodi <> "" Then
                ' The prefix match excludes only the account itself, so it counts every longer
                ' code starting with it, at any depth, not just direct children.
                ComQuantsSubcomptes = zComptar("SELECT Count(*) FROM Comptes WHERE ComCodi Like ? AND ComCodi <> ?", xConn2, ComCodi & "%", ComCodi)
                ' An account takes entries only when it has no sub-accounts.
                ComÉsOperatiu = (ComQuantsSubcomptes = 0)
                ' Cost centres are asked when the level-0 ancestor or the account itself is flagged,
                ' the rule of modGemWinComú.CalCentreCost.
                If ComNivell > 0 Then
                    ' The level-0 ancestor is the first Nivells(0) characters of the code. Its
                    ' ComCostos flag is read on the same connection.
                    Dim xCmd As New OleDbCommand("SELECT ComCostos FROM Comptes WHERE ComCodi = ?", xConn2)
                    xCmd.Parameters.AddWithValue("?", Left(ComCodi, xClsComptabilitat.Nivells(0)))
                    ComCostosNivell0 = CBool(NullToZero(xCmd.ExecuteScalar))
                Else
                    ' At level 0 the account is its own ancestor, so no query is needed.
                    ComCostosNivell0 = ComCostos
                End If
                ' With OpcióCostos off, this is False whatever the two flags hold.
                ComCalCentreCost = xClsComptabilitat.OpcióCostos And (ComCostosNivell0 Or ComCostos)
                ' Reuses this connection. With an empty NIF, the fiscal data stays as Buidar left
                ' it.
                If ComNif <> "" Then ClsGwDadesFiscals.Carregar(xClsComptabilitat, ComNif, xConn2)
            End If

            ' Closes only a connection opened in this method. A caller's connection is left open
            ' for further use.
            If IsNothing(xConn) Then
                xConn2.Close()
                xConn2.Dispose()
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCompte.Carregar (ComCodi = '" & xCodi & "')" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Binds each value to the next ? in order and returns the Count(*) result as a Long.
    ''' </summary>
    Private Function zComptar(xSql As String, xConn As OleDbConnection, ParamArray xValors() As Object) As Long
        Dim xCmd As New OleDbCommand(xSql, xConn)
        For Each xValor In xValors
            xCmd.Parameters.AddWithValue("?", xValor)
        Next
        Return CLng(NullToZero(xCmd.ExecuteScalar))
    End Function

    ''' <summary>
    ''' Runs xSql (values by position) on xConn, or on a connection of ClsComptabilitat opened and
    ''' closed here. Returns the rows affected.
    ''' </summary>
    Private Function zExecutar(xSql As String, xConn As OleDbConnection, xValors As Object()) As Long
        ' Writes use CadenaConnexió, not the read-only string that Carregar and the counting
        ' methods use.
        Dim xConn2 As OleDbConnection = xConn
        If IsNothing(xConn) Then
            xConn2 = New OleDbConnection(ClsComptabilitat.CadenaConnexió)
            xConn2.Open()
        End If
        Dim xCmd As New OleDbCommand(xSql, xConn2)
        For Each xValor In xValors
            xCmd.Parameters.AddWithValue("?", xValor)
        Next
        ' The number of rows affected. Crear and the Desar methods treat exactly 1 as success.
        ' Eliminar treats any count above 0 as success.
        zExecutar = xCmd.ExecuteNonQuery()
        If IsNothing(xConn) Then
            xConn2.Close()
            xConn2.Dispose()
        End If
    End Function

    ''' <summary>
    ''' Fourteen debit amounts, then fourteen credit amounts. This order must match
    ''' zColumnesPeriodes, because values are bound by position.
    ''' </summary>
    Private Function zPeriodes() As Object()
        Dim xValors As New List(Of Object)
        For i As Integer = 0 To 13
            xValors.Add(ComDeure(i))
        Next
        For i As Integer = 0 To 13
            xValors.Add(ComHaver(i))
        Next
        Return xValors.ToArray
    End Function

    ''' <summary>
    ''' Each name is preceded by ", " and followed by xSeparador. "" gives an INSERT column list. "
    ''' = ?" gives UPDATE assignments, such as ", ComDeure00 = ?".
    ''' </summary>
    Private Function zColumnesPeriodes(xSeparador As String) As String
        Dim x As String = ""
        For i As Integer = 0 To 13
            x &= ", ComDeure" & Format(i, "00") & xSeparador
        Next
        For i As Integer = 0 To 13
            x &= ", ComHaver" & Format(i, "00") & xSeparador
        Next
        Return x
    End Function

    Public Function Crear(Optional xConn As OleDbConnection = Nothing) As Boolean
        Dim xOK As Boolean = False
        Try
            ' Five fixed columns plus 28 period columns make 33. The single "?" plus Space(32),
            ' with each space turned into ", ?", gives the 33 markers.
            Dim xSql As String = "INSERT INTO Comptes (ComCodi, ComDescripció, ComNif, ComObservacions, ComCostos" & zColumnesPeriodes("") &
                ") VALUES (?" & Replace(Space(32), " ", ", ?") & ")"
            ' The & "" turns Nothing text into "" before binding. The first five values follow the
            ' column order above, and the period amounts come after them.
            Dim xValors As New List(Of Object) From {ComCodi, ComDescripció & "", ComNif & "", ComObservacions & "", ComCostos}
            xValors.AddRange(zPeriodes())
            If zExecutar(xSql, xConn, xValors.ToArray) = 1 Then
                xOK = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut crear el compte: {ES}No se ha podido crear la cuenta: ", "", False) & ComCodi & " - " & ComDescripció, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCompte.Crear (ComCodi = '" & ComCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOK
    End Function

    ''' <summary>
    ''' xCodi selects the row to change, separately from ComCodi, so the SET can also change the
    ''' code. That change reaches only Comptes, unlike CanviCodi. The markers total 5 + 28 + 1 = 34.
    ''' </summary>
    Public Function Desar(xCodi As String, Optional xConn As OleDbConnection = Nothing) As Boolean
        Dim xOK As Boolean = False
        Try
            Dim xSql As String = "UPDATE Comptes SET ComCodi = ?, ComDescripció = ?, ComNif = ?, ComObservacions = ?, ComCostos = ?" &
                zColumnesPeriodes(" = ?") & " WHERE ComCodi = ?"
            Dim xValors As New List(Of Object) From {ComCodi, ComDescripció & "", ComNif & "", ComObservacions & "", ComCostos}
            xValors.AddRange(zPeriodes())
            xValors.Add(xCodi)
            If zExecutar(xSql, xConn, xValors.ToArray) = 1 Then
                xOK = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar el compte: {ES}No se ha podido guardar la cuenta: ", "", False) & xCodi & " - " & ComDescripció, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCompte.Desar (ComCodi = '" & xCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOK
    End Function

    Public Function Desar_Descripció_i_Nif(xCodi As String, Optional xConn As OleDbConnection = Nothing) As Boolean
        Dim xOK As Boolean = False
        Try
            ' Touches only description and NIF. Amounts and the costs flag stay as stored.
            If zExecutar("UPDATE Comptes SET ComDescripció = ?, ComNif = ? WHERE ComCodi = ?", xConn, {ComDescripció & "", ComNif & "", xCodi}) = 1 Then
                xOK = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar el compte: {ES}No se ha podido guardar la cuenta: ", "", False) & xCodi & " - " & ComDescripció, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCompte.Desar_Descripció_i_Nif (ComCodi = '" & xCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOK
    End Function

    ''' <summary>
    ''' Deletes the account and its sub-accounts (frmComptes.zEliminar warns of them first).
    ''' </summary>
    Public Function Eliminar() As Boolean
        Dim xOK As Boolean = False
        Try
            ' The empty check matters: with an empty code the pattern would be "%" alone and match
            ' every row. Otherwise the prefix removes the account and every code beginning with
            ' it.
            If ComCodi <> "" Then xOK = (zExecutar("DELETE FROM Comptes WHERE ComCodi Like ?", Nothing, {ComCodi & "%"}) > 0)
        Catch ex As Exception
            MsgBox("ERROR clsGwCompte.Eliminar (ComCodi = '" & ComCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOK
    End Function

    ''' <summary>
    ''' Entry lines (AssentDet) on this account, or on it and its sub-accounts.
    ''' </summary>
    Public Function ComptarAssentaments(Optional xAmbSubcomptes As Boolean = False) As Long
        Dim xQuants As Long = 0
        Try
            ' Always opens its own read-only connection, and takes none from the caller.
            Dim xConn As New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
            xConn.Open()
            If xAmbSubcomptes Then
                ' The prefix match counts lines on the account and on every code starting with it.
                xQuants = zComptar("SELECT Count(*) FROM AssentDet WHERE AsdCompte Like ?", xConn, ComCodi & "%")
            Else
                xQuants = zComptar("SELECT Count(*) FROM AssentDet WHERE AsdCompte = ?", xConn, ComCodi)
            End If
            xConn.Close()
            xConn.Dispose()
        Catch ex As Exception
            MsgBox("ERROR clsGwCompte.ComptarAssentaments (ComCodi = '" & ComCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xQuants
    End Function

    Public Function Anterior() As String
        ' The largest code below this one of the same length, which is the same level. From
        ' 4300005 this may give 4300003.
        Return zVeí("SELECT Max(ComCodi) FROM Comptes WHERE ComCodi < ? AND Len(ComCodi) = ?")
    End Function

    Public Function Posterior() As String
        Return zVeí("SELECT Min(ComCodi) FROM Comptes WHERE ComCodi > ? AND Len(ComCodi) = ?")
    End Function

    ''' <summary>
    ''' The neighbouring account of the same level, or "" when there is none.
    ''' </summary>
    Private Function zVeí(xSql As String) As String
        Dim xCodi As String = ""
        Try
            Dim xConn As New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
            xConn.Open()
            Dim xCmd As New OleDbCommand(xSql, xConn)
            ' Code first, length second, in the order of the two markers.
            xCmd.Parameters.AddWithValue("?", ComCodi)
            xCmd.Parameters.AddWithValue("?", Len(ComCodi))
            ' Min or Max over no rows gives Null, which the & "" turns into "".
            xCodi = xCmd.ExecuteScalar & ""
            xConn.Close()
            xConn.Dispose()
        Catch ex As Exception
            MsgBox("ERROR clsGwCompte.zVeí (ComCodi = '" & ComCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xCodi
    End Function

    ''' <summary>
    ''' Renames xCodiAntic (and its sub-accounts) to xCodiNou in every table, with the per-table
    ''' rewrite of frmComptesCanviCodi. Refused, as that form refuses, when the lengths differ,
    ''' the new code exists or its parent does not.
    ''' </summary>
    Public Function CanviCodi(xClsComptabilitat As clsGwComptabilitat, xCodiAntic As String, xCodiNou As String) As Boolean
        Dim xOK As Boolean = False
        Dim xConn As OleDbConnection
        Dim xMsg As String = ""
        Try
            ClsComptabilitat = xClsComptabilitat
            Dim xNou As New clsGwCompte
            ' Loading the new code reports whether it exists, and still works out its level and
            ' parent when it does not.
            xNou.Carregar(xClsComptabilitat, xCodiNou)
            ' An empty new code is refused as well, since its length is 0.
            If Len(xCodiAntic) <> Len(xCodiNou) Or Len(xCodiNou) = 0 Then
                xMsg = Trad(3050.304, "El nou codi de compte, ha de tenir el mateix nombre de dígits que l'antic.")
            ElseIf xNou.ComCodi <> "" Then
                xMsg = Trad(9.037, "Aquest codi ja existeix.") & fCR(1) & xCodiNou
            ElseIf xNou.ComNivell > 0 Then
                Dim xPare As New clsGwCompte
                xPare.Carregar(xClsComptabilitat, xNou.ComPare)
                If xPare.ComCodi = "" Then xMsg = Replace(Trad(3050.305, "Abans cal que existeixi el compte #"), "#", xNou.ComPare)
            End If
            If xMsg <> "" Then
                MsgBox(xMsg, MsgBoxStyle.Exclamation)
                Return False
            End If

            xConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            xConn.Open()
            ' Each entry is "Table.Column". Tables of optional modules are added only when that
            ' module's option is on.
            Dim xTaules As New List(Of String) From {"Comptes.ComCodi", "AssentDet.AsdCompte", "EstruBalDet.EstrDetCompte", "Excepcionals.ExcCompte", "PreAssentDet.PreAsdCompte"}
            With xClsComptabilitat
                If .OpcióVencimCobr Then xTaules.Add("VencimCobr.VenCobClient")
                If .OpcióVencimPaga Then xTaules.Add("VencimPaga.VenPagProveidor")
                If .OpcióCostos Then xTaules.AddRange({"EstruBalDetC.EstrDetCCompte", "Centres.CenCodi"})
                If .OpcióAmort Then xTaules.AddRange({"AmortCap.ACCompteAmortAcum", "AmortCap.ACCompteDespesa", "AmortCap.ACCompteImmob"})
                If .OpcióCarCli Then xTaules.AddRange({"ccBancs.BanCompte", "ccBancs.BanDescompte", "ccBancs.BanDiposit", "ccCobrCap.CobrCapClient", "ccCobrCap.CobrCapCaixa",
                    "ccDescCap.DescCapDescompte", "ccDescCap.DescCapCaixa", "ccFactures.FacClient", "ccFactures.FacDescompte", "ccIngrCap.IngrCapCaixa", "ccRemCap.RemCapCaixa",
                    "ccXecs.XecClient", "ccXecs.XecCaixa"})
            End With
            ' The 1-based position where the account code starts inside CenCodi.
            Dim xPos As Integer = xClsComptabilitat.LongitudCentreCostOperatiu + 1
            For Each xTaulaCamp As String In xTaules
                Dim xTaula As String = Split(xTaulaCamp, ".")(0)
                Dim xCamp As String = Split(xTaulaCamp, ".")(1)
                Dim xSql As String
                ' With LongitudCentreCostOperatiu 3, xPos is 4. Renaming 4300 to 4310 changes
                ' ABC4300XY to ABC4310XY by keeping Left(CenCodi, 3) and Mid(CenCodi, 8).
                If xCamp = "CenCodi" Then
                    ' In Centres the account code follows the operative cost-centre prefix.
                    xSql = "UPDATE Centres SET CenCodi = Left(CenCodi," & xPos - 1 & ") & ? & Mid(CenCodi," & xPos + Len(xCodiNou) & ") " &
                           "WHERE Mid(CenCodi," & xPos & "," & Len(xCodiAntic) & ") = ?"
                Else
                    ' The old prefix matches the account and its sub-accounts. The suffix after it
                    ' is kept, so 4300001 becomes 4310001 when 4300 is renamed to 4310. Equal
                    ' lengths make Len(xCodiNou) + 1 the start of that suffix.
                    xSql = "UPDATE " & xTaula & " SET " & xCamp & " = ? & Mid(" & xCamp & "," & (Len(xCodiNou) + 1) & ") " &
                           "WHERE Left(" & xCamp & "," & Len(xCodiAntic) & ") = ?"
                End If
                ' Table and column names come from the fixed list above. Only the two codes are
                ' bound: the new code first, then the old one, matching the marker order in both
                ' forms.
                zExecutar(xSql, xConn, {xCodiNou, xCodiAntic})
            Next
            xConn.Close()
            xConn.Dispose()
            ' Set only after every table's update has run without an exception.
            xOK = True
        Catch ex As Exception
            MsgBox("ERROR clsGwCompte.CanviCodi (" & xCodiAntic & " -> " & xCodiNou & ")" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOK
    End Function
End Class
