' Keeps one row of the PressupostCentres table, which pairs a centre code in PreCenCodi with the
' number in PreCenPreId under its own key PreCenId. Carregar reads a row by PreCenId with a left
' join on Centres by code. Desar writes PreCenPreId, while Desar1 and Desar2 both write
' PreCenCodi: the first joins the value into the SQL text and the second sends it as an OleDb
' parameter. CrearNouRegistre and Crear insert rows built from the current PreCenCodi and
' PreCenPreId, so those fields must be set before either is called. The shared mConexió and mNewId
' fields carry the new PreCenId from the shared OnRowUpdated handler back to CrearNouRegistre, and
' they are separate from the fields of the same names in clsGwPressupost.
Imports System.Data.OleDb

Public Class clsGwPressupostCentre
    Public selId As String
    Public PreCenId As Long
    Public PreCenCodi As String
    ''' <summary>
    ''' Desar, CrearNouRegistre and Crear write this to the table, but Carregar never reads it back.
    ''' </summary>
    Public PreCenPreId As Long
    Public ClsComptabilitat As New clsGwComptabilitat

    Shared mConexió As OleDbConnection
    ''' <summary>
    ''' Set by OnRowUpdated and returned by CrearNouRegistre; because it is Shared, it is one value
    ''' for every instance of this class.
    ''' </summary>
    Shared mNewId As Long

    ''' <summary>
    ''' Clears only PreCenCodi. PreCenId and PreCenPreId keep their values across Buidar and across
    ''' a Carregar that finds no row.
    ''' </summary>
    Sub Buidar()

        PreCenCodi = ""

    End Sub

    Sub Carregar(xClsComptabilitat As clsGwComptabilitat,
                 xId As String,
                 Optional xConn As OleDbConnection = Nothing)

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
            ' Without xConn, the read uses the read-only connection string and the connection
            ' opened here is closed afterwards; a supplied xConn is used as it is and left open.
            If IsNothing(xConn) Then
                myConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                myConnection.Open()
            Else
                myConnection = xConn
            End If
            ' The join to Centres also returns CenCodi, but only PreCenId and PreCenCodi are
            ' copied into fields. CLng(xId) makes the id numeric and throws on other text, which
            ' the Catch reports.
            mySQL = "SELECT PreCenId, PreCenCodi, CenCodi FROM PressupostCentres pc left join Centres c on pc.PreCenCodi = c.CenCodi WHERE PreCenId = " & CLng(xId)
            myDataAdapter = New OleDbDataAdapter(mySQL, myConnection)
            myTable = New DataTable
            myDataAdapter.Fill(myTable)
            ' Only the first row is read; with no match, the fields stay as described for Buidar.
            If myTable.Rows.Count > 0 Then
                myRow = myTable.Rows(0)
                With myRow
                    PreCenId = NullToZero(.Item("PreCenId"))
                    PreCenCodi = .Item("PreCenCodi") & ""
                End With
            End If
            myTable.Dispose()
            myDataAdapter.Dispose()
            If IsNothing(xConn) Then
                myConnection.Close()
                myConnection.Dispose()
            End If
        Catch ex As Exception
            ' Errors are shown in a message box and not rethrown, so the caller continues
            ' normally.
            MsgBox("clsGWPressupost.Carregar" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message, 48)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Writes only PreCenPreId to the row keyed by PreCenId and returns True only when exactly one
    ''' row changed; PreCenCodi is written by Desar1 or Desar2 instead. Both numbers are turned into
    ''' text by Left$ and then passed through aSqlPunt.
    ''' </summary>
    Function Desar(xClsComptabilitat As clsGwComptabilitat, Optional xConn As OleDbConnection = Nothing) As Boolean

        Desar = False

        Try

            Dim myConnection As OleDbConnection
            ' Unlike clsGwPressupost.Desar, a supplied xConn is the one the UPDATE runs on, and it
            ' is left open; only a connection opened here is closed.
            If IsNothing(xConn) Then
                myConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                myConnection.Open()
            Else
                myConnection = xConn
            End If
            Dim myCommand As OleDbCommand
            Dim myRowsAffected As Long

            Dim mySQL As String = "UPDATE PressupostCentres " &
                                       "Set PreCenPreId = " & aSqlPunt(Left$(PreCenPreId, 255)) &
                                       " WHERE PreCenId = " & aSqlPunt(Left$(PreCenId, 20))
            myCommand = New OleDbCommand(mySQL, myConnection)
            myRowsAffected = myCommand.ExecuteNonQuery()

            ' Zero rows, for instance when PreCenId is still 0, gives a warning and False.
            If myRowsAffected = 1 Then
                Desar = True
            Else
                MsgBox(Trad("ATENCIÓ!{ES}ATENCIÓN") & fCR(1) &
                                   Trad("No s'ha pogut desar la fitxa de dades del pressupost{ES}No se ha podido guardar la ficha de dades del presupuesto") & fCR(1) &
                            PreCenId & fCR(1) & PreCenCodi, 48)
            End If

            mySQL = "Select PreCenId, CenCodi FROM PressupostCentres pc left join Centres c on pc.PreCenCodi = c.CenCodi"
            Dim myDataAdapter As New OleDbDataAdapter(mySQL, myConnection)
            Dim myTable As New DataTable
            myDataAdapter.Fill(myTable)
            myTable.Dispose()
            myDataAdapter.Dispose()

            If IsNothing(xConn) Then
                myConnection.Close()
                myConnection.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR  clsGwPressupostCentre.Desar" & fCR(1) &
                              "del Centre " & PreCenCodi & fCR(1) &
                              xClsComptabilitat.Camí & fCR(2) &
                              ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Writes PreCenCodi, cut to 255 characters, into the row keyed by PreCenId, joining the value
    ''' into the SQL through aSqlString. It returns True only when exactly one row changed.
    ''' </summary>
    Function Desar1(xClsComptabilitat As clsGwComptabilitat, Optional xConn As OleDbConnection = Nothing) As Boolean

        Desar1 = False

        Try

            Dim myConnection As OleDbConnection
            If IsNothing(xConn) Then
                myConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                myConnection.Open()
            Else
                myConnection = xConn
            End If
            Dim myCommand As OleDbCommand
            Dim myRowsAffected As Long

            Dim mySQL As String = "UPDATE PressupostCentres " &
                                       "Set PreCenCodi = " & aSqlString(Left$(PreCenCodi & "", 255)) &
                                       " WHERE PreCenId = " & aSqlPunt(Left$(PreCenId, 20))
            myCommand = New OleDbCommand(mySQL, myConnection)
            myRowsAffected = myCommand.ExecuteNonQuery()

            If myRowsAffected = 1 Then
                Desar1 = True
            Else
                MsgBox(Trad("ATENCIÓ!{ES}ATENCIÓN") & fCR(1) &
                                   Trad("No s'ha pogut desar la fitxa de dades del centre{ES}No se ha podido guardar la ficha de datos del centro") & fCR(1) &
                            PreCenId & fCR(1) & PreCenCodi, 48)
            End If

            mySQL = "SELECT * FROM PressupostCentres"
            Dim myDataAdapter As New OleDbDataAdapter(mySQL, myConnection)
            Dim myTable As New DataTable
            myDataAdapter.Fill(myTable)
            myTable.Dispose()
            myDataAdapter.Dispose()

            If IsNothing(xConn) Then
                myConnection.Close()
                myConnection.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR  clsGwPressupostCentre.Desar" & fCR(1) &
                              "del Centre " & PreCenCodi & fCR(1) &
                              xClsComptabilitat.Camí & fCR(2) &
                              ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Writes the same column as Desar1, but sends PreCenCodi as an OleDb parameter so the code
    ''' never becomes part of the SQL text. The result rules are the same as in Desar1.
    ''' </summary>
    Function Desar2(xClsComptabilitat As clsGwComptabilitat, Optional xConn As OleDbConnection = Nothing) As Boolean

        Desar2 = False

        Try

            Dim myConnection As OleDbConnection
            If IsNothing(xConn) Then
                myConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                myConnection.Open()
            Else
                myConnection = xConn
            End If
            Dim myCommand As OleDbCommand
            Dim myRowsAffected As Long

            Dim mySQL As String = "UPDATE PressupostCentres " &
                                       "Set PreCenCodi = ?" &
                                       " WHERE PreCenId = " & aSqlPunt(Left$(PreCenId, 20))
            myCommand = New OleDbCommand(mySQL, myConnection)
            ' This value fills the single ? placeholder. OleDb binds by position, so any
            ' placeholder added to the text needs a parameter added in the same order.
            myCommand.Parameters.AddWithValue("@PreCenCodi", Left$(PreCenCodi & "", 255))
            myRowsAffected = myCommand.ExecuteNonQuery()

            If myRowsAffected = 1 Then
                Desar2 = True
            Else
                MsgBox(Trad("ATENCIÓ!{ES}ATENCIÓN") & fCR(1) &
                                   Trad("No s'ha pogut desar la fitxa de dades del pressupost{ES}No se ha podido guardar la ficha de dades del presupuesto") & fCR(1) &
                            PreCenId & fCR(1) & PreCenCodi, 48)
            End If

            mySQL = "SELECT * FROM PressupostCentres"
            Dim myDataAdapter As New OleDbDataAdapter(mySQL, myConnection)
            Dim myTable As New DataTable
            myDataAdapter.Fill(myTable)
            myTable.Dispose()
            myDataAdapter.Dispose()

            If IsNothing(xConn) Then
                myConnection.Close()
                myConnection.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR  clsGwPressupostCentre.Desar" & fCR(1) &
                              "del Codi " & PreCenId & fCR(1) &
                              xClsComptabilitat.Camí & fCR(2) &
                              ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the row keyed by xId, which goes into the SQL through aSqlString rather than CLng.
    ''' An empty xId returns False with no DELETE; any other value returns True once the command
    ''' runs, even if nothing matched.
    ''' </summary>
    Function Eliminar(xClsComptabilitat As clsGwComptabilitat,
                      xId As String,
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

            If xId <> "" Then
                Dim myCommand = New OleDbCommand("Delete From PressupostCentres Where PreCenId = " & aSqlString(xId), myConnection)
                Dim myRowsAffected As Long = myCommand.ExecuteNonQuery()
                Resultat = True
            End If

            If IsNothing(xConn) Then
                myConnection.Close()
                myConnection.Dispose()
            End If

        Catch ex As Exception
            MsgBox("ERROR clsGwPressupostCentre.Eliminar " & fCR(2) & ex.Message, 48)
        End Try

        Return Resultat

    End Function

    ''' <summary>
    ''' Inserts a row with an empty PreCenCodi and the current PreCenPreId and returns the new
    ''' PreCenId, or 0 on any failure. It works like clsGwPressupost.CrearNouRegistre: a blank
    ''' DataTable row, a fixed InsertCommand, and the identity read in OnRowUpdated.
    ''' </summary>
    Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long

        CrearNouRegistre = 0

        Try

            ClsComptabilitat = xClsComptabilitat

            mConexió = New OleDbConnection(ClsComptabilitat.CadenaConnexió)
            mConexió.Open()

            Dim myTable As DataTable
            Dim myRow As DataRow

            Dim mySQL As String
            Dim myColumn(0) As DataColumn

            mySQL = "Select PreCenId From PressupostCentres Order By PreCenId"
            Dim myDataAdapter As New OleDbDataAdapter(mySQL, mConexió)

            ' PreCenPreId is joined into the INSERT text when the command is built, so it must be
            ' set beforehand. With PreCenPreId = 7, the command is INSERT INTO PressupostCentres
            ' (PreCenCodi, PreCenPreId) Values('', 7).
            myDataAdapter.InsertCommand = New OleDbCommand("INSERT INTO PressupostCentres (PreCenCodi, PreCenPreId) " &
                                                                            "Values('', " & PreCenPreId & ")",
                                                                            mConexió)
            myTable = New DataTable
            myDataAdapter.Fill(myTable)
            myRow = myTable.NewRow
            myTable.Rows.Add(myRow)
            ' Attached before Update, because the event fires during Update once the INSERT has
            ' run.
            AddHandler myDataAdapter.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            myDataAdapter.Update(myTable)

            ' The PreCenId field of this object is not updated; the caller receives the new id
            ' only as the return value.
            CrearNouRegistre = mNewId

            mConexió.Close()

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwPressupostCentre.CrearNouRegistre " & fCR(1) &
                              fCR(2) &
                              ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Same as the handler in clsGwPressupost, except that the identity is written into the row's
    ''' PreCenId column. It relies on mConexió still being the open connection that carried the
    ''' INSERT.
    ''' </summary>
    Private Shared Sub OnRowUpdated(sender As Object, args As OleDbRowUpdatedEventArgs)
        mNewId = 0
        ' Primer busca el id
        Dim myCmd As New OleDb.OleDbCommand("SELECT @@IDENTITY", mConexió)
        ' Recupera el nou codi
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(myCmd.ExecuteScalar())
            args.Row("PreCenId") = mNewId
        End If

    End Sub

    ''' <summary>
    ''' Inserts the current PreCenCodi and PreCenPreId as positional parameters and returns True
    ''' only if exactly one row was inserted. The new PreCenId is not fetched, so PreCenId keeps its
    ''' earlier value, and that earlier value is what the failure message shows.
    ''' </summary>
    Function Crear(Optional ByVal xClsComptabilitat As clsGwComptabilitat = Nothing,
                  Optional ByVal xId As String = Nothing,
                  Optional ByVal xConn As OleDbConnection = Nothing) As Boolean

        Dim myRes As Boolean
        Dim myTxt As String
        Dim mySQL As String
        Dim myConnection As System.Data.OleDb.OleDbConnection
        Dim myRowsAffected As Long

        myRes = False
        myTxt = ""
        Try

            ' xClsComptabilitat is needed only when no xConn is given; omitting both raises an
            ' error that the Catch turns into a False result.
            If IsNothing(xConn) Then
                myConnection = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                myConnection.Open()
            Else
                myConnection = xConn
            End If

            mySQL = "INSERT INTO PressupostCentres (PreCenCodi, PreCenPreId) VALUES (?, ?)"
            Dim myCommand As New System.Data.OleDb.OleDbCommand(mySQL, myConnection)
            myCommand.Parameters.AddWithValue("@PreCenCodi", PreCenCodi & "")
            myCommand.Parameters.AddWithValue("@PreCenPreId", PreCenPreId)
            myRowsAffected = myCommand.ExecuteNonQuery()

            If myRowsAffected = 1 Then
                myRes = True
            Else
                myTxt = Trad(111, "ATENCIÓ !!") & fCR(1) &
                   Trad("No s'ha pogut crear el centre: {ES}No se ha podido crear el centro: ") & PreCenId
                MsgBox(myTxt, 48)
                myRes = False
            End If

            ' The connection is closed and disposed here whether it was opened above or passed in
            ' as xConn.
            myConnection.Close()
            myConnection.Dispose()

        Catch ex As Exception
            MsgBox("ERROR clsGwPressupostCentre.Crear " & fCR(2) & ex.Message, 48)
        End Try

        Crear = myRes

    End Function

    ''' <summary>
    ''' Shows frmPressupostPartidesFitxaX as a modal dialog with an empty, editable txtPreCodi.
    ''' After the dialog closes, it returns the shared pbTriat in upper case with spaces and hyphens
    ''' removed; for example, "ab-12 c" becomes "AB12C".
    ''' </summary>
    Function EntraImportNou() As String
        Dim myFrm As New frmPressupostPartidesFitxaX
        EntraImportNou = ""
        ' pbTriat is cleared first, so if the dialog leaves it unset, the result is an empty
        ' string.
        pbTriat = ""
        With myFrm
            .txtPreCodi.Text = ""
            .txtPreCodi.ReadOnly = False
        End With
        myFrm.ShowDialog()
        EntraImportNou = Replace(UCase(pbTriat), " ", "")
        EntraImportNou = Replace(EntraImportNou, "-", "")
    End Function


End Class
