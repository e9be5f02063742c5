Imports System.Data.OleDb
Imports System.Data
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared

''' <summary>
''' Holds one discount remittance as a header row in ccDescCap and its links to bills in ccDescDet,
''' and loads, creates, saves and deletes them through OleDb. Carregar fills the header fields,
''' loads the bank and two account objects, and counts and sums the linked bills. CercarPerEfecte
''' finds the remittance holding a given bill and passes its id to Carregar. CrearNouRegistre
''' inserts a blank header and returns its id but does not store it. The caller must put that id in
''' DescCapId before AfegirEfectes, Desar, EliminarEfecte or CarregarEfectesColecció, since each
''' builds its SQL from DescCapId. The shared mConn and mNewId fields are how CrearNouRegistre and
''' its Shared OnRowUpdated handler pass the new id between them.
''' </summary>
Public Class clsGwCCDescompte
    ''' <summary>
    ''' Key of the header row. 0 means nothing is loaded, and Eliminar then skips its DELETE.
    ''' </summary>
    Public DescCapId As Long
    ''' <summary>
    ''' Holds pbDataBuida after Buidar or when the stored date is null.
    ''' </summary>
    Public DescCapData As Date
    Public DescCapBanc As String
    ''' <summary>
    ''' A null column loads as 0.
    ''' </summary>
    Public DescCapAscIdCap As Double
    Public DescCapCaixa As String
    Public DescCapDescompte As String
    Public DescCapImport As Double
    Public DescCapDescripció As String

    ''' <summary>
    ''' Replaced by Carregar and CercarPerEfecte with the object they receive.
    ''' CarregarEfectesColecció reads its read-only connection string and NomArxiu, so it depends on
    ''' one of those having run first.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat
    ''' <summary>
    ''' Reloaded by Carregar from DescCapBanc. ClsCaixa and ClsDescompte are reloaded from
    ''' DescCapCaixa and DescCapDescompte.
    ''' </summary>
    Public ClsBanc As New clsGwBanc
    Public ClsCaixa As New clsGwCompte
    Public ClsDescompte As New clsGwCompte

    ''' <summary>
    ''' Count and the two sums of linked bills. Filled by Carregar or CarregarEfectesColecció and
    ''' zeroed by Buidar.
    ''' </summary>
    Public xEfectesQuants As Long
    Public xEfectesSuma As Double
    Public xEfectesSumaDivisa As Double
    ''' <summary>
    ''' Only CarregarEfectesColecció fills this, with clsGwCCEfecte objects in DescDetId order.
    ''' Carregar computes the totals but leaves it empty.
    ''' </summary>
    Public ColEfectes As New Collection

    Public ColDatesVenciments As New Collection

    ''' <summary>
    ''' Shared by every instance. OnRowUpdated is Shared and uses it to read the new identity on the
    ''' connection that performed the insert.
    ''' </summary>
    Private Shared mConn As OleDbConnection
    ''' <summary>
    ''' Written by OnRowUpdated during adapter.Update and read by CrearNouRegistre right after
    ''' Update returns.
    ''' </summary>
    Private Shared mNewId As Long
    '-------------------------------------------------------------------------------------------------
    Public Sub Buidar()
        ' Resets the header fields and totals and empties ColEfectes. ClsComptabilitat and the
        ' bank and account objects keep their previous contents.
        DescCapId = 0
        DescCapData = pbDataBuida
        DescCapBanc = ""
        DescCapAscIdCap = 0
        DescCapCaixa = ""
        DescCapDescompte = ""
        DescCapImport = 0
        DescCapDescripció = ""

        ColEfectes.Clear()
        xEfectesQuants = 0
        xEfectesSuma = 0
        xEfectesSumaDivisa = 0
    End Sub
    '-------------------------------------------------------------------------------------------------
    Public Function AfegirEfectes(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xEfectes As Collection) As Integer

        AfegirEfectes = 0
        Try

            ' Uses the writable connection string, not the read-only one used for loading.
            mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            Dim strSql As String
            Dim xCmd As OleDbCommand
            Dim iResultat As Integer
            Dim xMissatge As String

            For Each xCarId As Object In xEfectes
                strSql = "INSERT INTO ccDescDet (DescDetRemesa, DescDetEfecte) Values (" & DescCapId & ", " & xCarId & ")"
                xCmd = New OleDbCommand(strSql, mConn)
                iResultat = xCmd.ExecuteNonQuery()
                ' A bill that is not inserted is reported and the loop goes on. An exception ends
                ' the loop, and the count so far is returned.
                If iResultat = 1 Then
                    AfegirEfectes = AfegirEfectes + 1
                Else
                    xMissatge = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut incloure l'efecte a la remesa: {ES}No se ha podido incluir el efecto en la remesa: ", "", False) & fCR(2) & "CarId : " & xCarId
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                End If
            Next

            mConn.Close()

        Catch ex As Exception
            MsgBox("ERROR clsGwCCDescompte.AfegirEfectes" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs on both paths, so after a successful Close the connection is also disposed.
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------------------------------
    Public Sub Carregar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xId As Long)
        ' Cleared first so a missing row or xId = 0 leaves an empty object, not the previous
        ' remittance.
        Buidar()
        ' Kept so that CarregarEfectesColecció can later reuse the same connection strings.
        ClsComptabilitat = xClsComptabilitat
        ' Declared outside the Try so the Finally block can dispose it when Open or a query
        ' throws.
        Dim conn As OleDb.OleDbConnection = Nothing

        Try
            ' With xId = 0 no query runs and the bank and account objects are not reloaded, so
            ' they keep whatever they held before.
            If xId <> 0 Then
                Dim strSelect As String
                Dim comm As OleDbDataAdapter
                Dim dt As DataTable
                Dim dr As DataRow

                conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                conn.Open()

                strSelect = "SELECT * From ccDescCap Where DescCapId = " & xId

                comm = New OleDbDataAdapter(strSelect, conn)
                dt = New DataTable
                comm.Fill(dt)

                If dt.Rows.Count > 0 Then
                    dr = dt.Rows(0)
                    If dr IsNot Nothing Then
                        With dr
                            ' The key is assigned with no null conversion. The other columns go
                            ' through NullToDataBuida, NullToZero or & "", which turns DBNull into
                            ' empty text.
                            DescCapId = .Item("DescCapId")
                            DescCapData = NullToDataBuida(.Item("DescCapData"))
                            DescCapBanc = .Item("DescCapBanc") & ""
                            DescCapAscIdCap = NullToZero(.Item("DescCapAscIdCap"))
                            DescCapCaixa = .Item("DescCapCaixa") & ""
                            DescCapDescompte = .Item("DescCapDescompte") & ""
                            DescCapImport = NullToZero(.Item("DescCapImport"))
                            DescCapDescripció = .Item("DescCapDescripció") & ""
                        End With
                    End If
                End If

                dt.Dispose()
                comm.Dispose()

                ' These run even when no header row was found, in which case they get empty codes.
                ClsBanc.Carregar(xClsComptabilitat, DescCapBanc)
                ' Nothing is passed as the third argument for both account loads.
                ClsCaixa.Carregar(xClsComptabilitat, DescCapCaixa, Nothing)
                ClsDescompte.Carregar(xClsComptabilitat, DescCapDescompte, Nothing)

                ' INNER JOIN skips detail rows whose bill is no longer in ccCartera, so those are
                ' neither counted nor summed.
                strSelect = "SELECT ccCartera.*, ccDescDet.* FROM ccDescDet INNER JOIN ccCartera ON ccDescDet.DescDetEfecte = ccCartera.CarId WHERE ccDescDet.DescDetRemesa = " & xId

                comm = New OleDbDataAdapter(strSelect, conn)
                dt = New DataTable
                comm.Fill(dt)

                ' With no joined rows the totals stay at the zeros set by Buidar.
                If dt.Rows.Count > 0 Then
                    For Each dr In dt.Rows
                        xEfectesQuants += 1
                        ' Bills in situation "Z" are counted but left out of both sums. For bills
                        ' of 120.50, 80.25 (Z) and 30.10, the count is 3 and the sum is 150.60.
                        If dr.Item("CarSituació") & "" <> "Z" Then
                            xEfectesSuma += NullToZero(dr.Item("CarImport"))
                            xEfectesSumaDivisa += NullToZero(dr.Item("CarImportDivisa"))
                        End If
                    Next
                    ' Rounded once, after summing, to two decimals.
                    xEfectesSuma = Math.Round(xEfectesSuma, 2)
                    xEfectesSumaDivisa = Math.Round(xEfectesSumaDivisa, 2)

                    dt.Dispose()
                    comm.Dispose()
                End If

                conn.Close()
                conn.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwCCDescompte.Carregar " & fCR(2) & ex.Message)
        Finally
            If conn IsNot Nothing Then conn.Dispose()
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------
    Public Sub CercarPerEfecte(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xCarId As Long)
        Buidar()
        ClsComptabilitat = xClsComptabilitat

        Try
            ' xCarId = 0 runs no query and leaves the object as Buidar set it.
            If xCarId <> 0 Then
                Dim ultimid As Long = 0
                Dim strSelect As String
                Dim comm As OleDbDataAdapter
                Dim dt As DataTable
                Dim dr As DataRow
                Dim conn As OleDb.OleDbConnection

                conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                conn.Open()

                strSelect = "SELECT ccDescCap.*, ccDescDet.DescDetEfecte FROM ccDescCap " &
                            "INNER JOIN ccDescDet ON ccDescCap.DescCapId = ccDescDet.DescDetRemesa " &
                            "WHERE ccDescDet.DescDetEfecte = " & xCarId & " ORDER BY ccDescCap.DescCapData DESC"

                comm = New OleDbDataAdapter(strSelect, conn)
                dt = New DataTable
                comm.Fill(dt)

                ' With no match, ultimid stays 0 and Carregar leaves the object empty.
                If dt.Rows.Count > 0 Then
                    dr = dt.Rows(0)
                    If dr IsNot Nothing Then
                        ultimid = dr.Item("DescCapId")
                    End If
                End If

                dt.Dispose()
                comm.Dispose()

                conn.Close()
                conn.Dispose()

                ' Called after this connection is closed. Carregar opens its own read-only
                ' connection and calls Buidar again.
                Carregar(xClsComptabilitat, ultimid)
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwCCDescompte.CercarPerEfecte " & fCR(2) & ex.Message)
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------
    Public Function CrearNouRegistre(ByVal xClsComptabilitat As clsGwComptabilitat) As Long
        CrearNouRegistre = 0
        Try
            mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            ' The select loads every existing id into the table. It is there so the adapter and
            ' DataTable have the DescCapId column that OnRowUpdated writes into.
            Dim adapter As New OleDbDataAdapter("Select DescCapId From ccDescCap", mConn)
            ' Only an InsertCommand is supplied, which is enough because the only changed row is
            ' the added one.
            adapter.InsertCommand = New OleDbCommand("INSERT INTO ccDescCap (DescCapImport) Values(0)", mConn)

            Dim da As DataRow
            Dim ds As New DataTable
            ' Fill loads the existing ids as unchanged rows. Update sends only the added row, so
            ' exactly one INSERT runs.
            adapter.Fill(ds)
            da = ds.NewRow
            ds.Rows.Add(da)

            ' The handler must be attached before Update, since it is what captures the new id
            ' into mNewId.
            AddHandler adapter.RowUpdated, New System.Data.OleDb.OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            adapter.Update(ds)

            ' RowUpdated fires inside Update, so mNewId already holds the value set by the
            ' handler.
            CrearNouRegistre = mNewId

            mConn.Close()
        Catch ex As Exception
            MsgBox("ERROR clsGwCCDescompte.CrearNouRegistre" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
    '---------------------------------------------------------------------
    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDbRowUpdatedEventArgs)
        ' Reset first so that an update that is not an insert leaves the result at 0.
        mNewId = 0
        ' Must run on mConn, the connection that did the insert, because @@IDENTITY returns the
        ' last identity generated on that connection.
        Dim cmd As New OleDbCommand("SELECT @@IDENTITY", mConn)
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(cmd.ExecuteScalar())
            ' Writing the key back into the DataRow keeps the in-memory table matching the stored
            ' row.
            args.Row("DescCapId") = mNewId
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    Public Sub CarregarEfectesColecció()
        Dim dr As DataRow
        Dim arThis(0) As DataColumn

        Try
            ' Cleared before the query so a failure leaves an empty list and zero totals rather
            ' than stale ones.
            ColEfectes.Clear()
            xEfectesQuants = 0
            xEfectesSuma = 0
            xEfectesSumaDivisa = 0

            Dim conn As OleDb.OleDbConnection
            conn = New System.Data.OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
            conn.Open()

            Dim strSelect As String
            Dim comm As OleDbDataAdapter
            Dim dt As DataTable

            ' LEFT JOIN keeps detail rows even without a matching bill. Their bill fields come
            ' back null and are turned into 0, empty text or the empty date.
            strSelect = "SELECT ccCartera.*, ccDescDet.* FROM ccDescDet LEFT JOIN ccCartera ON " &
                        "ccDescDet.DescDetEfecte = ccCartera.CarId WHERE ccDescDet.DescDetRemesa = " & DescCapId & " Order by DescDetId"

            comm = New OleDbDataAdapter(strSelect, conn)
            dt = New DataTable
            comm.Fill(dt)

            If dt.Rows.Count > 0 Then
                For Each dr In dt.Rows
                    Dim xefe As New clsGwCCEfecte
                    With xefe
                        .CarId = NullToZero(dr.Item("CarId"))
                        .CarFactura = NullToZero(dr.Item("CarFactura"))
                        .CarFacturaEfecte = NullToZero(dr.Item("CarFacturaEfecte"))
                        .CarImport = NullToZero(dr.Item("CarImport"))
                        .CarVenciment = NullToDataBuida(dr.Item("CarVenciment"))
                        .CarFormaPaga = dr.Item("CarFormaPaga") & ""
                        .CarSituació = dr.Item("CarSituació") & ""
                        .CarDataSituació = NullToDataBuida(dr.Item("CarDataSituació"))
                        .CarObservacions = dr.Item("CarObservacions") & ""
                        ' The DBNull check comes first because CBool on DBNull throws. A null flag
                        ' becomes False. The same applies to CarReclamPagSel below.
                        .CarImpagat = Not IsDBNull(dr.Item("CarImpagat")) AndAlso CBool(dr.Item("CarImpagat"))
                        .CarCCBanc = dr.Item("CarCCBanc") & ""
                        .CarImportDivisa = NullToZero(dr.Item("CarImportDivisa"))
                        .CarAgrupatId = NullToZero(dr.Item("CarAgrupatId"))
                        .CarReclamPagNumero = NullToZero(dr.Item("CarReclamPagNumero"))
                        .CarReclamPagData = NullToDataBuida(dr.Item("CarReclamPagData"))
                        .CarReclamPagSel = Not IsDBNull(dr.Item("CarReclamPagSel")) AndAlso CBool(dr.Item("CarReclamPagSel"))
                        .CarOrigenTipus = dr.Item("CarOrigenTipus") & ""
                        .CarObservacions2 = dr.Item("CarObservacions2") & ""
                        .CarIbanPrefix = dr.Item("CarIbanPrefix") & ""
                        .CarBic = dr.Item("CarBic") & ""
                        .CarMandatReferència = dr.Item("CarMandatReferència") & ""
                        .CarMandatDataSignatura = NullToDataBuida(dr.Item("CarMandatDataSignatura"))
                        .CarConcepteDescriptiuRebut = dr.Item("CarConcepteDescriptiuRebut") & ""

                        ' One extra invoice load per bill.
                        .ClsFactura = New clsGwCCFactura
                        ' For a detail row with no matching bill, CarFactura is 0 and that 0 is
                        ' what is passed here.
                        .ClsFactura.Carregar(ClsComptabilitat, .CarFactura)

                        ' Unlike Carregar, this count includes detail rows whose bill is missing.
                        ' Such rows have empty CarSituació and 0 amounts, so they add nothing to
                        ' the sums. For example, with three links and one bill deleted, Carregar
                        ' counts 2 and this counts 3, with equal sums.
                        xEfectesQuants += 1
                        ' Same "Z" exclusion and rounding as in Carregar, so both give the same
                        ' totals.
                        If .CarSituació <> "Z" Then
                            xEfectesSuma += .CarImport
                            xEfectesSumaDivisa += .CarImportDivisa
                        End If
                    End With
                    ColEfectes.Add(xefe)
                Next

                xEfectesSuma = Math.Round(xEfectesSuma, 2)
                xEfectesSumaDivisa = Math.Round(xEfectesSumaDivisa, 2)

                dt.Dispose()
                comm.Dispose()
            End If

            conn.Close()
            conn.Dispose()

        Catch ex As Exception
            ' The message names the ccFactures table whichever step failed.
            Dim xMissatge As String = "clsGwCCDescompte.CarregarEfectesColecció" & fCR(1) & Trad("ERROR llegint la taula 'ccFactures' de {ES}ERROR leyendo la tabla 'ccFactures' de", "", True)
            MsgBox(xMissatge & fCR(1) & ClsComptabilitat.NomArxiu & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------
    Public Function Desar(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
        Desar = False
        Try
            Dim strSql As String = "UPDATE ccDescCap Set DescCapData = " & aSqlDate(DescCapData, True) &
                                                ", DescCapBanc = " & aSqlString(DescCapBanc, False) &
                                              ", DescCapAscIdCap  = " & aSqlPunt(DescCapAscIdCap) &
                                               ", DescCapCaixa = " & aSqlString(DescCapCaixa, False) &
                                           ", DescCapDescompte = " & aSqlString(DescCapDescompte, False) &
                                                ", DescCapImport = " & aSqlPunt(DescCapImport) &
                                          ", DescCapDescripció = " & aSqlString(DescCapDescripció, False) &
                                                    " WHERE DescCapId = " & aSqlPunt(DescCapId)

            Dim conn As System.Data.OleDb.OleDbConnection
            conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            conn.Open()

            Dim xCmd As OleDbCommand = New OleDbCommand(strSql, conn)
            Dim iResultat As Long = xCmd.ExecuteNonQuery()
            If iResultat = 1 Then
                Desar = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar la remesa{ES}No ha se ha podido guardar la remesa", "", False) & ".  " & "DescCapId = " & DescCapId, MsgBoxStyle.Exclamation)
            End If

            conn.Close()
            conn.Dispose()

        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar la remesa{ES}No ha se ha podido guardar la remesa", "", False) & ".  " & "DescCapId = " & DescCapId & fCR(2) & ex.Message)
        End Try
    End Function
    '-------------------------------------------------------------------------------------------------
    Public Function Eliminar(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
        Eliminar = False
        Try
            mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            ' With DescCapId = 0 the result stays False, though the connection is still opened and
            ' closed.
            If DescCapId <> 0 Then
                Dim xCmd As New OleDbCommand("Delete From ccDescCap Where DescCapId = " & DescCapId, mConn)
                Dim xResultat As Long = xCmd.ExecuteNonQuery()
                Eliminar = True
            End If

            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            MsgBox("ERROR clsGwCCDescompte.Eliminar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
    '-------------------------------------------------------------------------------------------------
    Public Function EliminarEfecte(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xDescDetEfecte As Long) As Boolean
        EliminarEfecte = False
        Try
            ' A bill id of 0 returns False without opening a connection.
            If xDescDetEfecte <> 0 Then
                mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                mConn.Open()

                Dim strSql As String = "Delete From ccDescDet Where DescDetEfecte = " & xDescDetEfecte & " And DescDetRemesa = " & DescCapId
                Dim xCmd As New OleDbCommand(strSql, mConn)
                Dim xResultat As Long = xCmd.ExecuteNonQuery()
                EliminarEfecte = True

                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            MsgBox("ERROR clsGwCCDescompte.EliminarEfecte " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
    '-------------------------------------------------------------------------------------------------
    Public Function HiHaCanvisPendents(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
        HiHaCanvisPendents = False
        ' Cleared first so that a value left from an earlier call cannot be read as a pending
        ' change.
        pbCanvisPendents = ""
        Dim oCcCobr As New clsGwCCCobrament
        With oCcCobr
            ' DescCapId must already be set. The result rests entirely on what this load writes
            ' into pbCanvisPendents.
            .Carregar(xClsComptabilitat, DescCapId)
            HiHaCanvisPendents = (pbCanvisPendents <> "")
        End With
    End Function
End Class
