' Keeps one PreAssentCap header row in public string fields and creates, reads, writes and deletes
' it over OLE DB. CrearNouRegistre inserts a row with an empty description and returns the new
' key. The shared OnRowUpdated handler reads that key on the shared connection mConn. A caller
' then fills the fields and calls Desar, which rewrites all of them by PreAscIdCap. Carregar reads
' through the read-only connection string, while the writing methods use the normal one.
Imports System.Data.OleDb

Public Class clsGwAssentPredCap

    Public PreAscIdCap As Long
    Public PreAscDescripció As String
    Public PreAscParàmetre1 As String
    Public PreAscParàmetre2 As String
    Public PreAscParàmQuant1 As String
    Public PreAscParàmQuant2 As String
    Public PreAscParàmQuant3 As String
    Public PreAscParàmQuant4 As String

    ''' <summary>
    ''' These are shared so that the shared OnRowUpdated handler can reach the connection opened by
    ''' CrearNouRegistre and return the id through mNewId.
    ''' </summary>
    Private Shared mConn As OleDbConnection
    Private Shared mNewId As Long


    ''' <summary>
    ''' This also sets PreAscIdCap to 0, so calling Desar right after Buidar matches no row and
    ''' reports failure.
    ''' </summary>
    Public Sub Buidar()
        PreAscIdCap = 0
        PreAscDescripció = ""
        PreAscParàmetre1 = ""
        PreAscParàmetre2 = ""
        PreAscParàmQuant1 = ""
        PreAscParàmQuant2 = ""
        PreAscParàmQuant3 = ""
        PreAscParàmQuant4 = ""
    End Sub

    ''' <summary>
    ''' Returns the new PreAscIdCap, or 0 on any error. Unlike the detail classes, the insert needs
    ''' no parent id.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long

        CrearNouRegistre = 0
        Try
            mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()
            Dim daPreAssentCap As New System.Data.OleDb.OleDbDataAdapter("Select PreAscIdCap From PreAssentCap", mConn)
            daPreAssentCap.InsertCommand = New System.Data.OleDb.OleDbCommand("INSERT INTO PreAssentCap (PreAscDescripció) Values('')", mConn)
            Dim drPreAssentCap As DataRow
            Dim tbPreAssentCap As New DataTable
            ' The existing ids come back unchanged, so Update sends only the added row, through
            ' InsertCommand.
            daPreAssentCap.Fill(tbPreAssentCap)
            drPreAssentCap = tbPreAssentCap.NewRow()
            tbPreAssentCap.Rows.Add(drPreAssentCap)
            ' The handler must be attached before Update, since it supplies mNewId during Update.
            AddHandler daPreAssentCap.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            daPreAssentCap.Update(tbPreAssentCap)

            CrearNouRegistre = mNewId
            mConn.Close()
        Catch ex As Exception
            MsgBox("ERROR clsGwAssentPredCap.CrearNouRegistre" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If mConn IsNot Nothing Then mConn.Close()
        End Try

    End Function

    Private Shared Sub OnRowUpdated(sender As Object, args As OleDbRowUpdatedEventArgs)
        ' Only perform this event block for INSERT commands.
        mNewId = 0
        Dim sql As String = "SELECT @@IDENTITY"
        Dim cmd1 As OleDbCommand = New OleDbCommand(sql, mConn)
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(cmd1.ExecuteScalar())
            args.Row("PreAscIdCap") = mNewId
        End If
    End Sub

    ''' <summary>
    ''' Fields are cleared first, so a missing row leaves every field empty and the id at 0. An id
    ''' of 0 returns before any connection is opened.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long)
        Buidar()
        Dim myConn As OleDbConnection = Nothing
        Try
            If xId = 0 Then Exit Sub
            myConn = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            myConn.Open()
            Dim daPreAssentCap As OleDbDataAdapter
            Dim tb As DataTable
            Dim dr As DataRow
            Dim strSql As String
            strSql = "SELECT * FROM PreAssentCap Where PreAscIdCap = " & xId
            daPreAssentCap = New OleDbDataAdapter(strSql, myConn)
            tb = New DataTable
            daPreAssentCap.Fill(tb)
            If tb.Rows.Count > 0 Then
                dr = tb.Rows(0)
                If Not dr Is Nothing Then
                    With dr
                        PreAscIdCap = .Item("PreAscIdCap")
                        ' Concatenating with an empty string turns a database null into an empty
                        ' string. The key is assigned directly.
                        PreAscDescripció = .Item("PreAscDescripció") & ""
                        PreAscParàmetre1 = .Item("PreAscParàmetre1") & ""
                        PreAscParàmetre2 = .Item("PreAscParàmetre2") & ""
                        PreAscParàmQuant1 = .Item("PreAscParàmQuant1") & ""
                        PreAscParàmQuant2 = .Item("PreAscParàmQuant2") & ""
                        PreAscParàmQuant3 = .Item("PreAscParàmQuant3") & ""
                        PreAscParàmQuant4 = .Item("PreAscParàmQuant4") & ""
                    End With
                End If
            End If
            tb.Dispose()
            daPreAssentCap.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            MessageBox.Show("ERROR clsGwAssentPredCap.Carregar " & fCR(2) & ex.Message)
            If myConn IsNot Nothing Then myConn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Returns True only when exactly one row matches PreAscIdCap. Any other count shows the
    ''' warning and returns False.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Desar = False
        Dim myConn As OleDbConnection = Nothing
        Try
            Dim cmd As OleDbCommand
            Dim strSql As String
            Dim ilin As Long
            ' Every text column is written on each save, so the object should be loaded before
            ' changing only some fields.
            strSql = "UPDATE PreAssentCap Set PreAscDescripció = " & aSqlString(PreAscDescripció, False) & "," & _
                " PreAscParàmetre1 = " & aSqlString(PreAscParàmetre1, False) & "," & _
                " PreAscParàmetre2 = " & aSqlString(PreAscParàmetre2, False) & "," & _
                " PreAscParàmQuant1 = " & aSqlString(PreAscParàmQuant1, False) & "," & _
                " PreAscParàmQuant2 = " & aSqlString(PreAscParàmQuant2, False) & "," & _
                " PreAscParàmQuant3 = " & aSqlString(PreAscParàmQuant3, False) & "," & _
                " PreAscParàmQuant4 = " & aSqlString(PreAscParàmQuant4, False) & _
                " WHERE PreAscIdCap = " & aSqlPunt(PreAscIdCap)

            myConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            myConn.Open()
            cmd = New System.Data.OleDb.OleDbCommand(strSql, myConn)
            ilin = cmd.ExecuteNonQuery
            If ilin = 1 Then
                Desar = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar l'assentament predefinit{ES}No se ha podido guardar el asiento predefinido", "", False) & ".  AscIdcap = " & PreAscIdCap, MsgBoxStyle.Exclamation)
            End If
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar l'assentament predefinit{ES}No se ha podido guardar el asiento predefinido", "", False) & ".  PreAscIdcap = " & PreAscIdCap & fCR(2) & ex.Message, MsgBoxStyle.OkOnly)
            If myConn IsNot Nothing Then myConn.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Deletes by the xId argument, not by the loaded PreAscIdCap. An id of 0 returns False without
    ''' touching the database. True is returned once the statement runs, whatever number of rows it
    ''' removed.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, xId As Long) As Boolean
        Eliminar = False
        Try
            If xId = 0 Then Exit Function
            mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            Dim str = "Delete From PreAssentCap Where PreAscIdCap = " & xId
            Dim cmd As OleDbCommand = New OleDbCommand(str, mConn)
            Dim ilin As Long = cmd.ExecuteNonQuery
            Eliminar = True
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwAssentPredCap.Eliminar " & fCR(2) & ex.Message)
            If mConn IsNot Nothing Then mConn.Close()
        End Try

    End Function

End Class
