' Loads, updates, inserts and deletes rows of the Pressupost table for one budget record held in
' the public Pre* fields, using OleDb throughout. Carregar fills the fields from the row chosen by
' PreId, and Desar writes them back by PreId. Crear and CrearNouRegistre insert a row and return
' the identity value read with SELECT @@IDENTITY. Each data method either opens its own connection
' from the clsGwComptabilitat connection strings or uses one supplied by the caller, and reports
' failures in a message box instead of throwing. CrearNouRegistre and the shared OnRowUpdated
' handler pass the new id through the shared mConexió and mNewId fields, so those two values are
' common to every instance.
Imports System.Data.OleDb
Public Class clsGwPressupost
    Public PreId As Long
    Public PreCodi As String
    Public PreDesc As String
    Public PreDataInici As Date
    Public PreDataFi As Date
    Public PreBaixa As Boolean
    ''' <summary>
    ''' Carregar (when xId is not empty) and CrearNouRegistre replace this with the object passed to
    ''' them; until then it is the default New instance.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat

    Shared mConexió As OleDbConnection
    ''' <summary>
    ''' OnRowUpdated writes this and CrearNouRegistre reads it back right after Update; because it
    ''' is Shared, it holds one value for all instances of this class.
    ''' </summary>
    Shared mNewId As Long

    ''' <summary>
    ''' Resets the record fields before a load. Both dates start at pbDataImpressió rather than at
    ''' an empty date, and PreBaixa and ClsComptabilitat are left as they are.
    ''' </summary>
    Sub Buidar()

        PreId = 0
        PreCodi = ""
        PreDesc = ""
        PreDataInici = pbDataImpressió
        PreDataFi = pbDataImpressió

    End Sub

    Sub Carregar(xClsComptabilitat As clsGwComptabilitat,
                 xId As String,
                 Optional xConn As OleDbConnection = Nothing)

        ' Clearing first means that an empty xId, or a PreId with no matching row, leaves the
        ' object in its emptied state.
        Buidar()
        If xId = "" Then
            Exit Sub
        End If
        ClsComptabilitat = xClsComptabilitat

        Dim myRow As DataRow

        Dim mySQL As String
        Dim myDataAdapter As OleDbDataAdapter
        Dim myTable As DataTable
        Dim myConnection As New OleDbConnection

        Try
            ' Without a caller connection, the read uses the read-only connection string, and this
            ' method opens and later closes the connection; a supplied xConn is used as it is and
            ' left open.
            If IsNothing(xConn) Then
                myConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                myConnection.Open()
            Else
                myConnection = xConn
            End If
            ' CLng makes the id numeric before it is joined into the SQL. Text such as "12a"
            ' throws and ends in the Catch message, while "12" gives ...WHERE PreId = 12.
            mySQL = "SELECT * FROM Pressupost WHERE PreId = " & CLng(xId)
            myDataAdapter = New OleDbDataAdapter(mySQL, myConnection)
            myTable = New DataTable
            myDataAdapter.Fill(myTable)
            ' Only the first row is read; with no row, the fields keep the values Buidar set.
            If myTable.Rows.Count > 0 Then
                myRow = myTable.Rows(0)
                With myRow
                    PreId = NullToZero(.Item("PreId"))
                    ' Appending "" turns a DBNull column into an empty string.
                    PreCodi = .Item("PreCodi") & ""
                    PreDesc = .Item("PreDesc") & ""
                    PreDataInici = NullToDataBuida(.Item("PreDataInici"))
                    PreDataFi = NullToDataBuida(.Item("PreDataFi"))
                    ' This column has no null helper, so it must hold a value; a null fails the
                    ' Boolean conversion and goes to the Catch, with the earlier fields already
                    ' set.
                    PreBaixa = .Item("PreBaixa")
                End With
            End If
            myTable.Dispose()
            myDataAdapter.Dispose()
            If IsNothing(xConn) Then
                myConnection.Close()
                myConnection.Dispose()
            End If
        Catch ex As Exception
            ' Only a connection opened here is disposed, and the error is shown rather than
            ' rethrown, so the caller receives no exception.
            If IsNothing(xConn) Then myConnection.Dispose()
            MsgBox("clsGWPressupost.Carregar" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message, 48)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Writes every field back to the row with the matching PreId and returns True only when
    ''' exactly one row changed. Zero rows, for example a PreId of 0 after Buidar, gives a warning
    ''' and False.
    ''' </summary>
    Function Desar(xClsComptabilitat As clsGwComptabilitat, Optional xConn As OleDbConnection = Nothing) As Boolean

        Desar = False

        Try

            Dim myConnection As OleDbConnection
            If IsNothing(xConn) Then
                myConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                myConnection.Open()
            Else
                myConnection = xConn
            End If
            Dim myCommand As OleDbCommand
            Dim myRowsAffected As Long

            ' Values are joined into the SQL text through the aSql helpers after Left$ cuts each
            ' one to at most 255 or 20 characters. The dates go through their string form
            ' (PreDataInici & "") before aSqlDate.
            Dim mySQL As String = "UPDATE Pressupost " &
                                       "Set PreCodi = " & aSqlString(Left$(PreCodi & "", 255)) &
                                       ", PreDesc = " & aSqlString(Left$(PreDesc & "", 255)) &
                                       ", PreDataInici = " & aSqlDate(Left$(PreDataInici & "", 255), True) &
                                       ", PreDataFi = " & aSqlDate(Left$(PreDataFi & "", 20), True) &
                                       ", PreBaixa = " & aSqlBoolean(PreBaixa) &
                                       " WHERE PreId = " & aSqlPunt(Left$(PreId & "", 20))
            ' The UPDATE always runs on a new connection from the writable CadenaConnexió string.
            ' A connection opened above is disposed first; a supplied xConn is left untouched and
            ' is not used for the write.
            If IsNothing(xConn) Then myConnection.Dispose()
            myConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            myConnection.Open()

            myCommand = New OleDbCommand(mySQL, myConnection)
            myRowsAffected = myCommand.ExecuteNonQuery()

            If myRowsAffected = 1 Then
                Desar = True
            Else
                MsgBox(Trad("ATENCIÓ!{ES}ATENCIÓN") & fCR(1) &
                                   Trad("No s'ha pogut desar la fitxa de dades del pressupost{ES}No se ha podido guardar la ficha de dades del presupuesto") & fCR(1) &
                            PreId & fCR(1) & PreDesc, 48)
            End If

            mySQL = "SELECT * FROM Pressupost"
            Dim myDataAdapter As New OleDbDataAdapter(mySQL, myConnection)
            Dim myTable As New DataTable
            myDataAdapter.Fill(myTable)
            myTable.Dispose()
            myDataAdapter.Dispose()

            ' The connection closed here is always the one opened just above, never the caller's.
            myConnection.Close()
            myConnection.Dispose()

        Catch ex As Exception
            ' Any failure, including failure to open a connection, leaves the result False and
            ' shows this message.
            MessageBox.Show("ERROR  clsGwPressupost.Desar" & fCR(1) &
                              "del Codi " & PreId & fCR(1) &
                              xClsComptabilitat.Camí & fCR(2) &
                              ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the row whose PreId equals xCodi. It returns True whenever xCodi is not empty and
    ''' the DELETE runs without error, even if no row matched; an empty xCodi returns False without
    ''' touching the table, though a connection is still opened.
    ''' </summary>
    Function Eliminar(xClsComptabilitat As clsGwComptabilitat,
                      xCodi As String,
                      Optional xConn As OleDbConnection = Nothing) As Boolean

        Dim Resultat As Boolean = False

        Try

            Dim myConnection As OleDbConnection
            If IsNothing(xConn) Then
                myConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                myConnection.Open()
            Else
                myConnection = xConn
            End If

            If xCodi <> "" Then
                ' CLng throws on non-numeric text, and the Catch turns that into a message and a
                ' False result.
                Dim myCommand = New OleDbCommand("Delete From Pressupost Where PreId = " & CLng(xCodi), myConnection)
                Dim myRowsAffected As Long = myCommand.ExecuteNonQuery()
                Resultat = True
            End If

            If IsNothing(xConn) Then
                myConnection.Close()
                myConnection.Dispose()
            End If

        Catch ex As Exception
            MsgBox("ERROR clsGwPressupost.Eliminar " & fCR(2) & ex.Message, 48)
        End Try

        Return Resultat

    End Function

    ''' <summary>
    ''' Inserts a row holding only an empty PreDesc and returns its new PreId, or 0 on any failure.
    ''' The insert goes through a data adapter so that its RowUpdated event can read the identity on
    ''' the same connection.
    ''' </summary>
    Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long

        CrearNouRegistre = 0

        Try

            ClsComptabilitat = xClsComptabilitat

            ' The connection is stored in the shared mConexió because OnRowUpdated, a shared
            ' handler, needs it to query @@IDENTITY.
            mConexió = New OleDbConnection(ClsComptabilitat.CadenaConnexió)
            mConexió.Open()

            Dim myTable As DataTable
            Dim myRow As DataRow

            Dim mySQL As String
            Dim myColumn(0) As DataColumn

            mySQL = "Select PreId From Pressupost Order By PreId"
            Dim myDataAdapter As New OleDbDataAdapter(mySQL, mConexió)

            myDataAdapter.InsertCommand = New OleDbCommand("INSERT INTO Pressupost (PreDesc) " &
                                                                            "Values('')",
                                                                            mConexió)
            myTable = New DataTable
            myDataAdapter.Fill(myTable)
            ' The added row is blank. The InsertCommand has no parameters, so its fixed SQL alone
            ' decides what is inserted; the row only makes Update issue exactly one INSERT.
            myRow = myTable.NewRow
            myTable.Rows.Add(myRow)
            ' The handler must be attached before Update, because RowUpdated fires during Update,
            ' after the INSERT has run.
            AddHandler myDataAdapter.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            myDataAdapter.Update(myTable)

            ' mNewId already holds the new id here, because Update runs synchronously and the
            ' handler sets it during that call.
            CrearNouRegistre = mNewId

            mConexió.Close()

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwPressupost.Carregar " & fCR(1) &
                              fCR(2) &
                              ex.Message)
        End Try

    End Function
    Private Shared Sub OnRowUpdated(sender As Object, args As OleDbRowUpdatedEventArgs)
        mNewId = 0
        ' Primer busca el id
        Dim myCmd As New OleDb.OleDbCommand("SELECT @@IDENTITY", mConexió)
        ' Recupera el nou codi
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(myCmd.ExecuteScalar())
            args.Row("PreId") = mNewId
        End If

    End Sub

    Function Crear(Optional ByVal xClsComptabilitat As clsGwComptabilitat = Nothing,
                  Optional ByVal xCodi As String = Nothing,
                  Optional ByVal xConn As OleDbConnection = Nothing,
                  Optional xDesc As String = Nothing,
                  Optional xDataInici As String = Nothing,
                  Optional xDataFi As String = Nothing
                  ) As Long

        Dim myId As Long = -1
        Dim myTxt As String


        Try
            Dim mySQL As String

            mySQL = "INSERT INTO Pressupost (PreCodi, PreDesc, PreDataInici, PreDataFi) VALUES (?, ?, ?, ?)"

            Dim myConnection As System.Data.OleDb.OleDbConnection

            If IsNothing(xConn) Then
                myConnection = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                myConnection.Open()
            Else
                myConnection = xConn
            End If

            Dim myCommand As New System.Data.OleDb.OleDbCommand(mySQL, myConnection)
            ' OleDb matches ? placeholders by position and ignores the parameter names, so these
            ' four must stay in the column order of the INSERT. A Nothing text argument is sent as
            ' an empty string, and a missing date as a null.
            myCommand.Parameters.AddWithValue("@PreCodi", xCodi & "")
            myCommand.Parameters.AddWithValue("@PreDesc", xDesc & "")
            myCommand.Parameters.AddWithValue("@PreDataInici", If(String.IsNullOrEmpty(xDataInici), CObj(DBNull.Value), xDataInici))
            myCommand.Parameters.AddWithValue("@PreDataFi", If(String.IsNullOrEmpty(xDataFi), CObj(DBNull.Value), xDataFi))
            Dim myRowsAffected As Integer

            myRowsAffected = myCommand.ExecuteNonQuery()


            ' Obtenir l'ID del nou registre
            myCommand.Parameters.Clear()
            myCommand.CommandText = "SELECT @@IDENTITY"
            Dim myId_ As Object = myCommand.ExecuteScalar()
            If Not IsDBNull(myId_) Then
                myId = Convert.ToInt64(myId_)
            Else
                myTxt = Trad(111, "ATENCIÓ !!") & fCR(1) &
                   Trad("No s'ha pogut crear el pressupost: {ES}No se ha podido crear el pressupuesto: ") & xCodi & " - " & xDesc
                MsgBox(myTxt, 48)
                myId = 0
            End If

            If IsNothing(xConn) Then
                myConnection.Close()
                myConnection.Dispose()
            End If

        Catch ex As Exception
            MsgBox("ERROR clsGwPartides.Crear " & fCR(2) & ex.Message, 48)
        End Try

        Crear = myId

    End Function
    Public Function traduccions()

        Dim myFrm As New frmPressupost
        With myFrm
            .btnSeleccionaCentreCost.Text = Trad("Selecciona Centre de Cost{ES}Selecciona Centro de Coste", "", True)
        End With

    End Function

End Class
