' Keeps one AssentCap row, the header of an entry, in public fields. It loads that row by id or by
' journal and number, inserts a new one or updates it, and queries the AssentDet rows linked to it
' through AsdIdCap. Methods that take an optional OleDbConnection use it as given and leave it
' open; without one they open a connection from ClsComptabilitat and close it themselves, reading
' through CadenaConnexióReadOnly and writing through CadenaConnexió. A new header is usually made
' by calling BuscarNouAscNúmero to fill journal, number and date, then CrearNouAssentCap to insert
' it and read back AscIdCap, which the detail methods then filter on. Every error is shown in a
' message box and not rethrown, so callers only see default values or False.
Imports System.Data.OleDb
Public Class clsGwAssentCap

    '#############################################################################################
    ' DECLARAR VARIABLES - INICI   ---
    '#############################################################################################
    Public AscIdCap As Long
    ''' <summary>
    ''' Entry number within its journal (AscDiari), held as Double. BuscarNouAscNúmero sets it to
    ''' the journal's maximum plus one.
    ''' </summary>
    Public AscNúmero As Double
    Public AscData As Date
    Public AscTipus As String
    Public AscDescripció As String
    Public AscDiari As String
    ''' <summary>
    ''' Supplies the connection strings used by every database method except Desar, which takes its
    ''' own. It must be set before those methods are called.
    ''' </summary>
    Public ClsComptabilitat As clsGwComptabilitat
    '#############################################################################################
    ' DECLARAR VARIABLES - FI
    '#############################################################################################

    Public Sub New()
        ' Gives the object a default instance, so the database methods can run before Carregar
        ' assigns one.
        ClsComptabilitat = New clsGwComptabilitat
    End Sub

    ''' <summary>
    ''' Resets all fields to empty values and also clears ClsComptabilitat. Carregar reassigns it
    ''' straight after, but other callers must set it again before any database call.
    ''' </summary>
    Sub Buidar()
        AscIdCap = 0
        AscNúmero = 0
        AscData = pbDataBuida
        AscTipus = ""
        AscDescripció = ""
        AscDiari = ""
        ClsComptabilitat = Nothing
    End Sub

    ''' <summary>
    ''' Prepares the fields for a new header in journal xDiari: the number becomes the journal's
    ''' current maximum plus one and the date becomes today. With xOmplirData the date is copied
    ''' from the journal's last entry instead. AscIdCap and the other fields are left as they are.
    ''' </summary>
    Public Sub BuscarNouAscNúmero(xDiari As String, Optional xOmplirData As Boolean = False, Optional ByVal xConn As OleDbConnection = Nothing)
        Dim rCmd As OleDbCommand
        Dim rSQL As String
        Dim Conn As OleDbConnection = Nothing
        Dim rNúm As Long
        rNúm = 0
        Try
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If
            ' In Access SQL, concatenating with '' turns a Null journal into an empty string, so
            ' an empty xDiari also matches rows whose AscDiari is Null.
            rSQL = "SELECT Max(AscNúmero) AS xNúmero FROM AssentCap " &
                    "WHERE AscDiari & '' = " & aSqlString(xDiari, False)
            rCmd = New OleDbCommand(rSQL, Conn)
            ' An empty journal makes Max return Null, which arrives here as 0 and marks the
            ' journal as having no entries.
            rNúm = NullToZero(rCmd.ExecuteScalar())
            AscDiari = xDiari
            ' Example: a maximum of 57 gives 58. An empty journal gives 1 in both branches.
            AscNúmero = IIf(rNúm = 0, 1, rNúm + 1)
            AscData = Today()
            ' This reuses the date of the journal's last entry. An empty journal (rNúm 0) has
            ' none, and keeps today.
            If xOmplirData And rNúm <> 0 Then
                ' Looks up the date of the entry numbered rNúm, the highest number in this
                ' journal.
                rSQL = "SELECT AscData FROM AssentCap WHERE AscDiari & '' = " & aSqlString(xDiari, False) &
                " AND AscNúmero = " & rNúm
                rCmd = New OleDbCommand(rSQL, Conn)
                AscData = NullToDataBuida(rCmd.ExecuteScalar())
            End If
            ' The connection is closed only when this method opened it. A connection supplied by
            ' the caller stays open for its later use.
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            ' The Nothing check covers a failure in the constructor, before Conn is assigned.
            If IsNothing(xConn) AndAlso Conn IsNot Nothing Then
                Conn.Close()
                Conn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Clears the object, keeps xClsComptabilitat, then loads the header whose AscIdCap equals xId.
    ''' An xId of 0, or an id with no row, leaves the fields cleared with AscIdCap 0, so callers can
    ''' test AscIdCap to see whether a row was found. rPas records the step reached and is shown in
    ''' the error message.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long, Optional ByVal xConn As OleDbConnection = Nothing)
        Dim rCmd As OleDbDataAdapter
        Dim rSQL As String
        Dim rFila As DataRow
        Dim rTaula As DataTable
        Dim rCamps(0) As DataColumn
        ' Conn starts as an unopened connection, so the catch block can read its State even when
        ' the failure happens before the open.
        Dim Conn As New OleDbConnection
        Dim rPas As String = ""
        Buidar()
        ClsComptabilitat = xClsComptabilitat
        If xId = 0 Then Exit Sub
        Try
            rPas = "0"
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If

            rPas = "1"
            rSQL = "Select * From AssentCap Where AscIdCap = " & xId
            rCmd = New OleDbDataAdapter(rSQL, Conn)
            rTaula = New DataTable
            rCmd.Fill(rTaula)
            ' Rows.Count is used as a Boolean, so any nonzero count loads the fields, and only the
            ' first row is used.
            If rTaula.Rows.Count Then
                rFila = rTaula.Rows(0)
                If rFila IsNot Nothing Then
                    AscIdCap = NullToZero(rFila("AscIdCap"))
                    AscNúmero = NullToZero(rFila("AscNúmero"))
                    AscData = NullToDataBuida(rFila("AscData"))
                    ' Concatenating with "" turns a DBNull field into an empty string, so the
                    ' string fields are never left as DBNull.
                    AscTipus = rFila("AscTipus") & ""
                    AscDescripció = rFila("AscDescripció") & ""
                    AscDiari = rFila("AscDiari") & ""
                End If
            End If
            rTaula.Dispose()
            rCmd.Dispose()

            rPas = "2"
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod().Name & "   pas:" & rPas & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            ' State is Closed (0) and so False when opening failed. The close runs only for an
            ' open connection that this method created.
            If IsNothing(xConn) AndAlso Conn.State Then
                Conn.Close()
                Conn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Works like Carregar but finds the header by journal and number instead of by id. A number of
    ''' 0 exits with the object cleared. If several rows share that journal and number, the first
    ''' row returned fills the fields.
    ''' </summary>
    Public Sub CarregarPerDiari_i_Numero(xClsComptabilitat As clsGwComptabilitat, xAscDiari As String, xAscNúmero As Long, Optional ByVal xConn As OleDbConnection = Nothing)
        Dim rCmd As OleDbDataAdapter
        Dim rSQL As String
        Dim rFila As DataRow
        Dim rTaula As DataTable
        Dim rCamps(0) As DataColumn
        Dim Conn As New OleDbConnection
        Dim rPas As String = ""
        Buidar()
        ClsComptabilitat = xClsComptabilitat
        If xAscNúmero = 0 Then Exit Sub
        Try
            rPas = "0"
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If

            rPas = "1"
            ' The & '' makes an empty xAscDiari match rows whose journal is Null, as in
            ' BuscarNouAscNúmero.
            rSQL = "Select * From AssentCap Where AscDiari & '' = " & aSqlString(xAscDiari, False) & " And AscNúmero = " & xAscNúmero
            rCmd = New OleDbDataAdapter(rSQL, Conn)
            rTaula = New DataTable
            rCmd.Fill(rTaula)
            If rTaula.Rows.Count Then
                rFila = rTaula.Rows(0)
                If rFila IsNot Nothing Then
                    AscIdCap = NullToZero(rFila("AscIdCap"))
                    AscNúmero = NullToZero(rFila("AscNúmero"))
                    AscData = NullToDataBuida(rFila("AscData"))
                    AscTipus = rFila("AscTipus") & ""
                    AscDescripció = rFila("AscDescripció") & ""
                    AscDiari = rFila("AscDiari") & ""
                End If
            End If
            rTaula.Dispose()
            rCmd.Dispose()

            rPas = "2"
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod().Name & "   pas:" & rPas & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If IsNothing(xConn) AndAlso Conn.State Then
                Conn.Close()
                Conn.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the current fields as a new AssentCap row, then reads that row back to pick up the
    ''' AscIdCap the database assigned. It requires AscNúmero &lt;&gt; 0 and AscIdCap = 0, which
    ''' fits an object filled by BuscarNouAscNúmero after Carregar with id 0. It returns True only
    ''' when the insert affected one row and the read-back found it.
    ''' </summary>
    Public Function CrearNouAssentCap() As Boolean
        Dim resultat As Boolean = False
        Dim Conn As OleDbConnection = Nothing
        Dim rPas As String = "0"
        Dim rCmd As OleDbDataAdapter
        Dim rSQL As String
        Dim rFila As DataRow
        Dim rTaula As DataTable

        ' The guard stops the method before any database work and returns False.
        If AscNúmero = 0 Or Not (AscIdCap = 0) Then
            MsgBox("ERROR  clsGwAssentCap_CrearNouAssentCap. " & fCR(1) &
                   "El valor de AscNúmero ha de ser <> 0 i el de AscIdCap = 0 " & fCR(1) &
                   "Valors actuals de la classe clsAssentCap:" & fCR(1) &
                   "     Número = " & AscNúmero & fCR(1) &
                   "     AscIdCap = " & AscIdCap, MsgBoxStyle.OkOnly)
            Return resultat
        End If

        Try
            Dim NF As Long

            rPas = "0"
            ' The insert goes through the writable connection string. The read-back below uses a
            ' separate read-only connection.
            Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexió)
            Conn.Open()
            ' AscIdCap is not in the column list, so its value comes from the database.
            rSQL = "INSERT INTO AssentCap (AscNúmero, AscData, AscTipus, AscDescripció, AscDiari) " &
                    "VALUES (" & aSqlPunt(AscNúmero) & ", " & aSqlDate(AscData, True) & ", " &
                    aSqlString(AscTipus, False) & ", " &
                    aSqlString(AscDescripció, False) & ", " &
                    aSqlString(AscDiari, False) & ")"
            Dim CmdI = New OleDbCommand(rSQL, Conn)
            ' NF is the number of rows inserted. Only a value of 1 leads to the read-back.
            NF = CmdI.ExecuteNonQuery()
            Conn.Close()
            Conn.Dispose()
            rPas = "1"
            Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
            Conn.Open()
            'Llegim el xCap acabat de crear
            If NF = 1 Then
                ' The new row is found again by number and journal. If more than one row matches,
                ' the first one returned supplies AscIdCap.
                rSQL = "Select * From AssentCap Where AscNúmero = " & AscNúmero & " And AscDiari = " & aSqlString(AscDiari, False)
                rCmd = New OleDbDataAdapter(rSQL, Conn)
                rTaula = New DataTable
                rCmd.Fill(rTaula)
                If rTaula.Rows.Count Then
                    rFila = rTaula.Rows(0)
                    If rFila IsNot Nothing Then
                        ' Fields are assigned without conversion, except AscData: a Null date
                        ' there leaves the current AscData unchanged.
                        AscIdCap = rFila("AscIdCap")
                        AscNúmero = rFila("AscNúmero")
                        If Not IsDBNull(rFila("AscData")) Then AscData = rFila("AscData")
                        AscTipus = rFila("AscTipus") & ""
                        AscDescripció = rFila("AscDescripció") & ""
                        AscDiari = rFila("AscDiari") & ""
                    End If
                    resultat = True
                End If
                rTaula.Dispose()
                rCmd.Dispose()
                Conn.Close()
                Conn.Dispose()
            End If
            rPas = "2"
            ' Reached when the insert did not affect exactly one row or the read-back found
            ' nothing. At this point rPas is "2".
            If resultat = False Then
                MsgBox("ATENCIÓ! " & fCR(1) & "ERROR  clsGwAssentCap_CrearNouAssentCap. Punt:" & rPas _
                   & fCR(1) & " Id : " & AscIdCap _
                   & fCR(1) & " Diari : '" & AscDiari & "'" _
                   & fCR(1) & " Número : " & AscNúmero & "'" _
                   & fCR(1) & " Data : " & AscData, MsgBoxStyle.OkOnly)
            End If
        Catch ex As Exception
            ' rPas tells which step failed: "0" during the insert and "1" during the read-back.
            MsgBox("ERROR  clsGwAssentCap_CrearNouAssentCap. Punt:" & rPas _
                  & fCR(1) & " Id : " & AscIdCap _
                  & fCR(1) & " Diari : '" & AscDiari & "'" _
                  & fCR(1) & " Número : " & AscNúmero & "'" _
                  & fCR(1) & " Data : " & AscData & fCR(2) & ex.Message, MsgBoxStyle.OkOnly)
            If Conn IsNot Nothing Then
                Conn.Close()
                Conn.Dispose()
            End If
        End Try

        Return resultat
    End Function

    ''' <summary>
    ''' Writes every field back to the row whose AscIdCap matches, through the connection string of
    ''' the xClsComptabilitat passed in rather than the field. It returns True only when exactly one
    ''' row was updated. An AscIdCap that matches no row returns False and shows a message.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim resultat As Boolean = False
        Dim Conn As OleDbConnection = Nothing
        Try
            Dim rCmd As OleDbCommand
            Dim rSQL As String
            Dim xNF As Long
            rSQL = "UPDATE AssentCap Set AscNúmero = " & aSqlPunt(AscNúmero) &
                    ", AscData = " & aSqlDate(AscData, True) &
                    ", AscTipus = " & aSqlString(AscTipus, False) &
                    ", AscDescripció = " & aSqlString(AscDescripció, False) &
                    ", AscDiari = " & aSqlString(AscDiari, False) &
                    " WHERE AscIdCap = " & aSqlPunt(AscIdCap)
            Conn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            Conn.Open()
            rCmd = New OleDbCommand(rSQL, Conn)
            xNF = rCmd.ExecuteNonQuery()
            If xNF = 1 Then
                resultat = True
            Else
                MsgBox("clsGwAssentCap_Desar." & fCR(2) & Trad(111, "ATENCIÓ !!", False) _
                       & fCR(1) & Trad("No s'ha pogut desar l'assentament{ES}No se ha podido guardar el asiento", "", False) & ".  AscIdcap = " & AscIdCap, MsgBoxStyle.Exclamation)
            End If
            ' Reached on both outcomes of the update, so the connection is always closed outside
            ' the catch path.
            Conn.Close()
            Conn.Dispose()
        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!", False) _
                  & fCR(1) & "ERROR  clsGwAssentCap_Desar." _
                  & fCR(1) & Trad("No s'ha pogut desar l'assentament{ES}No se ha podido guardar el asiento", "", False) & ".  AscIdcap = " & AscIdCap & fCR(2) & ex.Message, MsgBoxStyle.OkOnly)
            If Conn IsNot Nothing Then
                Conn.Close()
                Conn.Dispose()
            End If
        End Try
        Return resultat
    End Function
    Public Function EliminarAsdLinia(xAsdIdDet As Long, xAsdLinia As Double, xRenumerarPosteriors As Boolean, Optional ByVal xConn As OleDbConnection = Nothing) As Boolean
        Dim resultat As Boolean = False
        Dim rCmd As OleDbCommand
        Dim Conn As New OleDbConnection
        Try
            Dim rNF As Integer
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexió)
                Conn.Open()
            Else
                Conn = xConn
            End If
            rCmd = New OleDbCommand("DELETE FROM AssentDet WHERE AsdIdDet = " & xAsdIdDet, Conn)
            rNF = rCmd.ExecuteNonQuery()
            resultat = (rNF <> 0)
            ' Lines are renumbered only when the delete removed something. The row count of this
            ' update does not affect the result.
            If rNF <> 0 And xRenumerarPosteriors Then
                Dim rsql As String = "UPDATE AssentDet SET AsdLínia = [AsdLínia]-1 WHERE AsdIdCap = " & AscIdCap & " AND AsdLínia > " & xAsdLinia
                rCmd = New OleDbCommand(rsql, Conn)
                rNF = rCmd.ExecuteNonQuery()
            End If
            If IsNothing(xConn) Then 'Només farem un close si prèviament hem fet un open (en el cas que no ens passin un Conn ja creat)
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        End Try
        Return resultat
    End Function
    Public Sub RenumerarLiniesDetall(xClsComptabilitat As clsGwComptabilitat, xId As Long, Optional ByVal xConn As OleDbConnection = Nothing)
        Dim Conn As OleDbConnection
        Dim rSQL As String
        Dim rTaula As DataTable
        Dim rCmd As OleDbDataAdapter
        Dim rD As clsGwAssentDet
        Dim nL As Double
        Try
            Conn = New OleDbConnection
            rSQL = "Select * from AssentDet WHERE AsdIdCap = " & xId & " Order by AsdLínia"
            rD = New clsGwAssentDet
            nL = 1

            If IsNothing(xConn) Then
                Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexió)
                Conn.Open()
            Else
                Conn = xConn
            End If
            rCmd = New OleDbDataAdapter(rSQL, Conn)
            rTaula = New DataTable
            rCmd.Fill(rTaula)

            For Each rFila As DataRow In rTaula.Rows
                ' A row is written only when its stored number differs from its position. Conn is
                ' passed to DesarNumeroDeLinia, so every write uses this method's connection.
                If NullToZero(rFila("AsdLínia")) <> nL Then
                    rD.DesarNumeroDeLinia(rFila("AsdIdDet"), nL, Conn)
                End If
                ' nL advances for every row, written or not, so it always equals the row's
                ' position in the ordered result.
                nL += 1
            Next

            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Sums AsdImport over this header's lines with AsdDH = 'D'; any other line adds 0. Example:
    ''' lines D 100, D 50 and H 150 give 150. A header with no lines makes Sum return Null, and the
    ''' result is 0, which is also returned after an error.
    ''' </summary>
    Public Function TotalDeure(Optional ByVal xConn As OleDbConnection = Nothing) As Double
        Dim Conn As New OleDbConnection
        Dim rCmd As OleDbCommand
        Dim resultat As Double = 0
        Try
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If

            rCmd = New OleDbCommand("Select Sum(IIf([AsdDH]='D',[AsdImport],0)) As TotalDeure From AssentDet Where AsdIdCap=" & AscIdCap, Conn)
            resultat = NullToZero(rCmd.ExecuteScalar())
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return resultat
    End Function
    ''' <summary>
    ''' Counterpart of TotalDeure for lines with AsdDH = 'H'. Comparing the two totals shows whether
    ''' the entry balances: the example above gives 150 on each side.
    ''' </summary>
    Public Function TotalHaver(Optional ByVal xConn As OleDbConnection = Nothing) As Double
        Dim Conn As New OleDbConnection
        Dim rCmd As OleDbCommand
        Dim resultat As Double = 0
        Try
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If

            rCmd = New OleDbCommand("Select Sum(IIf([AsdDH]='H',[AsdImport],0)) As TotalHaver From AssentDet Where AsdIdCap=" & AscIdCap, Conn)
            resultat = NullToZero(rCmd.ExecuteScalar())
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            MsgBox("ERROR   clsGwAssentCap_TotalHaver" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return resultat
    End Function

    ''' <summary>
    ''' Returns the highest AsdLínia among this header's lines, or 0 when it has none. A caller can
    ''' add 1 to this value to number a line appended at the end.
    ''' </summary>
    Public Function UltimAsdLinia(Optional ByVal xConn As OleDbConnection = Nothing) As Double
        Dim resultat As Double = 0
        Dim Conn As New OleDbConnection
        Dim rCmd As OleDbCommand
        Try
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If

            rCmd = New OleDbCommand("select max(asdlínia) from AssentDet where AsdIdCap = " & AscIdCap, Conn)
            resultat = NullToZero(rCmd.ExecuteScalar)
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return resultat
    End Function

    ''' <summary>
    ''' Returns the lowest AsdLínia among this header's lines, or 0 when it has none or when the
    ''' query fails.
    ''' </summary>
    Public Function PrimerAsdLinia(Optional ByVal xConn As OleDbConnection = Nothing) As Double
        Dim resultat As Double = 0
        Dim Conn As New OleDbConnection
        Dim rCmd As OleDbCommand
        Try
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If

            rCmd = New OleDbCommand("select min(asdlínia) from AssentDet where AsdIdCap = " & AscIdCap, Conn)
            resultat = NullToZero(rCmd.ExecuteScalar)
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return resultat
    End Function
End Class
