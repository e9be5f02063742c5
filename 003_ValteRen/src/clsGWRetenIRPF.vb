''' <summary>
''' Holds one row of the RetenIRPF table in public fields and moves it between memory and the
''' database through OleDb. CrearNouRegistre inserts a placeholder row and returns its identity,
''' which the shared RowUpdated handler captures. Desar then writes the fields onto the row whose
''' RetId matches. Carregar reads a row back and also loads the linked AssentDet line and the fiscal
''' data for the NIF, and Eliminar deletes a row and clears the mark on its linked line. The data
''' methods take an optional open connection: with none they open and close their own, otherwise the
''' caller's stays open. Errors are shown in message boxes instead of being thrown.
''' </summary>
Public Class clsGWRetenIRPF

    '' *** DADES de l'Assentament
    Public RetId As Long 'retId
    ''' <summary>
    ''' Key of the linked AssentDet line; Carregar loads clsAssentDet from it and Eliminar clears
    ''' that line's AsdTipus.
    ''' </summary>
    Public RetAsdIdDet As Long 'retAsdIdDet
    Public RetNúmero As Long 'retNúmero
    ''' <summary>
    ''' Also the lookup key Carregar passes to clsDadesFiscals.
    ''' </summary>
    Public RetNif As String 'retNif
    Public RetProvíncia As String 'RetProvíncia
    Public RetNom As String 'retNom
    Public RetClave As String 'retClave
    Public RetBase As Double 'retBase
    Public RetBloquejat As Boolean 'retBloquejat
    ''
    Public ClsComptabilitat As clsGwComptabilitat = New clsGwComptabilitat
    ''' <summary>
    ''' Both child objects are filled by Carregar on the same connection as the retention row.
    ''' </summary>
    Public clsAssentDet As clsGwAssentDet = New clsGwAssentDet
    Public clsDadesFiscals As clsGwDadesFiscals = New clsGwDadesFiscals

    ''
    'aconsegueix un nou retNúmero (número de identificació de la retenció)
    '''<summary>
    ''' Buscar un nou número de retenció mirant el màxim del camp "RetNúmero" en la taula RetenIRPF
    '''</summary>
    Public Sub BuscarNouRetNúmero(Optional ByVal xConn As OleDb.OleDbConnection = Nothing)

        ' Starts as Nothing so the catch can tell whether a connection was created before the
        ' failure.
        Dim Conn As System.Data.OleDb.OleDbConnection = Nothing
        Try
            Dim CmdMyc As OleDb.OleDbCommand
            Dim esc As Object

            ' Without a caller connection a read-only one is opened here and closed below; a
            ' passed connection is left open.
            If IsNothing(xConn) Then
                Conn = New System.Data.OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If
            '' Fallaba si en la taula no hi havia cap registre
            CmdMyc = New OleDb.OleDbCommand("SELECT Max(RetNúmero) AS xNúmero FROM RetenIRPF", Conn)
            ' Max over an empty table returns DBNull, which NullToZero turns into 0.
            esc = NullToZero(CmdMyc.ExecuteScalar())


            ' Next number is the current maximum plus one, e.g. a maximum of 41 gives 42 and an
            ' empty table gives 1.
            RetNúmero = NullToZero(CmdMyc.ExecuteScalar()) + 1

            If IsNothing(xConn) Then Conn.Close()
        Catch ex As Exception
            If IsNothing(xConn) AndAlso Conn IsNot Nothing Then Conn.Close()
            ' On failure RetNúmero keeps whatever value it had before the call.
            MsgBox("clsGWRetenIRPF.BuscarNouRetNúmero de " & fCR(1) & ClsComptabilitat.NomArxiu & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Resets every data field; the child objects and ClsComptabilitat are left as they are.
    ''' </summary>
    Public Sub Buidar()
        RetId = 0
        RetAsdIdDet = 0
        RetNúmero = 0
        RetNif = ""
        RetProvíncia = ""
        RetNom = ""
        RetClave = ""
        RetBase = 0
        RetBloquejat = False
    End Sub

    ''' <summary>
    ''' Clears the fields first, so an empty id or an id with no row leaves a blank record rather
    ''' than the previous one.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As String, Optional ByVal xConn As OleDb.OleDbConnection = Nothing)

        Dim Conn As New OleDb.OleDbConnection
        Dim Comanda As String
        Dim Ds As OleDb.OleDbDataAdapter
        Dim Dt As DataTable
        Dim DR As DataRow

        Buidar()

        ' Returns before any connection is opened, and without replacing ClsComptabilitat.
        If xId = "" Then Exit Sub

        ClsComptabilitat = xClsComptabilitat

        Try
            If IsNothing(xConn) Then
                Conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If

            Comanda = "SELECT * FROM RetenIRPF WHERE RetId = ?"
            Ds = New OleDb.OleDbDataAdapter(Comanda, Conn)
            ' CLng raises for a non-numeric id; the exception is reported by the catch below.
            Ds.SelectCommand.Parameters.AddWithValue("@RetId", CLng(xId))
            Dt = New DataTable
            Ds.Fill(Dt)

            If Dt.Rows.Count > 0 Then
                DR = Dt.Rows(0)
                With DR
                    RetId = NullToZero(.Item("RetId"))
                    RetAsdIdDet = NullToZero(.Item("RetAsdIdDet"))
                    RetNúmero = NullToZero(.Item("RetNúmero"))
                    ' Concatenating an empty string turns a DBNull text column into "".
                    RetNif = .Item("RetNif") & ""
                    RetProvíncia = .Item("RetProvíncia") & ""
                    RetNom = .Item("RetNom") & ""
                    RetClave = .Item("RetClave") & ""
                    RetBase = NullToZero(.Item("RetBase"))
                    RetBloquejat = .Item("RetBloquejat")

                    ' The children are loaded while Conn is still open, before it is closed below.
                    clsAssentDet.Carregar(RetAsdIdDet, Conn)
                    clsDadesFiscals.Carregar(xClsComptabilitat, RetNif, Conn)

                End With
            End If

            Dt.Dispose()
            Ds.Dispose()

            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If

        Catch ex As Exception
            ' A passed connection is not closed here, so the caller keeps it.
            If IsNothing(xConn) Then Conn.Close() : Conn.Dispose()
            MsgBox("clsGWRetenIRPF.Carregar" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Shared mConexió As System.Data.OleDb.OleDbConnection
    '' ens servirà per conèixer l'Id del registre que acabem de crear
    Private Shared mNewId As Long

    ''' <summary>
    ''' Fills a table with the existing RetIds, adds one empty row and lets Update run the fixed
    ''' INSERT, which creates a row with RetNúmero 0. Returns the new RetId, or 0 when an error is
    ''' caught.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long
        CrearNouRegistre = 0

        Try
            Dim dt As DataTable
            Dim dr As DataRow
            Dim Comanda As String
            Dim Ds As OleDb.OleDbDataAdapter
            Dim llBucles(0) As DataColumn

            ClsComptabilitat = xClsComptabilitat

            mConexió = New System.Data.OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexió)
            mConexió.Open()

            '' 1: obtenim els registres 
            Comanda = "Select RetId From RetenIRPF Order By RetId"
            ' The fill gives the table its RetId column, so the added row has a column for the
            ' handler to write into.
            Ds = New OleDb.OleDbDataAdapter(Comanda, mConexió)

            '' 2: previ insert 
            Ds.InsertCommand = New OleDb.OleDbCommand("INSERT INTO RetenIRPF (RetNúmero) Values(0)", mConexió)

            '' 3: afegim 
            dt = New DataTable
            Ds.Fill(dt)
            dr = dt.NewRow
            dt.Rows.Add(dr)

            '' 4: handler
            AddHandler Ds.RowUpdated, AddressOf OnRowUpdated
            ' Update raises RowUpdated right after the INSERT runs and before it returns, so
            ' mNewId already holds the new key on the next line.
            Ds.Update(dt)

            '' 5: al final tanquem
            CrearNouRegistre = mNewId

            ' This method always uses its own connection, never one from the caller.
            mConexió.Close()

        Catch ex As Exception
            If mConexió IsNot Nothing Then mConexió.Close()
            Windows.Forms.MessageBox.Show("ERROR clsGwRetenIRPF.CrearNouRegistre " & fCR(1) & fCR(2) & ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' Resets mNewId and, only for an insert, reads the generated identity on mConexió and writes
    ''' it back into the row's RetId.
    ''' </summary>
    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDb.OleDbRowUpdatedEventArgs)
        mNewId = 0
        Dim cmdNewID As New OleDb.OleDbCommand("SELECT @@IDENTITY", mConexió)

        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(cmdNewID.ExecuteScalar())
            args.Row("RetId") = mNewId
        End If
    End Sub

    ''' <summary>
    ''' Only updates an existing row; with RetId 0 it returns False without touching the database.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat, Optional ByVal xConn As OleDb.OleDbConnection = Nothing) As Boolean
        Dim Conn As OleDb.OleDbConnection = Nothing
        Desar = False
        Try
            ClsComptabilitat = xClsComptabilitat
            If Not RetId = 0 Then

                Dim dt As DataTable
                Dim dr As DataRow
                Dim Comanda As String
                Dim Ds As OleDb.OleDbDataAdapter
                Dim llBucles(0) As DataColumn

                If IsNothing(xConn) Then
                    Conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    Conn.Open()
                Else
                    Conn = xConn
                End If

                '' 1: obtenim els registres 
                Comanda = "Select * From RetenIRPF Where RetId = " & RetId
                Ds = New OleDb.OleDbDataAdapter(Comanda, Conn)

                '' 1b: preparem el DataAdapter 
                Dim udCmd As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(Ds)
                ' The command builder derives the UPDATE from the SELECT * schema, which needs the
                ' table's key column in the selected data.
                Ds.UpdateCommand = udCmd.GetUpdateCommand()

                '' 2: obtenim les dades 
                dt = New DataTable
                Ds.Fill(dt)
                ' When no row has this RetId the method returns False without showing a message.
                If dt.Rows.Count > 0 Then
                    dr = dt.Rows(0)
                    If dr IsNot Nothing Then
                        With dr
                            .Item("RetId") = RetId
                            .Item("RetAsdIdDet") = RetAsdIdDet
                            .Item("RetNúmero") = RetNúmero
                            .Item("RetNif") = RetNif
                            .Item("RetProvíncia") = RetProvíncia
                            .Item("RetNom") = RetNom
                            .Item("RetClave") = RetClave
                            .Item("RetBase") = RetBase
                            .Item("RetBloquejat") = RetBloquejat
                        End With
                        '' 3: desem 
                        Ds.Update(dt)
                        ' Marks the row unchanged once the update has been sent, so the table
                        ' holds no pending changes.
                        dt.AcceptChanges()
                        Desar = True
                    End If
                    dt.Dispose()
                    Ds.Dispose()

                End If
                If IsNothing(xConn) Then
                    Conn.Close()
                    Conn.Dispose()
                End If

            End If
        Catch ex As Exception
            If IsNothing(xConn) AndAlso Conn IsNot Nothing Then Conn.Close() : Conn.Dispose()
            Windows.Forms.MessageBox.Show("ERROR clsGwRetenIRPF.Desar " & fCR(1) & fCR(2) & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Deletes by xRetId and, only when a row was removed and xRetAsdIdDet is positive, clears
    ''' AsdTipus on that AssentDet line. Returns True when the delete removed a row.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, xRetId As Long, xRetAsdIdDet As Long, Optional ByVal xConn As OleDb.OleDbConnection = Nothing) As Boolean
        Eliminar = False
        Dim Conn As OleDb.OleDbConnection = Nothing
        Try
            Dim Comanda As String
            Dim Cmd As System.Data.OleDb.OleDbCommand
            Dim nf As Long = 0
            Dim nf2 As Long = 0

            If Not xRetId = 0 Then
                If IsNothing(xConn) Then
                    Conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    Conn.Open()
                Else
                    Conn = xConn
                End If

                Comanda = "Delete From RetenIRPF Where RetId = " & xRetId
                Cmd = New OleDb.OleDbCommand(Comanda, Conn)
                nf = Cmd.ExecuteNonQuery()

                '' desmarquem l'Assentament
                If nf <> 0 And xRetAsdIdDet > 0 Then
                    ' Runs only after the delete affected a row, so a failed delete leaves the
                    ' entry marked.
                    Comanda = "UPDATE AssentDet Set AsdTipus = '' WHERE AsdIdDet = " & xRetAsdIdDet
                    Cmd = New OleDb.OleDbCommand(Comanda, Conn)
                    nf2 = Cmd.ExecuteNonQuery()
                End If

                If IsNothing(xConn) Then
                    Conn.Close() : Conn.Dispose()
                End If
            End If

            ' With xRetId 0 nothing runs and nf stays 0, so the could-not-delete message is shown.
            If nf <> 0 Then
                Eliminar = True
                ' nf2 also stays 0 when xRetAsdIdDet is not positive, so the warning is limited to
                ' records with a linked line. True is still returned because the delete
                ' succeeded.
                If nf2 = 0 And xRetAsdIdDet > 0 Then MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desmarcar l'assentament afectat Id={ES}No se ha podido desmarcar el asiento afectado Id=") & xRetAsdIdDet & fCR(1), MsgBoxStyle.Exclamation)
            Else
                MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut eliminar el registre de Retenció Id={ES}No ha se ha podido eliminar el registro de Retención Id=") & xRetId & fCR(1), MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            If IsNothing(xConn) AndAlso Conn IsNot Nothing Then Conn.Close() : Conn.Dispose()
            MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut eliminar correctament el registre de Retenció Id={ES}No ha se ha podido eliminar correctamente el registro de Retención Id=") & xRetId & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function


End Class
