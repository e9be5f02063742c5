''' <summary>
''' Stores balance-sheet layouts in an OleDb database: clsGwEstruBalCap holds a layout header,
''' clsGwEstruBalDet holds one numbered line of a layout, and a CheckedListBox subclass changes how
''' vertical scrolling behaves. Each data method takes a clsGwComptabilitat for its connection
''' strings and an xCostos flag. That flag switches to twin tables whose table and column names
''' carry an extra C. Loads clear the public fields with Buidar and then fill them from the first
''' matching row, while saves build SQL from those fields, so callers must set the fields first.
''' Failures show a message box instead of throwing. Line ids come from the database identity,
''' whereas header ids are chosen by the caller.
''' </summary>
Public Class clsGwEstruBalCap

    Public EstrCapId As Integer           'Código único de la estructura
    Public EstrCapDescripció As String    'Descripción de la estructura   

    ''' <summary>
    ''' Resets both fields to zero and empty text. Carregar calls this first, so an id of 0 or a
    ''' missing row leaves the object blank instead of keeping the previous record.
    ''' </summary>
    Public Sub Buidar()

        EstrCapId = 0
        EstrCapDescripció = ""

    End Sub

    ''' <summary>
    ''' Loads the header with id xId through the read-only connection string. With xCostos, the C
    ''' table's columns are aliased back to EstrCapId and EstrCapDescripció, so one block of
    ''' row-reading code serves both tables.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Integer, xCostos As Boolean)

        ' Declared outside the Try so the Catch can dispose a connection that was opened before
        ' the failure.
        Dim oConnection As OleDb.OleDbConnection = Nothing

        Try
            Dim oTable As DataTable
            Dim oDataAdapter As OleDb.OleDbDataAdapter
            Dim oDataRow As DataRow
            Dim SQL As String

            Buidar()

            ' An id of 0 stands for no record: no connection is opened and the fields stay blank.
            If xId = 0 Then Exit Sub

            oConnection = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            oConnection.Open()

            If xCostos Then
                SQL = "SELECT EstrCapCId as EstrCapId, EstrCapCDescripció As EstrCapDescripció FROM EstruBalCapC WHERE EstrCapCId = " & xId
            Else
                SQL = "Select * FROM EstruBalCap WHERE EstrCapId = " & xId
            End If

            oDataAdapter = New OleDb.OleDbDataAdapter(SQL, oConnection)
            oTable = New DataTable
            oDataAdapter.Fill(oTable)

            ' No matching row is not treated as an error; the fields keep the blank values set by
            ' Buidar.
            If oTable.Rows.Count > 0 Then

                oDataRow = oTable.Rows(0)

                With oDataRow

                    ' The id goes through NullToZero, and appending "" turns a null description
                    ' into empty text.
                    EstrCapId = NullToZero(.Item("EstrCapId"))
                    EstrCapDescripció = .Item("EstrCapDescripció") & ""

                End With

            End If

            oTable.Dispose()
            oDataAdapter.Dispose()

            oConnection.Close()
            oConnection.Dispose()

        Catch ex As Exception
            ' The message includes the requested id and the Camí path of the accounting object,
            ' followed by the exception text.
            MessageBox.Show("Error clsGwEstruBalCap.Carregar (EstrCapId =  " & xId & " " & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message)
            If oConnection IsNot Nothing Then oConnection.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Inserts the current fields as a new header row using the caller-chosen EstrCapId, so that
    ''' field must hold an unused id. Returns True only when exactly one row is inserted. An
    ''' exception shows the id, the path and the error text, and leaves the result False.
    ''' </summary>
    Public Function Crear(xClsComptabilitat As clsGwComptabilitat, xCostos As Boolean) As Boolean

        Dim blnRetorn As Boolean = False

        Try

            Dim oConnection As OleDb.OleDbConnection
            Dim oDataAdapter As OleDb.OleDbDataAdapter
            Dim oInsertCommand As OleDb.OleDbCommand
            Dim lngResult As Long
            Dim SQL As String
            Dim strMsq As String = ""

            If xCostos Then
                SQL = "INSERT INTO EstruBalCapC (EstrCapCId, EstrCapCDescripció) " &
                                      "VALUES (" & aSqlString(EstrCapId, False) & ", " &
                                                    aSqlString(EstrCapDescripció, False) & ")"
            Else
                SQL = "INSERT INTO EstruBalCap (EstrCapId, EstrCapDescripció) " &
                                      "VALUES (" & aSqlString(EstrCapId, False) & ", " &
                                                    aSqlString(EstrCapDescripció, False) & ")"
            End If

            ' Writing uses CadenaConnexió, unlike the loads, which use the read-only string.
            oConnection = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            oConnection.Open()

            oDataAdapter = New OleDb.OleDbDataAdapter
            oInsertCommand = New OleDb.OleDbCommand(SQL, oConnection)

            ' The adapter only carries the command; ExecuteNonQuery runs it directly, without Fill
            ' or Update.
            oDataAdapter.InsertCommand = oInsertCommand
            lngResult = oDataAdapter.InsertCommand.ExecuteNonQuery

            ' Any count other than one is reported with the id and description and gives False.
            If lngResult = 1 Then
                blnRetorn = True
            Else
                strMsq = Trad(111, "ATENCIÓ !!") & fCR(1) &
                         Trad("No s'ha pogut crear l'estructura: {ES}" &
                              "No se ha podido crear la estructura: ") _
                         & EstrCapId & " - " & EstrCapDescripció
                MsgBox(strMsq, vbExclamation)
                blnRetorn = False
            End If

            oDataAdapter.Dispose()
            oConnection.Close()
            oConnection.Dispose()

        Catch ex As Exception
            MsgBox("clsGwEstruBalCap.Crear" & fCR(1) &
                   "(EstrCapId = " & EstrCapId & " " & EstrCapDescripció & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message)
        End Try

        Return blnRetorn

    End Function
    ''' <summary>
    ''' Rewrites the header row whose id is xIdVell, so the key itself can change: with xIdVell 4
    ''' and EstrCapId 7, row 4 becomes row 7. The description is cut to its first 30 characters
    ''' before it is sent.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat, xIdVell As Integer, xCostos As Boolean) As Boolean

        Dim blnRetorn As Boolean = False
        Dim strMsq As String

        Try

            Dim oConnection As OleDb.OleDbConnection
            Dim oUpdateCommand As OleDb.OleDbCommand
            Dim SQL As String
            Dim lngResult As Long

            If xCostos Then
                SQL = "UPDATE EstruBalCapC SET  " &
                        "  EstrCapCId         = " & aSqlPunt(EstrCapId) &
                            ", EstrCapCDescripció = " & aSqlString(Left(EstrCapDescripció, 30), False) &
                               " Where EstrCapCId = " & aSqlPunt(xIdVell)
            Else
                SQL = "UPDATE EstruBalCap SET  " &
                        "  EstrCapId         = " & aSqlPunt(EstrCapId) &
                            ", EstrCapDescripció = " & aSqlString(Left(EstrCapDescripció, 30), False) &
                               " Where EstrCapId = " & aSqlPunt(xIdVell)
            End If

            oConnection = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            oConnection.Open()

            oUpdateCommand = New OleDb.OleDbCommand(SQL, oConnection)

            lngResult = oUpdateCommand.ExecuteNonQuery       ' retorna número de registres desats

            ' Zero changed rows, for example when no row has id xIdVell, shows a warning and gives
            ' False.
            If lngResult = 1 Then
                blnRetorn = True
            Else
                strMsq = "ERROR clsGwEstruBalDet.Desar (EstrDetId =  " & EstrCapId & " " & fCR(2) & xClsComptabilitat.Camí
                MsgBox(strMsq, vbExclamation)
                blnRetorn = False
            End If

            oConnection.Close()
            oConnection.Dispose()

        Catch ex As Exception
            strMsq = "ERROR clsGwEstruBalDet.Desar (EstrDetId =  " & EstrCapId & " " & fCR(2) & xClsComptabilitat.Camí & fCR(2) & ex.Message
            MsgBox(strMsq, vbExclamation)
        End Try

        Return blnRetorn

    End Function
    ''' <summary>
    ''' Deletes the header with id xId from the table chosen by xCostos. Only this header table is
    ''' touched here. When xConn is given, that open connection is used and left open; otherwise a
    ''' connection is opened and closed inside the call.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, xId As Long, xCostos As Boolean, Optional xConn As OleDb.OleDbConnection = Nothing) As Boolean

        Dim blnRetorn As Boolean = False

        Try

            Dim oConnection As OleDb.OleDbConnection

            Dim oCommand As OleDb.OleDbCommand
            Dim strSQL As String
            Dim lngResult As Long = 0

            ' An id of 0 runs no command, so lngResult stays 0 and the check below reports that
            ' nothing was deleted.
            If xId = 0 Then

            Else

                If IsNothing(xConn) Then
                    oConnection = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    oConnection.Open()
                Else
                    oConnection = xConn
                End If

                If xCostos Then
                    strSQL = "Delete From EstruBalCapC Where EstrCapCId = " & xId
                Else
                    strSQL = "Delete From EstruBalCap Where EstrCapId = " & xId
                End If
                oCommand = New OleDb.OleDbCommand(strSQL, oConnection)
                lngResult = oCommand.ExecuteNonQuery

                If IsNothing(xConn) Then
                    oConnection.Close()
                    oConnection.Dispose()
                End If

            End If

            ' Zero covers both an id of 0 and an id with no row; either case shows the warning and
            ' returns False.
            If lngResult = 0 Then
                MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) &
                       Trad("No s'ha pogut eliminar l'estructura {ES}" &
                            "No ha se ha podido eliminar la estructura") _
                       & fCR(1) &
                       xId, vbExclamation)
            Else
                blnRetorn = True
            End If

        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) &
                   Trad("No s'ha pogut eliminar correctament el registre Id={ES}" &
                        "No ha se ha podido eliminar correctamente el registro Id=") _
                   & xId _
                   & fCR(2) & ex.Message,
                   vbExclamation)
        End Try

        Return blnRetorn

    End Function
    ''' <summary>
    ''' Returns the highest header id in the chosen table, or -1 when the query throws. When xConn
    ''' is given, the caller's connection is used and stays open.
    ''' </summary>
    Public Function UltimId(xClsComptabilitat As clsGwComptabilitat, xCostos As Boolean, Optional xConn As OleDb.OleDbConnection = Nothing) As Long

        Dim lngRetorn As Long = -1
        Dim oConnection As New OleDb.OleDbConnection()

        Try

            Dim oCommand As OleDb.OleDbCommand

            If IsNothing(xConn) Then
                oConnection = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                oConnection.Open()
            Else
                oConnection = xConn
            End If

            If xCostos Then
                oCommand = New OleDb.OleDbCommand("Select Max(EstrCapCId) FROM EstruBalCapC", oConnection)
            Else
                oCommand = New OleDb.OleDbCommand("Select Max(EstrCapId) FROM EstruBalCap", oConnection)
            End If
            ' Max over an empty table gives a database null, which passes through NullToZero
            ' before being returned.
            lngRetorn = NullToZero(oCommand.ExecuteScalar)

            If IsNothing(xConn) Then
                oConnection.Close()
                oConnection.Dispose()
            End If

        Catch ex As Exception
            MsgBox("ERROR   clsGwEstruBalCap_UltimId" & fCR(2) & ex.Message, vbExclamation)
        End Try

        Return lngRetorn

    End Function
    Public Function UltimEstrDetLínia(xClsComptabilitat As clsGwComptabilitat, xCostos As Boolean, Optional xConn As OleDb.OleDbConnection = Nothing) As Integer

        Dim intRetorn As Integer = -1
        Dim oConnection As New OleDb.OleDbConnection()

        Try

            Dim oCommand As OleDb.OleDbCommand

            If IsNothing(xConn) Then
                oConnection = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                oConnection.Open()
            Else
                oConnection = xConn
            End If

            If xCostos Then
                oCommand = New OleDb.OleDbCommand("Select Max(EstrDetCLínia) FROM EstruBalDetC " &
                                                  "WHERE EstrDetCBalanç = " & EstrCapId, oConnection)
            Else
                oCommand = New OleDb.OleDbCommand("Select Max(EstrDetLínia) FROM EstruBalDet " &
                                                  "WHERE EstrDetBalanç = " & EstrCapId, oConnection)
            End If
            ' The Max result passes through NullToZero and is stored in an Integer.
            intRetorn = NullToZero(oCommand.ExecuteScalar)

            If IsNothing(xConn) Then
                oConnection.Close()
                oConnection.Dispose()
            End If

        Catch ex As Exception
            MsgBox("ERROR   clsGwEstruBalCap_UltimEstrDetLínia" & fCR(2) & ex.Message, vbExclamation)
        End Try

        Return intRetorn

    End Function

End Class

''' <summary>
''' Represents one line of a balance layout, tied to its header by EstrDetBalanç and ordered by
''' EstrDetLínia. The shared fields pass the connection, the table choice and the new id from
''' CrearNouRegistre to the shared OnRowUpdated handler. Because every instance shares them, one
''' creation must finish before another starts.
''' </summary>
Public Class clsGwEstruBalDet

    Public EstrDetId As Long        'Código automático de la linia
    Public EstrDetBalanç As Long 'Código del balance de situación al que pertenece
    Public EstrDetLínia As Integer 'Número de línia del registro
    ''' <summary>
    ''' Desar stores only the first 3 characters of this value.
    ''' </summary>
    Public EstrDetTipus As String     'Tipus de linia: Capçalera, Titol, Grup, Subtotal, Total, Detall (puede ser un subcuenta con importe) Detall de cuenta puede ser cargo, abono ó saldo, dependiendo de la cuenta y del signo de la misma
    ''' <summary>
    ''' Desar stores only the first 9 characters.
    ''' </summary>
    Public EstrDetCompte As String    'Código de la cuenta del plan contable a asocioar a la línia de balance
    ''' <summary>
    ''' Desar stores only the first 40 characters.
    ''' </summary>
    Public EstrDetDescripció As String    'Descripción de la línea, si se trata de una cuenta se recoje el literal de la misma. Si se trata de un título, subtotal o total se recoje allí la descripción de uso
    Public EstrDetImport As Double 'Si es un total, una suma de subtotales, un grupo o un subtotal, es el resultado total, subtotal o grupo. Si se trata de una linia con una cuenta en el medio, es el saldo de la cuenta.
    ''' <summary>
    ''' Desar stores only the first 5 characters.
    ''' </summary>
    Public EstrDetFormat As String 'Formato de presentación del importe

    ''' <summary>
    ''' Holds the connection of the creation in progress. OnRowUpdated asks it for the identity, so
    ''' it must be the same connection that ran the insert.
    ''' </summary>
    Private Shared mConn As OleDb.OleDbConnection
    ''' <summary>
    ''' Holds the identity read by OnRowUpdated, which CrearNouRegistre returns as its result.
    ''' </summary>
    Private Shared mNewId As Long
    ''' <summary>
    ''' Holds the table choice of the creation in progress, which tells OnRowUpdated which id column
    ''' to fill.
    ''' </summary>
    Private Shared mCostos As Boolean

    ''' <summary>
    ''' Clears every field to zero or empty text. Carregar calls this first, so an id of 0 or a
    ''' missing row leaves a blank line object.
    ''' </summary>
    Public Sub Buidar()

        Try
            EstrDetId = 0
            EstrDetBalanç = 0
            EstrDetLínia = 0
            EstrDetTipus = ""
            EstrDetCompte = ""
            EstrDetDescripció = ""
            EstrDetImport = 0
            EstrDetFormat = ""

        Catch ex As Exception
            MsgBox("ERROR clsGwEstruBalDet.Buidar" & fCR(2) & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The C table's columns are aliased to the plain names, so the same row-reading code below
    ''' fills the fields from either table.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long, xCostos As Boolean)

        ' --- Carregar un registre amb el valor de la clau en el paràmetre xId
        ' --- El paràmetre xCostos indica el prefix de les taules afectades
        Try
            Dim oTable As DataTable
            Dim oDataAdapter As OleDb.OleDbDataAdapter
            Dim oDataRow As DataRow
            Dim SQL As String

            Buidar()

            ' An id of 0 returns with all fields blank and opens no connection.
            If xId = 0 Then Exit Sub

            Dim oConnection As New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            oConnection.Open()

            If xCostos Then
                SQL = "SELECT EstrDetCId      as EstrDetId,  " &
                              "EstrDetCBalanç  as EstrDetBalanç,  " &
                              "EstrDetCLínia   as EstrDetLínia,  " &
                              "EstrDetCTipus   as EstrDetTipus,  " &
                              "EstrDetCCompte  as EstrDetCompte,  " &
                              "EstrDetCDescripció as EstrDetDescripció,  " &
                              "EstrDetCImport  as EstrDetImport,  " &
                              "EstrDetCFormat  as EstrDetFormat " &
                      "FROM EstruBalDetC WHERE EstrDetCId = " & xId
            Else
                SQL = "SELECT * FROM EstruBalDet WHERE EstrDetId = " & xId
            End If

            oDataAdapter = New OleDb.OleDbDataAdapter(SQL, oConnection)
            oTable = New DataTable
            oDataAdapter.Fill(oTable)

            ' When no row matches, the fields keep the blank values set by Buidar.
            If oTable.Rows.Count > 0 Then

                oDataRow = oTable.Rows(0)

                With oDataRow

                    ' Numeric columns go through NullToZero, and text columns have "" appended so
                    ' that a null becomes empty text.
                    EstrDetId = NullToZero(.Item("EstrDetId"))
                    EstrDetBalanç = NullToZero(.Item("EstrDetBalanç"))
                    EstrDetLínia = NullToZero(.Item("EstrDetLínia"))
                    EstrDetTipus = .Item("EstrDetTipus") & ""
                    EstrDetCompte = .Item("EstrDetCompte") & ""
                    EstrDetDescripció = .Item("EstrDetDescripció") & ""
                    EstrDetImport = NullToZero(.Item("EstrDetImport"))
                    EstrDetFormat = .Item("EstrDetFormat") & ""

                End With

            End If

            oTable.Dispose()
            oDataAdapter.Dispose()

            oConnection.Close()
            oConnection.Dispose()

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwEstruBalDet.Carregar (EstrCapId =  " & xId & " " & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Only EstrDetBalanç and EstrDetLínia are inserted; the other columns are written by a later
    ''' Desar. Desar matches on EstrDetId, so the returned id must be stored in that field before
    ''' calling it.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat, xCostos As Boolean, Optional xConn As OleDb.OleDbConnection = Nothing) As Long

        ' --- Crear un nou registre a l'arxiu Balance de Situació
        ' --- El paràmetre xCostos indica el prefix de les taules afectades
        ' --- Retorna el Id del nou registre creat o bé zero si no s'ha pogut crear
        Dim lngRetorn As Long = 0
        Dim oDataAdapter As OleDb.OleDbDataAdapter    'adaptador de datos usado en el método 
        Dim oDataTable As DataTable
        Dim oDataRow As DataRow
        Dim SQL As String

        Try

            ' The connection and table choice go into shared fields because the shared
            ' OnRowUpdated handler reads them.
            mConn = Nothing
            If IsNothing(xConn) Then
                mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                mConn.Open()
            Else
                mConn = xConn
            End If
            mCostos = xCostos

            If mCostos Then
                SQL = "Select EstrDetCId From EstruBalDetC Order By EstrDetCId"
            Else
                SQL = "Select EstrDetId From EstruBalDet Order By EstrDetId"
            End If
            ' The select gives the DataTable its id column; OnRowUpdated later writes the new id
            ' into that column.
            oDataAdapter = New OleDb.OleDbDataAdapter(SQL, mConn)

            If mCostos Then
                ' The insert text is built from the current field values rather than from row
                ' parameters, so the blank row added below only triggers it.
                oDataAdapter.InsertCommand = New OleDb.OleDbCommand("INSERT INTO EstruBalDetC " &
                                                          "(EstrDetCBalanç, EstrDetCLínia) " &
                                                          "Values(" & EstrDetBalanç & ", " &
                                                                EstrDetLínia & ")", mConn)
            Else
                oDataAdapter.InsertCommand = New OleDb.OleDbCommand("INSERT INTO EstruBalDet " &
                                                          "(EstrDetBalanç, EstrDetLínia) " &
                                                          "Values(" & EstrDetBalanç & ", " &
                                                                EstrDetLínia & ")", mConn)
            End If

            oDataTable = New DataTable
            oDataAdapter.Fill(oDataTable)

            ' One empty row in the Added state makes Update send exactly one insert and raise one
            ' RowUpdated event.
            oDataRow = oDataTable.NewRow
            oDataTable.Rows.Add(oDataRow)

            ' The handler is attached after Fill and before Update, so it sees only the insert. It
            ' is attached to this local adapter alone.
            AddHandler oDataAdapter.RowUpdated, AddressOf OnRowUpdated

            oDataAdapter.Update(oDataTable)
            ' Returns the identity that OnRowUpdated stored during Update.
            lngRetorn = mNewId

            If IsNothing(xConn) Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            MsgBox("ERROR clsGwEstruBalDet.CrearNouRegistre " &
                   fCR(2) & ex.Message, vbExclamation)
            ' Only a connection opened here is disposed; a connection passed in by the caller is
            ' left to the caller.
            If IsNothing(xConn) AndAlso mConn IsNot Nothing Then mConn.Dispose()
        End Try

        Return lngRetorn

    End Function
    Private Shared Sub OnRowUpdated(sender As Object, args As OleDb.OleDbRowUpdatedEventArgs)

        ' --- Recuperar l'últim Identity creat
        ' --- Funciona pq no hi ha afectat cap altre registre dins l'Adaptador mentres s'ha efectuat el Insert
        mNewId = 0
        ' The command is built on every event but executed only for inserts.
        Dim oCmd As New OleDb.OleDbCommand("SELECT @@IDENTITY", mConn)

        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(oCmd.ExecuteScalar)
            If mCostos Then
                args.Row("EstrDetCId") = mNewId
            Else
                args.Row("EstrDetId") = mNewId
            End If
        End If

    End Sub
    ''' <summary>
    ''' Overwrites every column except the id from the fields, matching on EstrDetId. Text is cut
    ''' with Left, so a 45-character description is stored as its first 40 characters. Numbers,
    ''' including the Double EstrDetImport, go through aSqlPunt.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat, xCostos As Boolean, Optional xConn As OleDb.OleDbConnection = Nothing) As Boolean

        ' --- Desar un REGISTRE modificat a l'arxiu BALANCE DE SITUACIÓ
        ' --- El paràmetre xCostos indica el prefix de les taules afectades
        ' --- Retorna True si tot ha anat bé
        Dim blnRetorn As Boolean = False
        Dim strMsq As String

        Try

            Dim oConnection As OleDb.OleDbConnection
            Dim oUpdateCommand As OleDb.OleDbCommand
            Dim SQL As String
            Dim lngResult As Long

            If xCostos Then

                SQL = "UPDATE EstruBalDetC SET  " &
                        "  EstrDetCBalanç     = " & aSqlPunt(EstrDetBalanç) &
                            ", EstrDetCLínia      = " & aSqlPunt(EstrDetLínia) &
                            ", EstrDetCTipus      = " & aSqlString(Left(EstrDetTipus, 3), False) &
                            ", EstrDetCCompte     = " & aSqlString(Left(EstrDetCompte, 9), False) &
                            ", EstrDetCDescripció = " & aSqlString(Left(EstrDetDescripció, 40), False) &
                            ", EstrDetCImport     = " & aSqlPunt(EstrDetImport) &
                            ", EstrDetCFormat     = " & aSqlString(Left(EstrDetFormat, 5), False) &
                               " Where EstrDetCId = " & aSqlPunt(EstrDetId)
            Else
                SQL = "UPDATE EstruBalDet SET  " &
                        "  EstrDetBalanç     = " & aSqlPunt(EstrDetBalanç) &
                            ", EstrDetLínia      = " & aSqlPunt(EstrDetLínia) &
                            ", EstrDetTipus      = " & aSqlString(Left(EstrDetTipus, 3), False) &
                            ", EstrDetCompte     = " & aSqlString(Left(EstrDetCompte, 9), False) &
                            ", EstrDetDescripció = " & aSqlString(Left(EstrDetDescripció, 40), False) &
                            ", EstrDetImport     = " & aSqlPunt(EstrDetImport) &
                            ", EstrDetFormat     = " & aSqlString(Left(EstrDetFormat, 5), False) &
                               " Where EstrDetId = " & aSqlPunt(EstrDetId)
            End If


            ' A connection passed in by the caller is used as is and left open; otherwise one is
            ' opened here and closed below.
            If IsNothing(xConn) Then
                oConnection = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                oConnection.Open()
            Else
                oConnection = xConn
            End If

            oUpdateCommand = New OleDb.OleDbCommand(SQL, oConnection)

            lngResult = oUpdateCommand.ExecuteNonQuery       ' retorna número de registres desats

            ' Zero changed rows, meaning no row has that EstrDetId, shows the error box and gives
            ' False.
            If lngResult = 1 Then
                blnRetorn = True
            Else
                strMsq = "ERROR clsGwEstruBalDet.Desar (EstrDetId =  " & EstrDetId & " " & fCR(2) & xClsComptabilitat.Camí
                MsgBox(strMsq, vbExclamation)
                blnRetorn = False
            End If

            If IsNothing(xConn) Then
                oConnection.Close()
                oConnection.Dispose()
            End If

        Catch ex As Exception
            strMsq = "ERROR clsGwEstruBalDet.Desar (EstrDetId =  " & EstrDetId & " " & fCR(2) & xClsComptabilitat.Camí & fCR(2) & ex.Message
            MsgBox(strMsq, vbExclamation)
        End Try

        Return blnRetorn

    End Function
    ''' <summary>
    ''' Follows the same pattern as the header's Eliminar: an id of 0 runs nothing and is reported
    ''' as not deleted, and a caller's xConn is used and left open.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, xId As Long, xCostos As Boolean, Optional xConn As OleDb.OleDbConnection = Nothing) As Boolean

        ' --- Eliminar un registre de l'arxiu Balance de Situació
        ' --- El paràmetre xCostos indica el prefix de les taules afectades
        ' --- Retorna True si tot ha anat bé
        Dim blnRetorn As Boolean = False

        Try

            Dim oConnection As OleDb.OleDbConnection

            Dim oCommand As OleDb.OleDbCommand
            Dim strSQL As String
            Dim lngResult As Long = 0

            If xId = 0 Then

            Else

                If IsNothing(xConn) Then
                    oConnection = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    oConnection.Open()
                Else
                    oConnection = xConn
                End If

                If xCostos Then
                    strSQL = "Delete From EstruBalDetC Where EstrDetCId = " & xId
                Else
                    strSQL = "Delete From EstruBalDet Where EstrDetId = " & xId
                End If
                oCommand = New OleDb.OleDbCommand(strSQL, oConnection)
                lngResult = oCommand.ExecuteNonQuery

                If IsNothing(xConn) Then
                    oConnection.Close()
                    oConnection.Dispose()
                End If

            End If

            ' Zero deleted rows covers both an id of 0 and an id that matches no row.
            If lngResult = 0 Then
                MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) &
                       Trad("No s'ha pogut eliminar el registre Id={ES}" &
                            "No ha se ha podido eliminar el registro Id=") _
                       & xId, vbExclamation)
            Else
                blnRetorn = True
            End If

        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) &
                   Trad("No s'ha pogut eliminar correctament el registre Id={ES}" &
                        "No ha se ha podido eliminar correctamente el registro Id=") _
                   & xId _
                   & fCR(2) & ex.Message,
                   vbExclamation)
        End Try

        Return blnRetorn

    End Function

End Class

''' <summary>
''' A CheckedListBox whose thumb dragging does not scroll the list; instead the item at fixedIndex
''' is checked and brought back to the top. Other scrolling reaches the base control as usual.
''' </summary>
Public Class clsGwFixedItemCheckedListBox
    Inherits CheckedListBox

    ''' <summary>
    ''' Index of the item held at the top; it is 0 and is never changed here. SetItemChecked needs
    ''' the list to contain that index.
    ''' </summary>
    Private fixedIndex As Integer = 0

    ' Handle setting the 0th indexed item as checked on scroll.
    Protected Overrides Sub WndProc(ByRef m As Message)

        Select Case m.Msg

            ' &H115 is WM_VSCROLL and &H20A is WM_MOUSEWHEEL. Both are caught here, but only a
            ' thumb-track scroll is handled differently.
            Case &H115, &H20A
                ' WM_VSCROLL with SB_THUMBTRACK: keep the fixed item on top
                If m.Msg = &H115 AndAlso (m.WParam.ToInt32 And 65535) = &H5 Then
                    ' The message is not passed on, so the base control never moves the list for
                    ' the thumb drag.
                    Me.UpdateTopItem()
                Else
                    ' Wheel messages and the other scroll codes, such as arrows and paging, reach
                    ' the base control unchanged.
                    MyBase.WndProc(m)
                End If

            Case Else
                MyBase.WndProc(m)
        End Select

    End Sub

    ''' <summary>
    ''' Acts only when the list has been scrolled away from fixedIndex. When that item is already on
    ''' top, nothing happens and its checked state is not forced.
    ''' </summary>
    Private Sub UpdateTopItem()

        If Me.TopIndex <> fixedIndex Then

            ' Like any SetItemChecked call, this raises the control's ItemCheck event.
            Me.SetItemChecked(fixedIndex, True)

            ' Set the top index back to the zeroth index. 
            ' This will automatically update the selected item.
            Me.TopIndex = fixedIndex
        End If

    End Sub

End Class
