Imports System.Data.OleDb

''' <summary>
''' One cheque, one field per ccXecs column. XecId is the autonumber: 0 means no record.
''' </summary>
Public Class clsGwCCXec
    Public XecId As Long
    Public XecClient As String
    Public XecNúmero As String
    Public XecBanc As String
    ''' <summary>
    ''' Both date fields hold pbDataBuida when there is no date, and Desar writes that as Null.
    ''' </summary>
    Public XecDataValor As Date
    Public XecImport As Double
    Public XecSituació As String
    Public XecDataSituació As Date
    Public XecCaixa As String
    Public XecObservacions As String

    ''' <summary>
    ''' Resets every field to 0, "" or pbDataBuida, so XecId 0 marks an object with no record behind
    ''' it.
    ''' </summary>
    Public Sub Buidar()
        XecId = 0
        XecClient = ""
        XecNúmero = ""
        XecBanc = ""
        XecDataValor = pbDataBuida
        XecImport = 0
        XecSituació = ""
        XecDataSituació = pbDataBuida
        XecCaixa = ""
        XecObservacions = ""
    End Sub

    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long)
        ' Clearing first means a missing id or a failed read leaves XecId at 0.
        Buidar()
        Try
            ' Loading only needs the read-only connection string. The writing methods use
            ' CadenaConnexió.
            Dim xConn As New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            xConn.Open()
            ' OleDb binds "?" placeholders by position, so parameter order matters and the name
            ' given is ignored.
            Dim xAdp As New OleDbDataAdapter("SELECT * FROM ccXecs WHERE XecId = ?", xConn)
            xAdp.SelectCommand.Parameters.AddWithValue("?", xId)
            Dim xTaula As New DataTable
            xAdp.Fill(xTaula)
            ' With no row, the cleared values from Buidar stay in place.
            If xTaula.Rows.Count > 0 Then
                With xTaula.Rows(0)
                    XecId = NullToZero(.Item("XecId"))
                    ' Appending "" turns a Null text column into an empty string.
                    XecClient = .Item("XecClient") & ""
                    XecNúmero = .Item("XecNúmero") & ""
                    XecBanc = .Item("XecBanc") & ""
                    XecDataValor = NullToDataBuida(.Item("XecDataValor"))
                    XecImport = NullToZero(.Item("XecImport"))
                    XecSituació = .Item("XecSituació") & ""
                    XecDataSituació = NullToDataBuida(.Item("XecDataSituació"))
                    XecCaixa = .Item("XecCaixa") & ""
                    XecObservacions = .Item("XecObservacions") & ""
                End With
            End If
            xTaula.Dispose()
            xAdp.Dispose()
            xConn.Close()
            xConn.Dispose()
        Catch ex As Exception
            ' Errors are only shown in a message box, so the caller sees the cleared fields and
            ' cannot tell a failure from a missing cheque.
            MsgBox("ERROR clsGwCCXec.Carregar (XecId = " & xId & ")" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts an empty cheque and returns its XecId, or 0 on error. @@IDENTITY is read on the
    ''' connection that ran the insert.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long
        ' Starting at 0 makes every failed path return 0.
        Dim xNewId As Long = 0
        Try
            Dim xConn As New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            xConn.Open()
            ' The new row gets only XecImport = 0. The fields of this object are not written here;
            ' Desar writes them later by XecId.
            Dim xCmd As New OleDbCommand("INSERT INTO ccXecs (XecImport) VALUES (?)", xConn)
            xCmd.Parameters.AddWithValue("?", 0)
            If xCmd.ExecuteNonQuery() = 1 Then
                ' The identity is read only when exactly one row was inserted, and on the same
                ' connection before it is closed.
                xNewId = CLng(New OleDbCommand("SELECT @@IDENTITY", xConn).ExecuteScalar)
            End If
            xConn.Close()
            xConn.Dispose()
        Catch ex As Exception
            MsgBox("ERROR clsGwCCXec.CrearNouRegistre" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xNewId
    End Function

    ''' <summary>
    ''' An empty date (pbDataBuida, or a field never set) is stored as Null.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim xOK As Boolean = False
        Try
            Dim xConn As New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            xConn.Open()
            ' The parameters below must be added in exactly this order, ending with XecId for the
            ' WHERE, because binding is positional.
            Dim xCmd As New OleDbCommand("UPDATE ccXecs SET XecClient = ?, XecNúmero = ?, XecBanc = ?, XecDataValor = ?, XecImport = ?, XecSituació = ?, " &
                "XecDataSituació = ?, XecCaixa = ?, XecObservacions = ? WHERE XecId = ?", xConn)
            With xCmd.Parameters
                ' Appending "" turns a string field left at Nothing into "".
                .AddWithValue("?", XecClient & "")
                .AddWithValue("?", XecNúmero & "")
                .AddWithValue("?", XecBanc & "")
                ' CObj makes both branches of If() Object, so either DBNull.Value or the date can
                ' be passed.
                .AddWithValue("?", If(XecDataValor <= pbDataBuida, DBNull.Value, CObj(XecDataValor)))
                .AddWithValue("?", XecImport)
                .AddWithValue("?", XecSituació & "")
                .AddWithValue("?", If(XecDataSituació <= pbDataBuida, DBNull.Value, CObj(XecDataSituació)))
                .AddWithValue("?", XecCaixa & "")
                .AddWithValue("?", XecObservacions & "")
                .AddWithValue("?", XecId)
            End With
            ' An affected count other than 1, for example XecId 0 or a row already deleted, shows
            ' a warning and returns False.
            If xCmd.ExecuteNonQuery() = 1 Then
                xOK = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desar el xec{ES}No se ha podido guardar el cheque") & ".  XecId = " & XecId, MsgBoxStyle.Exclamation)
            End If
            xConn.Close()
            xConn.Dispose()
        Catch ex As Exception
            MsgBox("ERROR clsGwCCXec.Desar (XecId = " & XecId & ")" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOK
    End Function

    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim xOK As Boolean = False
        Try
            ' With XecId 0 there is no record, so nothing is sent to the database and False is
            ' returned.
            If XecId <> 0 Then
                Dim xConn As New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                xConn.Open()
                Dim xCmd As New OleDbCommand("DELETE FROM ccXecs WHERE XecId = ?", xConn)
                xCmd.Parameters.AddWithValue("?", XecId)
                ' The method reports success only when exactly one row was deleted.
                xOK = (xCmd.ExecuteNonQuery() = 1)
                xConn.Close()
                xConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCCXec.Eliminar (XecId = " & XecId & ")" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xOK
    End Function

    ''' <summary>
    ''' The last collection (ccCobrCap) paid with this cheque, or 0.
    ''' </summary>
    Public Function CercarUltimCobrament(xClsComptabilitat As clsGwComptabilitat) As Long
        Return zMaxim(xClsComptabilitat, "SELECT Max(CobrCapId) FROM ccCobrCap WHERE CobrCapXec = ?")
    End Function

    ''' <summary>
    ''' The last deposit (ccIngrDet.IngrDetIngrés) holding this cheque, or 0.
    ''' </summary>
    Public Function CercarUltimIngres(xClsComptabilitat As clsGwComptabilitat) As Long
        Return zMaxim(xClsComptabilitat, "SELECT Max(IngrDetIngrés) FROM ccIngrDet WHERE IngrDetXec = ?")
    End Function

    ''' <summary>
    ''' Runs a scalar query whose single "?" receives XecId, on the read-only connection. Both
    ''' searches use it. Errors show a message and return 0.
    ''' </summary>
    Private Function zMaxim(xClsComptabilitat As clsGwComptabilitat, xSql As String) As Long
        Dim xId As Long = 0
        Try
            Dim xConn As New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            xConn.Open()
            Dim xCmd As New OleDbCommand(xSql, xConn)
            xCmd.Parameters.AddWithValue("?", XecId)
            ' Max over no matching rows gives Null, which ends up as 0 here, as the summaries of
            ' the two callers state.
            xId = CLng(NullToZero(xCmd.ExecuteScalar))
            xConn.Close()
            xConn.Dispose()
        Catch ex As Exception
            MsgBox("ERROR clsGwCCXec.zMaxim (XecId = " & XecId & ")" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xId
    End Function
End Class
