''' <summary>
''' Holds one row of the IvaSup table as public fields and moves it between the database and memory.
''' Buidar clears every field, Carregar fills them from the row whose IvSId matches and, unless
''' ExcluirGestorFiscal is defined, also loads the linked clsAssentDet and clsDadesFiscals.
''' CrearNouRegistre inserts a placeholder row and returns its new key, which a caller then fills
''' and writes back with Desar. Desar and Eliminar each append an audit row to LogIVA after a
''' successful change, 'M' for a modification and 'E' for a deletion. Methods with an optional
''' connection open and close their own when none is passed, and otherwise use the caller's and
''' leave it open. The shared mConexió and mNewId pass the connection and the generated key between
''' CrearNouRegistre and its Shared OnRowUpdated handler.
''' </summary>
Public Class clsGwIvaSup
    ''' <summary>
    ''' Table key; zero means the object has no stored row, and Desar writes nothing in that case.
    ''' </summary>
    Public IvSId As Long
    Public IvSAsdIdDet As Long
    ''' <summary>
    ''' Set by BuscarNouIvSNúmero to one more than the highest stored value; CrearNouRegistre
    ''' inserts rows with 0 here.
    ''' </summary>
    Public IvSNúmero As Long
    Public IvSNom As String
    Public IvSNif As String
    Public IvSDocument As String
    Public IvSBase As Double
    Public IvSPercent As Single
    Public IvSResum As String
    Public IvSBloquejat As Boolean
    Public IvSAsdIdDetLiquid As Long
    Public IvSClaveOper As String
    Public IvSDataOper As Date
    Public IvSTiquetsN As Long
    Public IvSTiquetsA As String
    Public IvSTiquetsZ As String
    Public IvSBensInver As Boolean
    Public IvSPagaData As Date
    Public IvSPagaMitjàCodi As String
    Public IvSPagaMitjàDesc As String
    Public IvSLiquidacióData As Date

    Public IvSDataExpedicióFactura As Date 'SII
    Public IvSDataRegistreComptable As Date 'SII
    Public IvSPaís As String 'SII
    Public IvSTipusIdentificació As String 'SII
    Public IvSInversióSubjectePassiu As Boolean
    Public IvSTipusFactura As String
    Public IvSRectTipus As String
    Public IvSRectNumSerieFactura As String
    Public IvSRectDataExpedFactura As Date
    Public IvSRectBaseRectificada As Double
    Public IvSRectQuotaRectificada As Double
    Public IvSRectQuotaRecarRectificada As Double
    Public IvSClauRègimEspecial As String
    Public IvSDescripcióOperació As String
    Public IvSQuotaSuportada As Double
    Public IvSPercentSuportat As Single 'SII
    Public IvSSiiTramesa As String

#If ExcluirGestorFiscal Then
#Else
    ''' <summary>
    ''' Filled by Carregar; OmplirDadesIncompletesDeDadesFiscalsValorsDefecte reads
    ''' clsAssentDet.AsdImport and clsAssentDet.clsAssentCap.AscData, so Carregar must run before it
    ''' for those defaults to mean anything.
    ''' </summary>
    Public clsComptabilitat As New clsGwComptabilitat
    Public clsAssentDet As New clsGwAssentDet
    Public clsDadesFiscals As New clsGwDadesFiscals
#End If

    Private Shared mConexió As OleDb.OleDbConnection
    ''' <summary>
    ''' Key produced by the last insert, written by OnRowUpdated and read back by CrearNouRegistre
    ''' right after Update; 0 signals that no key was obtained.
    ''' </summary>
    Private Shared mNewId As Long

    ''' <summary>
    ''' Resets every field to zero, empty text, False or pbDataBuida; dates use the same marker that
    ''' Carregar produces through NullToDataBuida and that Desar passes through DataBuidaToNull.
    ''' </summary>
    Public Sub Buidar()

        IvSId = 0
        IvSAsdIdDet = 0
        IvSNúmero = 0
        IvSNom = ""
        IvSNif = ""
        IvSDocument = ""
        IvSBase = 0.0
        IvSPercent = 0.0
        IvSResum = ""
        IvSBloquejat = False
        IvSAsdIdDetLiquid = 0
        IvSClaveOper = ""
        IvSDataOper = pbDataBuida
        IvSTiquetsN = 0
        IvSTiquetsA = ""
        IvSTiquetsZ = ""
        IvSBensInver = False
        IvSPagaData = pbDataBuida
        IvSPagaMitjàCodi = ""
        IvSPagaMitjàDesc = ""
        IvSLiquidacióData = pbDataBuida

        IvSDataExpedicióFactura = pbDataBuida
        IvSDataRegistreComptable = pbDataBuida
        IvSPaís = ""
        IvSTipusIdentificació = ""
        IvSInversióSubjectePassiu = False
        IvSTipusFactura = ""
        IvSRectTipus = ""
        IvSRectNumSerieFactura = ""
        IvSRectDataExpedFactura = pbDataBuida
        IvSRectBaseRectificada = 0.0
        IvSRectQuotaRectificada = 0.0
        IvSRectQuotaRecarRectificada = 0.0
        IvSClauRègimEspecial = ""
        IvSDescripcióOperació = ""

        IvSQuotaSuportada = 0.0
        IvSPercentSuportat = 0.0

        IvSSiiTramesa = ""

    End Sub

    ''' <summary>
    ''' Reads the highest IvSNúmero over a read-only connection and stores it plus one, so a maximum
    ''' of 57 gives 58; nothing is saved here, and on error only a message is shown and IvSNúmero
    ''' keeps its previous value.
    ''' </summary>
    Public Sub BuscarNouIvSNúmero()
        Try
            Dim mConn As New OleDb.OleDbConnection(clsComptabilitat.CadenaConnexióReadOnly)
            mConn.Open()
            Dim ComandaSQL As New OleDb.OleDbCommand("SELECT Max(IvSNúmero) AS xNúmero FROM IvaSup", mConn)
            NullToZero(ComandaSQL.ExecuteScalar)
            IvSNúmero = NullToZero(ComandaSQL.ExecuteScalar) + 1
            mConn.Close()

        Catch ex As Exception
            MsgBox("clsGwIvaSup.BuscarNouIvSNúmero de " & fCR(1) & clsComptabilitat.NomArxiu & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Buidar runs first, so an empty id, a missing row or an early failure leaves the fields
    ''' cleared rather than holding a previous record; xId goes through CLng, so text that is not
    ''' numeric raises inside the Try and ends in the message box.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As String, Optional xConn As OleDb.OleDbConnection = Nothing)
        Buidar()

        ' Returns before clsComptabilitat is replaced, so an empty id keeps the previously
        ' assigned accounting object.
        If xId = "" Then Exit Sub

        clsComptabilitat = xClsComptabilitat

        Dim mConn As New OleDb.OleDbConnection
        Try
            ' The method owns a connection only when the caller passed none; a passed connection
            ' must already be open and is left open.
            If IsNothing(xConn) Then
                mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                mConn.Open()
            Else
                mConn = xConn
            End If

            Dim mDataRow As DataRow
            Dim mSQL As String = "SELECT * FROM IvaSup WHERE IvSId = ?"
            Dim mDataAdapter As New OleDb.OleDbDataAdapter(mSQL, mConn)
            ' OleDb binds parameters by position to the ? placeholder, so the parameter name has
            ' no effect.
            mDataAdapter.SelectCommand.Parameters.AddWithValue("@IvSId", CLng(xId))
            Dim mDataTable As New DataTable()
            mDataAdapter.Fill(mDataTable)

            ' Only the first matching row is used; when none matches the fields stay as Buidar
            ' left them.
            If mDataTable.Rows.Count > 0 Then
                mDataRow = mDataTable.Rows(0)
                With mDataRow
                    ' Text columns are concatenated with "" so a DBNull becomes an empty string;
                    ' IvSId and the three Boolean columns are assigned directly, so a null in them
                    ' raises and leaves the fields assigned so far already set.
                    IvSId = .Item("IvSId")
                    IvSAsdIdDet = NullToZero(.Item("IvSAsdIdDet"))
                    IvSNúmero = NullToZero(.Item("IvSNúmero"))
                    IvSNom = .Item("IvSNom") & ""
                    IvSNif = .Item("IvSNif") & ""
                    IvSDocument = .Item("IvSDocument") & ""
                    IvSBase = NullToZero(.Item("IvSBase"))
                    IvSPercent = NullToZero(.Item("IvSPercent"))
                    IvSResum = .Item("IvSResum") & ""
                    IvSBloquejat = .Item("IvSBloquejat")
                    IvSAsdIdDetLiquid = NullToZero(.Item("IvSAsdIdDetLiquid"))
                    IvSClaveOper = .Item("IvSClaveOper") & ""
                    IvSDataOper = NullToDataBuida(.Item("IvSDataOper"))
                    IvSTiquetsN = NullToZero(.Item("IvSTiquetsN"))
                    IvSTiquetsA = .Item("IvSTiquetsA") & ""
                    IvSTiquetsZ = .Item("IvSTiquetsZ") & ""
                    IvSBensInver = .Item("IvSBensInver")
                    IvSPagaData = NullToDataBuida(.Item("IvSPagaData"))
                    IvSPagaMitjàCodi = .Item("IvSPagaMitjàCodi") & ""
                    IvSPagaMitjàDesc = .Item("IvSPagaMitjàDesc") & ""
                    IvSLiquidacióData = NullToDataBuida(.Item("IvSLiquidacióData"))

                    IvSDataExpedicióFactura = NullToDataBuida(.Item("IvSDataExpedicióFactura"))
                    IvSDataRegistreComptable = NullToDataBuida(.Item("IvSDataRegistreComptable"))
                    IvSPaís = .Item("IvSPaís") & ""
                    IvSTipusIdentificació = .Item("IvSTipusIdentificació") & ""
                    IvSInversióSubjectePassiu = .Item("IvSInversióSubjectePassiu")
                    IvSTipusFactura = .Item("IvSTipusFactura") & ""
                    IvSRectTipus = .Item("IvSRectTipus") & ""
                    IvSRectNumSerieFactura = .Item("IvSRectNumSerieFactura") & ""
                    IvSRectDataExpedFactura = NullToDataBuida(.Item("IvSRectDataExpedFactura"))
                    IvSRectBaseRectificada = NullToZero(.Item("IvSRectBaseRectificada"))
                    IvSRectQuotaRectificada = NullToZero(.Item("IvSRectQuotaRectificada"))
                    IvSRectQuotaRecarRectificada = NullToZero(.Item("IvSRectQuotaRecarRectificada"))
                    IvSClauRègimEspecial = .Item("IvSClauRègimEspecial") & ""
                    IvSDescripcióOperació = .Item("IvSDescripcióOperació") & ""

                    IvSQuotaSuportada = NullToZero(.Item("IvSQuotaSuportada"))
                    IvSPercentSuportat = NullToZero(.Item("IvSPercentSuportat"))

                    IvSSiiTramesa = .Item("IvSSiiTramesa") & ""

#If ExcluirGestorFiscal Then
#Else
                    ' Both linked loads reuse this connection, so they must run before it is
                    ' closed below.
                    clsAssentDet.Carregar(IvSAsdIdDet, mConn)
                    clsDadesFiscals.Carregar(xClsComptabilitat, IvSNif, mConn)
#End If
                End With
            End If
            mDataTable.Dispose()
            mDataAdapter.Dispose()

            ' Closes only a connection this method opened itself; the Finally block disposes it
            ' again on the error path too.
            If IsNothing(xConn) Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            ' The error path only shows a message, so the caller cannot tell a failed load from an
            ' empty one except by IvSId staying 0.
            MessageBox.Show("clsGwIvaSup.Carregar" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message)
        Finally
            If IsNothing(xConn) Then mConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Inserts an empty row into IvaSup over a writable connection and returns its autonumber key,
    ''' or 0 on any failure; the object's own IvSId is not set, so the caller must assign it or
    ''' Carregar the new id before filling and calling Desar.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long
        Dim mNewRegistreId As Long = 0
        Try
            clsComptabilitat = xClsComptabilitat

            mConexió = New OleDb.OleDbConnection(clsComptabilitat.CadenaConnexió)
            mConexió.Open()
            Dim mKeys(0) As DataColumn
            ' Filling gives the DataTable its IvSId column, which OnRowUpdated writes the new key
            ' into.
            Dim mSQL As String = "Select IvSId From IvaSup Order By IvSId"
            Dim mDataAdapter As New OleDb.OleDbDataAdapter(mSQL, mConexió)
            ' The insert is fixed text that ignores the row's values, so the added row only drives
            ' one execution of it, creating a record with IvSNúmero 0 and every other column at
            ' its table default.
            mDataAdapter.InsertCommand = New OleDb.OleDbCommand("INSERT INTO IvaSup (IvSNúmero) Values(0)", mConexió)
            Dim mDataTable As New DataTable()
            mDataAdapter.Fill(mDataTable)
            Dim mDataRow As DataRow
            mDataRow = mDataTable.NewRow()
            mDataTable.Rows.Add(mDataRow)
            ' The handler is attached before Update so it runs right after the insert, while
            ' mConexió is still open.
            AddHandler mDataAdapter.RowUpdated, New OleDb.OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            mDataAdapter.Update(mDataTable)
            mNewRegistreId = mNewId
            mConexió.Close()
        Catch ex As Exception
            MessageBox.Show("ERROR clsGwIvaSup.Carregar " & fCR(1) & "" & fCR(2) & ex.Message)
        Finally
            If Not IsNothing(mConexió) Then mConexió.Dispose()
        End Try
        ' Stays 0 when any step raised, since mNewRegistreId is only replaced after Update
        ' returns.
        CrearNouRegistre = mNewRegistreId

    End Function

    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDb.OleDbRowUpdatedEventArgs)
        mNewId = 0 ' Zero means failure to return new jet ID.
        Dim RowIdCmd As New OleDb.OleDbCommand("SELECT @@IDENTITY", mConexió)
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(RowIdCmd.ExecuteScalar())
            args.Row.Item("IvSId") = mNewId
        End If
    End Sub

    ''' <summary>
    ''' Updates the stored row that matches IvSId with every field of this object; with IvSId 0 it
    ''' returns False without opening anything, since there is no insert path and new rows come from
    ''' CrearNouRegistre. It returns True once the update ran, even when the LogIVA insert then
    ''' fails.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat, Optional xConn As OleDb.OleDbConnection = Nothing) As Boolean
        Dim mDesat = False
        Dim mConn As OleDb.OleDbConnection = Nothing
        ' Posar dades en camps de taula
        Try
            clsComptabilitat = xClsComptabilitat

            If IvSId <> 0 Then      ' UPDATE

                If IsNothing(xConn) Then
                    mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    mConn.Open()
                Else
                    mConn = xConn
                End If

                Dim mKeys(0) As DataColumn
                Dim mSQL As String = "Select * From IvaSup Where IvSId = " & IvSId
                Dim mDataAdapter As New OleDb.OleDbDataAdapter(mSQL, mConn)
                ' The command builder derives the UPDATE from the SELECT's columns, which requires
                ' the select to return the table's primary key.
                Dim mCB As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(mDataAdapter)
                mDataAdapter.UpdateCommand = mCB.GetUpdateCommand()
                Dim mDataTable As New DataTable()
                mDataAdapter.Fill(mDataTable)
                ' When no row has this IvSId nothing is written or logged and the result stays
                ' False.
                If mDataTable.Rows.Count > 0 Then
                    Dim mDataRow As DataRow
                    mDataRow = mDataTable.Rows(0)
                    If Not mDataRow Is Nothing Then
                        Dim mNomOld As String
                        Dim mNIfOld As String
                        Dim mDocumentOld As String
                        Dim mBaseOld As Double
                        Dim mPercentOld As Double
                        Dim mBloquejatOld As Boolean

                        Dim i As Integer = 0
                        With mDataRow
                            ' The six audited values are captured before the row is overwritten,
                            ' so the log can record old and new side by side; base, percent and
                            ' blocked are cast directly, so a null in those columns raises.
                            mNomOld = .Item("IvSNom") & ""
                            mNIfOld = .Item("IvSNif") & ""
                            mDocumentOld = .Item("IvSDocument") & ""
                            mBaseOld = .Item("IvSBase")
                            mPercentOld = .Item("IvSPercent")
                            mBloquejatOld = .Item("IvSBloquejat")

                            .Item("IvSId") = IvSId
                            .Item("IvSAsdIdDet") = IvSAsdIdDet
                            .Item("IvSNúmero") = IvSNúmero
                            .Item("IvSNom") = IvSNom
                            .Item("IvSNif") = IvSNif
                            .Item("IvSDocument") = IvSDocument
                            .Item("IvSBase") = IvSBase
                            .Item("IvSPercent") = IvSPercent
                            .Item("IvSResum") = IvSResum
                            .Item("IvSBloquejat") = IvSBloquejat
                            .Item("IvSAsdIdDetLiquid") = IvSAsdIdDetLiquid
                            .Item("IvSClaveOper") = IvSClaveOper
                            ' Dates go through DataBuidaToNull, the counterpart of the
                            ' NullToDataBuida reads in Carregar.
                            .Item("IvSDataOper") = DataBuidaToNull(IvSDataOper)
                            .Item("IvSTiquetsN") = IvSTiquetsN
                            .Item("IvSTiquetsA") = IvSTiquetsA
                            .Item("IvSTiquetsZ") = IvSTiquetsZ
                            .Item("IvSBensInver") = IvSBensInver
                            .Item("IvSPagaData") = DataBuidaToNull(IvSPagaData)
                            .Item("IvSPagaMitjàCodi") = IvSPagaMitjàCodi
                            .Item("IvSPagaMitjàDesc") = IvSPagaMitjàDesc
                            .Item("IvSLiquidacióData") = DataBuidaToNull(IvSLiquidacióData)

                            .Item("IvSDataExpedicióFactura") = DataBuidaToNull(IvSDataExpedicióFactura)
                            .Item("IvSDataRegistreComptable") = DataBuidaToNull(IvSDataRegistreComptable)
                            .Item("IvSPaís") = IvSPaís
                            .Item("IvSTipusIdentificació") = IvSTipusIdentificació
                            .Item("IvSInversióSubjectePassiu") = IvSInversióSubjectePassiu
                            .Item("IvSTipusFactura") = IvSTipusFactura
                            .Item("IvSRectTipus") = IvSRectTipus
                            .Item("IvSRectNumSerieFactura") = IvSRectNumSerieFactura
                            .Item("IvSRectDataExpedFactura") = DataBuidaToNull(IvSRectDataExpedFactura)
                            .Item("IvSRectBaseRectificada") = IvSRectBaseRectificada
                            .Item("IvSRectQuotaRectificada") = IvSRectQuotaRectificada
                            .Item("IvSRectQuotaRecarRectificada") = IvSRectQuotaRecarRectificada
                            .Item("IvSClauRègimEspecial") = IvSClauRègimEspecial
                            .Item("IvSDescripcióOperació") = IvSDescripcióOperació

                            .Item("IvSQuotaSuportada") = IvSQuotaSuportada
                            .Item("IvSPercentSuportat") = IvSPercentSuportat

                            .Item("IvSSiiTramesa") = IvSSiiTramesa

                        End With

                        mDataAdapter.Update(mDataTable)
                        ' Marks the row unchanged after the write, so the in-memory table no
                        ' longer holds pending edits.
                        mDataTable.AcceptChanges()

                        ' Builds the audit row as text: 'M' marks a modification, 'S' fills
                        ' LogRepSup, the series columns get '' and the timestamp is formatted
                        ' month/day/year with the invariant culture inside # delimiters, so
                        ' regional settings cannot swap day and month in the date literal.
                        Dim mSQLl As String = "INSERT INTO LogIVA (LogIvId,LogAsdIdDet,LogTipusEntrada,LogData,LogRepSup,LogNomCliProvOld,LogNifOld,LogSerieFacturaOld,LogDocumentOld,LogBaseOld,LogPercentOld,LogBloquejatOld,LogNomCliProvNew,LogNifNew,LogSerieFacturaNew,LogDocumentNew,LogBaseNew,LogPercentNew,LogBloquejatNew  ) " &
                            "VALUES (" & IvSId & ", " & IvSAsdIdDet & ", 'M', #" & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#, 'S', " &
                                   aSqlString(mNomOld) & ", " &
                                   aSqlString(mNIfOld) & ", '', " &
                                   aSqlString(mDocumentOld) & ", " &
                                   aSqlPunt(mBaseOld) & ", " &
                                   aSqlPunt(mPercentOld) & ", " &
                                   aSqlBoolean(mBloquejatOld) & ", " &
                                   aSqlString(IvSNom, False) & ", " &
                                   aSqlString(IvSNif, False) & ", '', " &
                                   aSqlString(IvSDocument, False) & ", " &
                                   aSqlPunt(IvSBase) & ", " &
                                   aSqlPunt(IvSPercent) & ", " &
                                   aSqlBoolean(IvSBloquejat) & ")"
                        Dim mCmdl As New OleDb.OleDbCommand(mSQLl, mConn)
                        Dim mNumReg As Long = mCmdl.ExecuteNonQuery()

                        ' A failed log insert only warns; the update above has already been
                        ' applied and the method still reports success.
                        If mNumReg <> 1 Then
                            MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error guardant dades del registre d'IVA repercutit en la taula LogIva {ES}Error guardando datos del registro de IVA repercutido en la tabla LogIva ", ""), MsgBoxStyle.Exclamation)
                        End If

                        mDesat = True
                    End If


                    mDataTable.Dispose()
                    mDataAdapter.Dispose()

                End If

                ' Closes only a connection this method opened.
                If IsNothing(xConn) Then
                    mConn.Close()
                    mConn.Dispose()
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwIvaSup.Desar " & fCR(1) & "" & fCR(2) & ex.Message)
        Finally
            ' Also disposes an owned connection when an exception skipped the close above; a
            ' caller's connection is never touched.
            If IsNothing(xConn) AndAlso Not IsNothing(mConn) Then mConn.Dispose()
        End Try
        Desar = mDesat

    End Function

    ''' <summary>
    ''' Works on the ids passed in, not on this object's fields: it reads the six audited values,
    ''' deletes the IvaSup row, clears AsdTipus on the linked AssentDet line and writes an 'E' log
    ''' row. It returns True once the delete removed a row, even if the log or the unmarking fails,
    ''' which only warn.
    ''' </summary>
    Function Eliminar(xClsComptabilitat As clsGwComptabilitat,
                      xIvSId As Long, xIvSAsdIdDet As Long, Optional xConn As OleDb.OleDbConnection = Nothing) As Boolean
        Dim mEliminat = False
        Dim mConn As OleDb.OleDbConnection = Nothing
        Try
            Dim mSQL As String
            Dim mComanda As OleDb.OleDbCommand
            Dim mNumReg As Long = 0
            Dim mNumReg2 As Long = 0
            Dim mNomOld As String = ""
            Dim mNIfOld As String = ""
            Dim mDocumentOld As String = ""
            Dim mBaseOld As Double = 0.0
            Dim mPercentOld As Double = 0.0
            Dim mBloquejatOld As Boolean = 0.0

            If IsNothing(xConn) Then
                mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                mConn.Open()
            Else
                mConn = xConn
            End If

            ' A Long used as a condition is true for any non-zero value, so an id of 0 skips the
            ' whole block and ends in the could-not-delete message.
            If xIvSId Then
                mSQL = "SELECT IvSNom, IvSNif, IvSDocument, IvSBase, IvSPercent, IvSBloquejat  " &
                       "FROM IvaSup where IvsId = " & xIvSId
                mComanda = New OleDb.OleDbCommand(mSQL, mConn)
                Dim mLector As OleDb.OleDbDataReader = mComanda.ExecuteReader
                ' The loop keeps the values of the last row read; with a unique key there is at
                ' most one.
                If mLector.HasRows Then
                    Do While mLector.Read()
                        mNomOld = mLector.Item(0) & ""
                        mNIfOld = mLector.Item(1) & ""
                        mDocumentOld = mLector.Item(2) & ""
                        mBaseOld = NullToZero(mLector.Item(3))
                        mPercentOld = NullToZero(mLector.Item(4))
                        ' Assigned directly, so a null in IvSBloquejat raises before anything is
                        ' deleted.
                        mBloquejatOld = mLector.Item(5)
                    Loop

                End If
                mLector.Close()

                mSQL = "Delete From IvaSup Where IvSId = " & xIvSId
                mComanda = New OleDb.OleDbCommand(mSQL, mConn)
                mNumReg = mComanda.ExecuteNonQuery()

                ' The linked accounting line is cleared only when a row was really deleted and a
                ' positive line id was given.
                If mNumReg <> 0 And xIvSAsdIdDet > 0 Then
                    mSQL = "UPDATE AssentDet Set AsdTipus = '' WHERE AsdIdDet = " & xIvSAsdIdDet
                    mComanda = New OleDb.OleDbCommand(mSQL, mConn)
                    mNumReg2 = mComanda.ExecuteNonQuery()
                End If

            End If

            ' mNumReg is the delete's row count, so the log is written only when something was
            ' removed.
            If mNumReg Then
                mSQL = "INSERT INTO LogIVA (LogIvId,LogAsdIdDet,LogTipusEntrada,LogData,LogRepSup,LogNomCliProvOld,LogNifOld,LogSerieFacturaOld,LogDocumentOld,LogBaseOld,LogPercentOld,LogBloquejatOld) " &
                        "VALUES (" & xIvSId & ", " & xIvSAsdIdDet & ", 'E', #" & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#, 'S', " &
                               aSqlString(mNomOld) & ", " &
                               aSqlString(mNIfOld) & ", '', " &
                               aSqlString(mDocumentOld) & ", " &
                               aSqlPunt(mBaseOld) & ", " &
                               aSqlPunt(mPercentOld) & ", " &
                               aSqlBoolean(mBloquejatOld) & ")"
                mComanda = New OleDb.OleDbCommand(mSQL, mConn)
                Dim mNumReg3 As Long = mComanda.ExecuteNonQuery()

                If mNumReg3 <> 1 Then
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error guardant dades del registre d'IVA suportat en la taula LogIva {ES}Error guardando datos del registro de IVA soportado en la tabla LogIva ", ""), MsgBoxStyle.Exclamation)
                End If

                mEliminat = True

                ' A zero count here means the UPDATE matched no AssentDet line for that id.
                If mNumReg2 = 0 And xIvSAsdIdDet > 0 Then
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desmarcar l'assentament afectat Id={ES}No se ha podido desmarcar el asiento afectado Id=", "") & xIvSAsdIdDet & fCR(1), MsgBoxStyle.Exclamation)
                End If

            Else
                MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut eliminar el registre d'Iva Id={ES}No ha se ha podido eliminar el registro de Iva Id=", "") & xIvSId & fCR(1), MsgBoxStyle.Exclamation)
            End If

            If IsNothing(xConn) Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut eliminar correctament el registre d'Iva Id={ES}No ha se ha podido eliminar correctamente el registro de Iva Id=", "") & xIvSId & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If IsNothing(xConn) AndAlso Not IsNothing(mConn) Then mConn.Dispose()
        End Try

        Eliminar = mEliminat

    End Function

#If ExcluirGestorFiscal Then
#Else
    ''' <summary>
    ''' Fills blank fields of the already loaded record from the fiscal data of its NIF, from the
    ''' loaded entry and from fixed defaults, and saves through Desar when anything changed. The
    ''' SII-related fields are filled only when OpcióSII is on, and the result only reports that no
    ''' exception was raised.
    ''' </summary>
    Public Function OmplirDadesIncompletesDeDadesFiscalsValorsDefecte(xClsComptabilitat As clsGwComptabilitat,
                                                                      xId As String,
                                                                      Optional xConn As OleDb.OleDbConnection = Nothing) As Boolean
        Dim mResultatCorrecte As Boolean = False
        Dim mDesarCanvis As Boolean = False

        Dim DadesFiscals As New clsGwDadesFiscals

        Dim mConn As New OleDb.OleDbConnection

        Try
            If IsNothing(xConn) Then
                mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                mConn.Open()
            Else
                mConn = xConn
            End If

            ' Loads into a local object rather than the clsDadesFiscals field, using the NIF
            ' already held in IvSNif.
            DadesFiscals.Carregar(xClsComptabilitat, IvSNif, mConn)

            ' A missing issue date takes the date of the loaded entry header.
            If IvSDataExpedicióFactura = pbDataBuida Then
                IvSDataExpedicióFactura = clsAssentDet.clsAssentCap.AscData
                mDesarCanvis = True
            End If

            If IvSPaís = "" And Not DadesFiscals.DadFisPaís = "" Then
                IvSPaís = DadesFiscals.DadFisPaís
                mDesarCanvis = True
            End If

            If IvSTipusIdentificació = "" And Not DadesFiscals.DadFisTipusId = "" Then
                IvSTipusIdentificació = DadesFiscals.DadFisTipusId
                mDesarCanvis = True
            End If

            ' Runs after the country and type were copied above, so it also clears a type that was
            ' just taken from the fiscal data.
            If IvSPaís = "ES" And Len(IvSNif) = 9 And IvSTipusIdentificació = "02" Then ' NIF
                IvSTipusIdentificació = ""
                mDesarCanvis = True
            End If

            If xClsComptabilitat.OpcióSII Then
                ' Order of precedence: an existing value, then the fiscal default, then "F1", and
                ' "F1" only when IvSClaveOper is empty; otherwise the type stays blank.
                If IvSTipusFactura = "" Then
                    If DadesFiscals.DAN_IvSTipusFactura = "" Then
                        If IvSClaveOper = "" Then
                            IvSTipusFactura = "F1" ' Cas per defecte
                            mDesarCanvis = True
                        End If
                    Else
                        IvSTipusFactura = DadesFiscals.DAN_IvSTipusFactura
                        mDesarCanvis = True
                    End If
                End If

                ' Can only switch the flag on from the fiscal data, never off.
                If Not IvSInversióSubjectePassiu And DadesFiscals.DAN_IvSInversióSubjectePassiu Then
                    IvSInversióSubjectePassiu = True
                    mDesarCanvis = True
                End If

                ' mDesarCanvis is set even when the key stays blank because the country is empty,
                ' so Desar still runs.
                If IvSClauRègimEspecial = "" Then
                    If DadesFiscals.DAN_IvSClauRègimEspecial = "" Then
                        If Not IvSPaís = "" Then
                            If IvSPaís = "ES" Then
                                IvSClauRègimEspecial = "01" 'General
                            Else
                                IvSClauRègimEspecial = "02" 'Exportación
                            End If
                        End If
                    Else
                        IvSClauRègimEspecial = DadesFiscals.DAN_IvSClauRègimEspecial
                    End If
                    mDesarCanvis = True
                End If

                If IvSDescripcióOperació = "" Then
                    If DadesFiscals.DAN_IvSDescripcióOperació = "" Then
                        ' With no fiscal default the description is built from the document, so
                        ' document 1234 gives "Factura núm. 1234".
                        IvSDescripcióOperació = "Factura núm. " & IvSDocument
                    Else
                        IvSDescripcióOperació = DadesFiscals.DAN_IvSDescripcióOperació
                    End If
                    mDesarCanvis = True
                End If

                ' Only when both supported values are still zero and the entry has a non-zero
                ' amount: the entry line's amount becomes the supported quota and the plain
                ' percent becomes the supported percent.
                If IvSPercentSuportat = 0 And IvSQuotaSuportada = 0 And Not clsAssentDet.AsdImport = 0 Then
                    IvSQuotaSuportada = clsAssentDet.AsdImport
                    IvSPercentSuportat = IvSPercent
                    mDesarCanvis = True
                End If

                If IvSDataRegistreComptable = pbDataBuida Then
                    IvSDataRegistreComptable = clsAssentDet.clsAssentCap.AscData
                    mDesarCanvis = True
                End If

            End If

            ' Passing mConn as the connection makes Desar reuse it and leave it open; Desar does
            ' nothing if IvSId is 0.
            If mDesarCanvis Then Desar(xClsComptabilitat, mConn)

            mResultatCorrecte = True

            If IsNothing(xConn) Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            ' The exception is only shown, so the method returns False.
            MsgBox("clsGWIvaSup.OmplirDadesIncompletesDeDadesFiscalsValorsDefecte" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return mResultatCorrecte

    End Function

#End If
End Class
