' Maps one row of the VencimPaga table to public fields and loads, creates, updates and deletes
' such rows through OleDb, using connection strings from a clsGwComptabilitat object. Carregar and
' BuscarPerCompteControlImportSit call Buidar first and then copy the first matching row, so on no
' match or on error the object stays empty or partly filled. CrearNouRegistre inserts a
' placeholder row and only returns its new id, which OnRowUpdated obtains through @@IDENTITY.
' VenPagId must be set to that id before Desar writes the fields back. Errors are reported in
' message boxes, not thrown.
Imports System.Data.OleDb

Public Class clsGwVencimPaga
    ''' <summary>
    ''' Key of the loaded row. 0 means nothing is loaded, and in that state Desar writes nothing and
    ''' returns False.
    ''' </summary>
    Public VenPagId As Long
    ''' <summary>
    ''' Dates with no value hold pbDataBuida in memory. They are read through NullToDataBuida and
    ''' saved through DataBuidaToNull, so that value and a database NULL stand for each other.
    ''' </summary>
    Public VenPagData As Date
    Public VenPagVenciment As Date
    Public VenPagProveidor As String
    Public VenPagBanc As String
    Public VenPagImport As Double
    Public VenPagDivisa As String
    Public VenPagImportDivisa As Double
    Public VenPagControl As String
    Public VenPagRefDocument As String
    Public VenPagSituació As String
    Public VenPagDataSituació As Date
    Public VenPagObservacions As String
    ''' <summary>
    ''' A NULL in the database is read as 0 through NullToZero.
    ''' </summary>
    Public VenPagAsdIdDet As Long
    Public VenPagFormaPaga As String
    '
    Public ComDescripció As String
    ''' <summary>
    ''' This and ComDescripció are filled only by Carregar, from the joined Comptes row. Desar never
    ''' writes them.
    ''' </summary>
    Public ComNif As String
    '
    Public ClsComptabilitat As New clsGwComptabilitat
    '
    Public Sub Buidar()
        ' Resets every field except ClsComptabilitat, which keeps whatever object was last
        ' assigned.
        VenPagId = 0
        VenPagData = pbDataBuida
        VenPagVenciment = pbDataBuida
        VenPagProveidor = ""
        VenPagBanc = ""
        VenPagFormaPaga = ""
        VenPagImport = 0
        VenPagDivisa = ""
        VenPagImportDivisa = 0
        VenPagControl = ""
        VenPagRefDocument = ""
        VenPagSituació = ""
        VenPagDataSituació = pbDataBuida
        VenPagObservacions = ""
        VenPagAsdIdDet = 0
        '
        ComDescripció = ""
        ComNif = ""
    End Sub
    ''' <summary>
    ''' Finds a record by situation, supplier account, control text and exact amount. Only the first
    ''' row is copied, and since the query has no ORDER BY, which row comes first among several
    ''' matches is not defined. Unlike Carregar, it neither stores xClsComptabilitat nor fills the
    ''' Comptes fields.
    ''' </summary>
    Public Sub BuscarPerCompteControlImportSit(xClsComptabilitat As clsGwComptabilitat, xCompte As String, xControl As String, xImport As Double, xSituació As String)
        Buidar()
        Try
            Dim mConn As New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            Dim mRow As DataRow
            Dim mSQL As String
            '
            mConn.Open()
            '
            mSQL = "Select * From VencimPaga Where UCase(VenPagSituació & '') = ?"
            ' In the line above, the stored situation goes through & '' before UCase, so a NULL
            ' compares as an empty string. Because only the stored side is upper-cased, xSituació
            ' must already be upper case to match, and an empty xSituació also matches rows whose
            ' situation is NULL.
            mSQL = mSQL & " And VenPagProveidor = ?"
            mSQL = mSQL & " And VenPagControl = ?"
            ' The amount is put into the SQL text through aSqlPunt rather than as a parameter. The
            ' comparison is exact equality on a Double, so the stored value must match xImport
            ' exactly.
            mSQL = mSQL & " And VenPagImport = " & aSqlPunt(xImport)
            Dim mDataAdapter1 As New OleDb.OleDbDataAdapter(mSQL, mConn)
            ' OleDb binds ? placeholders by position, not by name, so these three AddWithValue
            ' calls must stay in the same order as the placeholders: situation, supplier, control.
            mDataAdapter1.SelectCommand.Parameters.AddWithValue("?", xSituació & "")
            mDataAdapter1.SelectCommand.Parameters.AddWithValue("?", xCompte & "")
            mDataAdapter1.SelectCommand.Parameters.AddWithValue("?", xControl & "")
            Dim mDataTable As New DataTable
            mDataAdapter1.Fill(mDataTable)
            If mDataTable.Rows.Count > 0 Then
                mRow = mDataTable.Rows(0)
                If mRow IsNot Nothing Then
                    With mRow
                        ' The id and the two amount columns are assigned without null conversion.
                        ' A NULL in any of them raises an exception, which lands in the Catch and
                        ' leaves the fields set up to that point.
                        VenPagId = .Item("VenPagId")
                        VenPagData = NullToDataBuida(.Item("VenPagData"))
                        VenPagVenciment = NullToDataBuida(.Item("VenPagVenciment"))
                        VenPagProveidor = .Item("VenPagProveidor") & ""
                        VenPagBanc = .Item("VenPagBanc") & ""
                        VenPagFormaPaga = .Item("VenPagFormaPaga") & ""
                        VenPagImport = .Item("VenPagImport")
                        VenPagDivisa = .Item("VenPagDivisa") & ""
                        VenPagImportDivisa = .Item("VenPagImportDivisa")
                        VenPagControl = .Item("VenPagControl") & ""
                        VenPagRefDocument = .Item("VenPagRefDocument") & ""
                        VenPagSituació = .Item("VenPagSituació") & ""
                        VenPagDataSituació = NullToDataBuida(.Item("VenPagDataSituació"))
                        VenPagObservacions = .Item("VenPagObservacions") & ""
                        VenPagAsdIdDet = NullToZero(.Item("VenPagAsdIdDet"))
                    End With
                End If
            End If
            mDataTable.Dispose()
            mDataAdapter1.Dispose()
            mConn.Close() : mConn.Dispose()
        Catch ex As Exception
            ' The message repeats the search arguments, with the amount formatted as 0.00, so the
            ' failing lookup can be identified.
            MsgBox("clsGwVencimPaga.BuscarPerCompteControlImportSit" & fCR(2) & xCompte & "   " & xControl & "    " & Format(xImport, "0.00") & "    " & xSituació & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the record with key xId and stores xClsComptabilitat for later calls. When xId is 0
    ''' the object is left empty without touching the database.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long)
        Buidar()
        Try
            ClsComptabilitat = xClsComptabilitat
            If xId <> 0 Then
                Using mConn As New OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
                Dim mRow As DataRow
                Dim mSQL As String
                '
                mConn.Open()
                '
                mSQL = "SELECT VencimPaga.*, Comptes.ComDescripció, Comptes.ComNif FROM VencimPaga LEFT JOIN Comptes ON VencimPaga.VenPagProveidor = Comptes.ComCodi Where VenPagId = " & xId
                Dim mDataAdapter1 As New OleDb.OleDbDataAdapter(mSQL, mConn)
                Dim mDataTable As New DataTable
                mDataAdapter1.Fill(mDataTable)
                If mDataTable.Rows.Count > 0 Then
                    mRow = mDataTable.Rows(0)
                    If mRow IsNot Nothing Then
                        With mRow
                            VenPagId = .Item("VenPagId")
                            VenPagData = NullToDataBuida(.Item("VenPagData"))
                            VenPagVenciment = NullToDataBuida(.Item("VenPagVenciment"))
                            VenPagProveidor = .Item("VenPagProveidor") & ""
                            VenPagBanc = .Item("VenPagBanc") & ""
                            VenPagFormaPaga = .Item("VenPagFormaPaga") & ""
                            VenPagImport = .Item("VenPagImport")
                            VenPagDivisa = .Item("VenPagDivisa") & ""
                            VenPagImportDivisa = .Item("VenPagImportDivisa")
                            VenPagControl = .Item("VenPagControl") & ""
                            VenPagRefDocument = .Item("VenPagRefDocument") & ""
                            VenPagSituació = .Item("VenPagSituació") & ""
                            VenPagDataSituació = NullToDataBuida(.Item("VenPagDataSituació"))
                            VenPagObservacions = .Item("VenPagObservacions") & ""
                            VenPagAsdIdDet = NullToZero(.Item("VenPagAsdIdDet"))
                            ComDescripció = .Item("ComDescripció") & ""
                            ComNif = .Item("ComNif") & ""
                        End With
                    End If
                End If
                mDataTable.Dispose()
                mDataAdapter1.Dispose()
                mConn.Close() : mConn.Dispose()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR clsGwVencimPaga.Carregar " & fCR(2) & fCR(1) & ex.Message)
        End Try
    End Sub

    '******************************************************************************
    ' Nom:	    CrearNouRegistre
    ' Objecte:	Creació d'un nou registre amb els valors per defecte
    '
    ' Data:		22.06.2016
    '
    '******************************************************************************
    Private Shared mConn As OleDbConnection
    ''' <summary>
    ''' Both Shared fields pass the open connection and the new id between CrearNouRegistre and the
    ''' Shared handler OnRowUpdated. Being Shared, they are common to every instance of the class.
    ''' </summary>
    Private Shared mNewId As Long
    ''' <summary>
    ''' Returns the id of a newly inserted row, or 0 if anything fails. The object's own fields,
    ''' including VenPagId, are not changed.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long
        Dim mResultatId As Long = 0
        Try
            ClsComptabilitat = xClsComptabilitat
            Dim mRow As DataRow
            Dim mPrimaryKeyColumn(0) As DataColumn
            Dim mSql As String
            '
            mConn = New OleDbConnection(ClsComptabilitat.CadenaConnexió)
            mConn.Open()
            '
            mSql = "Select VenPagId From VencimPaga Order By VenPagId"
            Dim mDataAdapter As New OleDbDataAdapter(mSql, mConn)
            ' The insert has no parameters, so the blank DataRow's values are ignored and only
            ' VenPagImport = 0 is written. All other columns take their database defaults.
            mDataAdapter.InsertCommand = New OleDbCommand("INSERT INTO VencimPaga (VenPagImport) Values(0)", mConn)
            Dim mDataTable As New DataTable
            mDataAdapter.Fill(mDataTable)
            '
            '   Creem un nou registre
            '
            mRow = mDataTable.NewRow
            mDataTable.Rows.Add(mRow)
            '
            AddHandler mDataAdapter.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            mDataAdapter.Update(mDataTable)
            mResultatId = mNewId
            '
            mConn.Close()
            '
        Catch ex As Exception
            ' On failure mResultatId is still 0, and that is what the function returns.
            MessageBox.Show("ERROR clsGwVencimPaga.CrearNouRegistre " & fCR(1) & fCR(2) & ex.Message)
        End Try
        '
        Return mResultatId
    End Function

    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDbRowUpdatedEventArgs)
        mNewId = 0
        Dim mCmd As New OleDbCommand("SELECT @@IDENTITY", mConn)
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(mCmd.ExecuteScalar())
            args.Row.Item("VenPagId") = mNewId
        End If
    End Sub


    '******************************************************************************
    ' Nom:	    Desar
    ' Objecte:	Modificament d'un registre existent
    '******************************************************************************
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        ' Writes the fields over the row whose key is VenPagId. Returns True only when that row
        ' exists and Update succeeds. A zero id or a missing row returns False with no message.
        Dim mResultat As Boolean = False
        Try
            ClsComptabilitat = xClsComptabilitat
            If VenPagId <> 0 Then
                Dim mRow As DataRow
                Dim mPrimaryKeyColumn(0) As DataColumn
                Dim mSql As String
                '
                Using mConn As New OleDbConnection(ClsComptabilitat.CadenaConnexió)
                mConn.Open()
                mSql = "Select * From VencimPaga Where VenPagId = " & VenPagId
                Dim mDataAdapter As New OleDbDataAdapter(mSql, mConn)
                ' OleDbCommandBuilder builds the UPDATE statement from the key information of the
                ' single-table SELECT above. It therefore depends on VenPagId being a key column
                ' of VencimPaga.
                Dim mUpdateCmd As New OleDbCommandBuilder(mDataAdapter)
                mDataAdapter.UpdateCommand = mUpdateCmd.GetUpdateCommand()
                Dim mDataTable As New DataTable
                '
                mDataAdapter.Fill(mDataTable)
                If mDataTable.Rows.Count > 0 Then
                    mRow = mDataTable.Rows(0)
                    If mRow IsNot Nothing Then
                        With mRow
                            .Item("VenPagData") = DataBuidaToNull(VenPagData)
                            .Item("VenPagVenciment") = DataBuidaToNull(VenPagVenciment)
                            ' Text fields are trimmed and then cut to their column sizes before
                            ' saving: supplier 9, bank 4, currency 3, control and reference 60,
                            ' situation 2, notes 100. For example, "  4000123456  " becomes
                            ' "400012345". The payment form is cut to 2 characters without
                            ' trimming.
                            .Item("VenPagProveidor") = Left(Trim(VenPagProveidor), 9)
                            .Item("VenPagBanc") = Left(Trim(VenPagBanc), 4)
                            .Item("VenPagFormaPaga") = Left(VenPagFormaPaga, 2)
                            .Item("VenPagImport") = VenPagImport
                            .Item("VenPagDivisa") = Left(Trim(VenPagDivisa), 3)
                            .Item("VenPagImportDivisa") = VenPagImportDivisa
                            .Item("VenPagControl") = Left(Trim(VenPagControl), 60)
                            .Item("VenPagRefDocument") = Left(Trim(VenPagRefDocument), 60)
                            .Item("VenPagSituació") = Left(Trim(VenPagSituació), 2)
                            .Item("VenPagDataSituació") = DataBuidaToNull(VenPagDataSituació)
                            .Item("VenPagObservacions") = Left(Trim(VenPagObservacions), 100)
                            .Item("VenPagAsdIdDet") = VenPagAsdIdDet
                        End With
                        ' Update sends only the columns this adapter sees as changed, through the
                        ' generated UPDATE command.
                        mDataAdapter.Update(mDataTable)
                        mDataTable.AcceptChanges()
                        mResultat = True
                        '
                    End If
                    ' These explicit disposals run only when the row was found. Otherwise the
                    ' Using block still closes the connection.
                    mDataTable.Dispose()
                    mDataAdapter.Dispose()
                    mConn.Close() : mConn.Dispose()
                    '
                End If
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR clsGwVencimPaga.Desar " & fCR(1) & fCR(2) & ex.Message)
        End Try
        '
        Return mResultat
    End Function

    ''' <summary>
    ''' Deletes the record with key xVenPagId. When xConn is given, the delete runs on that
    ''' connection, which must already be open and is left open. Without it, the method opens its
    ''' own connection and closes it in the Finally block.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, xVenPagId As Long, Optional xConn As OleDbConnection = Nothing) As Boolean
        Dim mResultat As Boolean = False
        Try
            Dim mConn As OleDbConnection
            Dim mCommand As OleDbCommand
            Dim mAffectedRows As Long = 0
            Dim mSQL As String
            '
            If xVenPagId <> 0 Then
                If IsNothing(xConn) Then
                    mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió) : mConn.Open()
                Else
                    mConn = xConn
                End If
                '
                mSQL = "Delete From VencimPaga Where VenPagId = " & xVenPagId
                mCommand = New OleDbCommand(mSQL, mConn)
                Try
                    mAffectedRows = mCommand.ExecuteNonQuery()
                Finally
                    ' Closes the connection only when this method opened it, whether or not the
                    ' delete succeeded.
                    If IsNothing(xConn) Then : mConn.Close() : mConn.Dispose() : End If
                End Try
            End If
            '
            If mAffectedRows = 0 Then
                ' This message also appears when xVenPagId is 0, because the delete is skipped and
                ' the affected-row count stays 0. The function returns True only when at least one
                ' row was removed.
                MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut eliminar el registre Id={ES}No ha se ha podido eliminar el registro Id=") & xVenPagId & fCR(1), MsgBoxStyle.Exclamation)
            Else
                mResultat = True
            End If
        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut eliminar correctament el registre Id={ES}No ha se ha podido eliminar correctamente el registro Id=") & xVenPagId & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        '
        Return mResultat
    End Function

End Class
