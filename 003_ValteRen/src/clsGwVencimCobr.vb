''' <summary>
''' Classe per a guardar les dades d'un Venciment per Cobrar
''' </summary>
Public Class clsGwVencimCobr

    ''' <summary>
    ''' 0 means no record. Desar returns without touching the database when this is 0, and
    ''' BuscarPerCompteControlImportSit leaves it 0 when nothing matches.
    ''' </summary>
    Public VenCobId As Long
    Public VenCobData As Date
    Public VenCobVenciment As Date
    Public VenCobClient As String
    Public VenCobBanc As String
    Public VenCobImport As Double
    Public VenCobDivisa As String
    Public VenCobImportDivisa As Double
    Public VenCobControl As String
    Public VenCobSituació As String
    Public VenCobDataSituació As Date
    Public VenCobObservacions As String
    Public VenCobAsdIdDet As Long
    Public VenCobFormaPaga As String
    Public ClsComptabilitat As New clsGwComptabilitat
    ''' <summary>
    ''' These two are shared by every instance. CrearNouRegistre opens mConn, and OnRowUpdated uses
    ''' that same connection to write mNewId, which CrearNouRegistre then returns.
    ''' </summary>
    Private Shared mConn As OleDb.OleDbConnection
    Private Shared mNewId As Long

    ''' <summary>
    ''' Dates are reset to pbDataBuida rather than Nothing. Desar turns them back into database
    ''' values through DataBuidaToNull.
    ''' </summary>
    Public Sub Buidar()

        VenCobId = 0
        VenCobData = pbDataBuida
        VenCobVenciment = pbDataBuida
        VenCobClient = ""
        VenCobBanc = ""
        VenCobFormaPaga = ""
        VenCobImport = 0
        VenCobDivisa = ""
        VenCobImportDivisa = 0
        VenCobControl = ""
        VenCobSituació = ""
        VenCobDataSituació = pbDataBuida
        VenCobObservacions = ""
        VenCobAsdIdDet = 0

    End Sub

    ''' <summary>
    ''' Loads the first row whose situation, client, control and import match. With no match the
    ''' fields stay cleared, so callers can test VenCobId = 0. The query has no Order By, so when
    ''' several rows match, the database decides which one comes first.
    ''' </summary>
    Public Sub BuscarPerCompteControlImportSit(ByVal xComptabilitat As clsGwComptabilitat,
                                               ByVal xCompte As String,
                                               ByVal xControl As String,
                                               ByVal xImport As Double,
                                               ByVal xSituació As String)

        Buidar()

        Try
            Using conn As New OleDb.OleDbConnection(xComptabilitat.CadenaConnexióReadOnly)
            conn.Open()

            ' UCase applies only to the column, so the situation passed in must already be
            ' uppercase. For example, "pe" can never match, while "PE" can. Appending '' makes a
            ' Null situation compare as an empty string.
            Dim Str As String = "Select * From VencimCobr Where UCase(VenCobSituació & '') = ?"
            Str = Str & " And VenCobClient = ?"
            Str = Str & " And VenCobControl = ?"
            ' The import is written into the SQL as a literal through aSqlPunt; only the three ?
            ' markers are parameters.
            Str = Str & " And VenCobImport = " & aSqlPunt(xImport)

            Dim dad As New OleDb.OleDbDataAdapter(Str, conn)
            ' OleDb binds ? markers by position, not by name. These three AddWithValue calls must
            ' stay in the same order as the markers: situation, client, control. If(x, "") sends
            ' an empty string when an argument is Nothing.
            dad.SelectCommand.Parameters.AddWithValue("@Situacio", If(xSituació, ""))
            dad.SelectCommand.Parameters.AddWithValue("@Client", If(xCompte, ""))
            dad.SelectCommand.Parameters.AddWithValue("@Control", If(xControl, ""))
            Dim dt As New DataTable
            dad.Fill(dt)
            If dt.Rows.Count > 0 Then
                Dim DR As DataRow = dt.Rows(0)
                If DR Is Nothing = False Then
                    With DR
                        ' VenCobId and both import columns are assigned directly here, while
                        ' Carregar passes the imports through NullToZero. A Null there ends in the
                        ' Catch below.
                        VenCobId = .Item("VenCobId")
                        VenCobData = NullToDataBuida(.Item("VenCobData"))
                        VenCobVenciment = NullToDataBuida(.Item("VenCobVenciment"))
                        VenCobClient = .Item("VenCobClient") & ""
                        VenCobBanc = .Item("VenCobBanc") & ""
                        VenCobFormaPaga = .Item("VenCobFormaPaga") & ""
                        VenCobImport = .Item("VenCobImport")
                        VenCobDivisa = .Item("VenCobDivisa") & ""
                        VenCobImportDivisa = .Item("VenCobImportDivisa")
                        VenCobControl = .Item("VenCobControl") & ""
                        VenCobSituació = .Item("VenCobSituació") & ""
                        VenCobDataSituació = NullToDataBuida(.Item("VenCobDataSituació"))
                        VenCobObservacions = .Item("VenCobObservacions") & ""
                        VenCobAsdIdDet = NullToZero(.Item("VenCobAsdIdDet"))
                    End With
                End If
            End If

            dt.Dispose()
            dad.Dispose()
            conn.Close()
            conn.Dispose()
            End Using

        Catch ex As Exception
            ' The message repeats the search keys, with the import formatted to two decimals. For
            ' example, 1234.5 is shown as 1234.50.
            MsgBox("clsGwVencimCobr.BuscarPerCompteControlImportSit" & fCR(2) & xCompte & "   " & xControl & "    " & Format(xImport, "0.00") & "    " & xSituació & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Same field mapping as the search, but it reads through the read-write connection string and
    ''' selects by id. When xId is 0 it returns with the fields cleared.
    ''' </summary>
    Public Sub Carregar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xId As Long)

        Buidar()

        Try
            ClsComptabilitat = xClsComptabilitat
            If xId = 0 Then Exit Sub

            Using conn As New OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexió)
            conn.Open()

            Dim Str As String = "Select * From VencimCobr Where VenCobId = " & xId
            Dim dad As New OleDb.OleDbDataAdapter(Str, conn)
            Dim dt As New DataTable
            dad.Fill(dt)
            If dt.Rows.Count > 0 Then
                Dim DR As DataRow = dt.Rows(0)
                If DR Is Nothing = False Then
                    With DR
                        VenCobId = .Item("VenCobId")
                        VenCobData = NullToDataBuida(.Item("VenCobData"))
                        VenCobVenciment = NullToDataBuida(.Item("VenCobVenciment"))
                        VenCobClient = .Item("VenCobClient") & ""
                        VenCobBanc = .Item("VenCobBanc") & ""
                        VenCobFormaPaga = .Item("VenCobFormaPaga") & ""
                        VenCobImport = NullToZero(.Item("VenCobImport"))
                        VenCobDivisa = .Item("VenCobDivisa") & ""
                        VenCobImportDivisa = NullToZero(.Item("VenCobImportDivisa"))
                        VenCobControl = .Item("VenCobControl") & ""
                        VenCobSituació = .Item("VenCobSituació") & ""
                        VenCobDataSituació = NullToDataBuida(.Item("VenCobDataSituació"))
                        VenCobObservacions = .Item("VenCobObservacions") & ""
                        VenCobAsdIdDet = NullToZero(.Item("VenCobAsdIdDet"))
                    End With
                End If
            End If

            dt.Dispose()
            dad.Dispose()
            conn.Close()
            conn.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwVencimCobr.Carregar " & fCR(2) & ex.Message)
        End Try

    End Sub

    Public Function CrearNouRegistre(ByVal xClsComptabilitat As clsGwComptabilitat) As Long

        CrearNouRegistre = 0

        Try
            ClsComptabilitat = xClsComptabilitat
            mConn = New OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexió)
            mConn.Open()

            Dim Str As String = "Select VenCobId From VencimCobr Order By VenCobId"

            Dim dataAdapter As New OleDb.OleDbDataAdapter(Str, mConn)
            dataAdapter.InsertCommand =
                    New OleDb.OleDbCommand("INSERT INTO VencimCobr (VenCobImport) Values(0)", mConn)

            Dim DT As New DataTable
            ' Filling from the id-only Select gives the DataTable its VenCobId column, which
            ' OnRowUpdated writes to.
            dataAdapter.Fill(DT)
            Dim NewRow As DataRow = DT.NewRow
            DT.Rows.Add(NewRow)
            AddHandler dataAdapter.RowUpdated, AddressOf OnRowUpdated

            dataAdapter.Update(DT)

            CrearNouRegistre = mNewId
            mConn.Close()

        Catch ex As Exception
            MsgBox("ERROR clsGwVencimCobr.CrearNouRegistre " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Disposing in Finally also releases the shared connection when an exception is thrown
            ' before the Close call.
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' mNewId is reset to 0 first, so any statement other than an insert leaves 0. CInt limits the
    ''' identity to the Integer range; a larger value throws inside Update.
    ''' </summary>
    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As System.Data.OleDb.OleDbRowUpdatedEventArgs)
        mNewId = 0

        Dim cmd As New OleDb.OleDbCommand("SELECT @@IDENTITY", mConn)
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(cmd.ExecuteScalar())
            ' Writes the new id back into the inserted DataRow, so the table row carries its key.
            args.Row("VenCobId") = mNewId
        End If

    End Sub

    ''' <summary>
    ''' A read-modify-write of an existing row. The row is fetched by VenCobId, columns are set from
    ''' the fields, and the CommandBuilder generates the UPDATE. It returns True only after Update
    ''' succeeds. A missing row or VenCobId = 0 returns False with no message.
    ''' </summary>
    Public Function Desar(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean

        Desar = False

        Try
            ClsComptabilitat = xClsComptabilitat
            If VenCobId = 0 Then Exit Function

            Using conn As New OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexió)
            conn.Open()

            Dim Str As String = "Select * From VencimCobr Where VenCobId = " & VenCobId
            Dim dad As New OleDb.OleDbDataAdapter(Str, conn)
            ' The CommandBuilder can only build the UPDATE when the Select returns a key column.
            ' Select * includes VenCobId.
            Dim cb As New OleDb.OleDbCommandBuilder(dad)
            dad.UpdateCommand = cb.GetUpdateCommand()
            Dim ds As New DataTable
            Dim pk(0) As DataColumn

            dad.Fill(ds)

            If ds.Rows.Count > 0 Then
                Dim DR As DataRow = ds.Rows(0)
                If DR Is Nothing = False Then
                    With DR
                        .Item("VenCobData") = DataBuidaToNull(VenCobData)
                        .Item("VenCobVenciment") = DataBuidaToNull(VenCobVenciment)
                        ' Text is trimmed and then cut to a fixed width. For example, "
                        ' 4300012345 " becomes "4300012345" (10 characters) and is stored as
                        ' "430001234". VenCobFormaPaga is cut to 2 characters without Trim.
                        .Item("VenCobClient") = Left(Trim(VenCobClient), 9)
                        .Item("VenCobBanc") = Left(Trim(VenCobBanc), 4)
                        .Item("VenCobFormaPaga") = Left(VenCobFormaPaga, 2)
                        .Item("VenCobImport") = VenCobImport
                        .Item("VenCobDivisa") = Left(Trim(VenCobDivisa), 3)
                        .Item("VenCobImportDivisa") = VenCobImportDivisa
                        .Item("VenCobControl") = Left(Trim(VenCobControl), 60)
                        .Item("VenCobSituació") = Left(Trim(VenCobSituació), 2)
                        .Item("VenCobDataSituació") = DataBuidaToNull(VenCobDataSituació)
                        .Item("VenCobObservacions") = Left(Trim(VenCobObservacions), 100)
                        .Item("VenCobAsdIdDet") = VenCobAsdIdDet
                    End With
                    dad.Update(ds)
                    ' AcceptChanges marks the table unchanged once Update has written it.
                    ds.AcceptChanges()
                    Desar = True
                End If
            End If
            ds.Dispose()
            dad.Dispose()
            conn.Close()
            conn.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwVencimCobr.Desar " & fCR(1) & fCR(2) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Deletes by id. When xConn is given, the delete runs on the caller's connection, which is
    ''' left open. Only a connection created here is closed and disposed.
    ''' </summary>
    Public Function Eliminar(ByVal xClsComptabilitat As clsGwComptabilitat,
                             ByVal xVenCobId As Long,
                             Optional ByVal xConn As OleDb.OleDbConnection = Nothing) As Boolean

        Eliminar = False
        Try
            Dim xFiles As Long = 0
            ' With id 0 no command runs. xFiles stays 0, so the warning below is shown and False
            ' is returned.
            If xVenCobId <> 0 Then
                Dim conn As OleDb.OleDbConnection
                If IsNothing(xConn) Then
                    conn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    conn.Open()
                Else
                    conn = xConn
                End If

                Dim Str As String = "Delete From VencimCobr Where VenCobId = " & xVenCobId
                Dim comm As New OleDb.OleDbCommand(Str, conn)
                Try
                    xFiles = comm.ExecuteNonQuery()
                Finally
                    If IsNothing(xConn) Then
                        conn.Close()
                        conn.Dispose()
                    End If
                End Try
            End If

            ' No deleted row, for example a missing id, is reported as a warning rather than an
            ' exception.
            If xFiles = 0 Then
                Dim Str As String = Trad(111, "ATENCIÓ !!") & fCR(1) &
                                    Trad("No s'ha pogut eliminar el registre Id={ES}No ha se ha podido eliminar el registro Id=") & xVenCobId & fCR(1)
                MsgBox(Str, MsgBoxStyle.Exclamation)
            Else
                Eliminar = True
            End If

        Catch ex As Exception
            ' Errors from opening the connection or running the delete end here with the id and
            ' the message. Eliminar stays False.
            MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) &
                   Trad("No s'ha pogut eliminar correctament el registre Id={ES}No ha se ha podido eliminar correctamente el registro Id=") & xVenCobId & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

End Class
