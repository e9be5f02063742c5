' Keeps one row of the IvaRep table in public fields and moves it between memory and the database
' through OleDb. Carregar empties the fields with Buidar, reads the row by IvRId, and then loads
' the linked clsAssentDet and clsDadesFiscals. CrearNouRegistre inserts a placeholder row and
' returns its new IvRId, which Desar depends on: Desar only updates a row that already exists and
' does nothing while IvRId is 0. Desar and Eliminar each add an entry to LogIVA, and
' OmplirDadesIncompletesDeDadesFiscalsValorsDefecte fills blank fields from fiscal data or fixed
' defaults and then saves through Desar. Methods given an open connection use it and leave it
' open; otherwise they open and close their own. Errors are shown in a message box rather than
' thrown, and the Shared fields mConexió and mNewId are common to every instance while
' CrearNouRegistre runs.
Option Strict Off
Option Explicit On
Public Class clsGwIvaRep
    ''' <summary>
    ''' Key of the row in IvaRep; 0 means no row is loaded, and Desar then writes nothing.
    ''' </summary>
    Public IvRId As Long
    ''' <summary>
    ''' Id of the AssentDet row this record belongs to; Carregar loads clsAssentDet from it, and
    ''' Eliminar receives a matching id to clear that row's AsdTipus.
    ''' </summary>
    Public IvRAsdIdDet As Long
    ''' <summary>
    ''' Set to the table maximum plus one by BuscarNouIvRNúmero; a row made by CrearNouRegistre
    ''' starts with 0 here until Desar writes the real value.
    ''' </summary>
    Public IvRNúmero As Long
    Public IvRNom As String
    Public IvRNif As String
    Public IvRSerieFactura As String
    Public IvRDocument As String
    Public IvRBase As Double
    ''' <summary>
    ''' Stored as Single, but Desar and Eliminar copy the old value into a Double before logging it.
    ''' </summary>
    Public IvRPercent As Single
    Public IvRResum As String
    Public IvRBloquejat As Boolean
    Public IvRAsdIdDetLiquid As Long
    Public IvRClaveOper As String   'Clave de Operación
    ''' <summary>
    ''' Date fields hold pbDataBuida when unset (see Buidar and Carregar), and Desar turns that
    ''' value back into a database null with DataBuidaToNull.
    ''' </summary>
    Public IvRDataOper As Date  'Data Operación
    Public IvRTiquetsN As Long  'Número de los Tickets recibidos (sólo cuando IVR-S83= 1).
    Public IvRTiquetsA As String    'Identificación Factura Simplificada Anterior
    Public IvRTiquetsZ As String    'Identificación Factura Simplificada Posterior
    Public IvRRecEquiv As Boolean        'Recargo de equivalencia o Régimen Simplificado -> Requerido cuando sea S82 =I o S83=1
    Public IvRArrSit As String
    Public IvRArrRefCad As String
    Public IvRCobrData As Date
    Public IvRCobrMitjàCodi As String
    Public IvRCobrMitjàDesc As String
    Public IvRLiquidacióData As Date
    'Factura emisió    (Afecta als previs a 1 Gener 2017
    Public IvRDataExpedicióFactura As Date
    ''' <summary>
    ''' Filled from DadFisPaís when blank; the value "ES" selects the defaults for
    ''' IvRClauRègimEspecial and IvRTipusOperació and the rule that clears IvRTipusIdentificació.
    ''' </summary>
    Public IvRPaís As String
    Public IvRTipusIdentificació As String
    ''' <summary>
    ''' IvRNoSubjecta, IvRExempta and IvRNoExemptaTipus are filled as a group: when none is set, the
    ''' fill routine sets exactly one of them.
    ''' </summary>
    Public IvRNoSubjecta As Boolean
    Public IvRExempta As Boolean
    Public IvRCausaExempció As String
    Public IvRNoExemptaTipus As String
    Public IvRTipusFactura As String
    Public IvRRectTipus As String '"S"'Por sustitución (S) o por diferencias (I)'
    Public IvRRectNumSerieFactura As String
    Public IvRRectDataExpedFactura As Date
    Public IvRRectBaseRectificada As Double
    Public IvRRectQuotaRectificada As Double
    Public IvRRectQuotaRecarRectificada As Double
    Public IvRClauRègimEspecial As String
    Public IvRTipusOperació As String
    Public IvRDescripcióOperació As String
    Public IvRSiiTramesa As String

    'Propietats per referenciar als objectes relacionats
    Public clsComptabilitat As New clsGwComptabilitat   'referència a l'objecte que conté aquest

    ''' <summary>
    ''' Filled by Carregar; the fill routine reads clsAssentCap.AscData through it, so a record that
    ''' was not loaded with Carregar gets its default expedition date from this freshly created
    ''' object.
    ''' </summary>
    Public clsAssentDet As New clsGwAssentDet    'referència a l'objecte assentdet
    ''' <summary>
    ''' Loaded by Carregar using IvRNif; the fill routine uses its own separate instance instead of
    ''' this one.
    ''' </summary>
    Public clsDadesFiscals As New clsGwDadesFiscals

    Private Shared mConexió As OleDb.OleDbConnection
    ''' <summary>
    ''' Written by OnRowUpdated during the adapter Update and read by CrearNouRegistre right after
    ''' Update returns; being Shared, it is one value for all instances.
    ''' </summary>
    Private Shared mNewId As Long

    ''' <summary>
    ''' Returns every field to its empty state (0, "", False or pbDataBuida) without touching the
    ''' linked objects; Carregar calls it first so that a missing row leaves no stale values.
    ''' </summary>
    Public Sub Buidar()
        IvRId = 0
        IvRAsdIdDet = 0
        IvRNúmero = 0
        IvRNom = ""
        IvRNif = ""
        IvRSerieFactura = ""
        IvRDocument = ""
        IvRBase = 0
        IvRPercent = 0
        IvRResum = ""
        IvRBloquejat = False
        IvRAsdIdDetLiquid = 0
        IvRClaveOper = ""
        IvRDataOper = pbDataBuida
        IvRTiquetsN = 0
        IvRTiquetsA = ""
        IvRTiquetsZ = ""
        IvRRecEquiv = False
        IvRArrSit = ""
        IvRArrRefCad = ""
        IvRCobrData = pbDataBuida
        IvRCobrMitjàCodi = ""
        IvRCobrMitjàDesc = ""
        IvRLiquidacióData = pbDataBuida
        IvRDataExpedicióFactura = pbDataBuida
        IvRPaís = ""
        IvRTipusIdentificació = ""
        IvRNoSubjecta = False
        IvRExempta = False
        IvRCausaExempció = ""
        IvRNoExemptaTipus = ""
        IvRTipusFactura = ""
        IvRRectTipus = ""
        IvRRectNumSerieFactura = ""
        IvRRectDataExpedFactura = pbDataBuida
        IvRRectBaseRectificada = 0
        IvRRectQuotaRectificada = 0
        IvRRectQuotaRecarRectificada = 0
        IvRClauRègimEspecial = ""
        IvRTipusOperació = ""
        IvRDescripcióOperació = ""
        IvRSiiTramesa = ""
    End Sub

    ''' <summary>
    ''' Reads the highest IvRNúmero in the whole table through the read-only connection; on an empty
    ''' table Max yields null, which NullToZero makes 0, so the first number is 1.
    ''' </summary>
    Public Sub BuscarNouIvRNúmero()
        'Esbrinar l'últim número d'Iva per el proper assentament

        Dim vConnexió As OleDb.OleDbConnection
        Dim mSQLSt As String
        Dim mCmd As OleDb.OleDbCommand
        Dim xNúmero As Long

        Try
            vConnexió = New OleDb.OleDbConnection(clsComptabilitat.CadenaConnexióReadOnly)
            vConnexió.Open()
            mSQLSt = "SELECT Max(IvRNúmero) AS xNúmero FROM IvaRep"
            mCmd = New OleDb.OleDbCommand(mSQLSt, vConnexió)
            xNúmero = NullToZero(mCmd.ExecuteScalar)
            ' Example: if the largest stored number is 57, IvRNúmero becomes 58; if the query
            ' fails, the message is shown and IvRNúmero keeps its previous value.
            IvRNúmero = NullToZero(mCmd.ExecuteScalar) + 1
            vConnexió.Close()
        Catch ex As Exception
            MsgBox("clsGwIvaRep.BuscarNouIvRNúmero de " & fCR(1) & Me.clsComptabilitat.NomArxiu & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' xId is text and goes through CLng, so a non-numeric value raises an error that the Catch
    ''' reports; with a blank xId only Buidar runs and clsComptabilitat is not replaced.
    ''' </summary>
    Public Sub Carregar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xId As String, Optional ByVal xConn As OleDb.OleDbConnection = Nothing)
        'Registre d'Iva
        'Si xId="" es buida el registre
        Me.Buidar()
        If xId <> "" Then
            Me.clsComptabilitat = xClsComptabilitat
            Dim vConnexió As New OleDb.OleDbConnection
            Try

                ' A caller's open connection is reused (Desar and the linked loads can share it);
                ' otherwise a read-only connection is opened here and closed at the end.
                If IsNothing(xConn) Then
                    vConnexió = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                    vConnexió.Open()
                Else
                    vConnexió = xConn
                End If
                ' Example: xId "12" gives SELECT * FROM IvaRep WHERE IvRId = 12.
                Dim mSQLSt As String = "SELECT * FROM IvaRep WHERE IvRId = " & CLng(xId)
                Dim mDAd As New OleDb.OleDbDataAdapter(mSQLSt, vConnexió)
                Dim mDTb As New DataTable
                mDAd.Fill(mDTb)

                ' With no matching row, the fields stay as Buidar left them and the linked objects
                ' are not reloaded.
                If mDTb.Rows.Count > 0 Then
                    Dim mDRw As DataRow = mDTb.Rows(0)
                    With mDRw
                        Me.IvRId = .Item("IvRId")
                        Me.IvRAsdIdDet = NullToZero(.Item("IvRAsdIdDet"))
                        Me.IvRNúmero = NullToZero(.Item("IvRNúmero"))
                        ' Concatenating with "" turns a DBNull text column into an empty string.
                        Me.IvRNom = .Item("IvRNom") & ""
                        Me.IvRNif = .Item("IvRNif") & ""
                        Me.IvRSerieFactura = .Item("IvRSerieFactura") & ""
                        Me.IvRDocument = .Item("IvRDocument") & ""
                        Me.IvRBase = NullToZero(.Item("IvRBase"))
                        Me.IvRPercent = NullToZero(.Item("IvRPercent"))
                        Me.IvRResum = .Item("IvRResum") & ""
                        Me.IvRBloquejat = .Item("IvRBloquejat")
                        Me.IvRAsdIdDetLiquid = NullToZero(.Item("IvRAsdIdDetLiquid"))
                        Me.IvRClaveOper = .Item("IvRClaveOper") & ""
                        ' Null dates become pbDataBuida, the same empty value Buidar uses, which
                        ' Desar later converts back to null.
                        Me.IvRDataOper = NullToDataBuida(.Item("IvRDataOper"))
                        Me.IvRTiquetsN = NullToZero(.Item("IvRTiquetsN"))
                        Me.IvRTiquetsA = .Item("IvRTiquetsA") & ""
                        Me.IvRTiquetsZ = .Item("IvRTiquetsZ") & ""
                        Me.IvRRecEquiv = .Item("IvRRecEquiv")
                        Me.IvRArrSit = .Item("IvRArrSit") & "" '0 = No procedente, 1 = Por negocio en territorio común, 2 = Por negocio en Ceuta o Melilla
                        Me.IvRArrRefCad = .Item("IvRArrRefCad") & "" 'Referencia cadastro
                        Me.IvRCobrData = NullToDataBuida(.Item("IvRCobrData"))
                        Me.IvRCobrMitjàCodi = .Item("IvRCobrMitjàCodi") & ""
                        Me.IvRCobrMitjàDesc = .Item("IvRCobrMitjàDesc") & ""
                        Me.IvRLiquidacióData = NullToDataBuida(.Item("IvRLiquidacióData"))
                        'Factura emisió    (Afecta als previs a 1 Gener 2017
                        Me.IvRDataExpedicióFactura = NullToDataBuida(.Item("IvRDataExpedicióFactura"))
                        Me.IvRPaís = .Item("IvRPaís") & ""
                        Me.IvRTipusIdentificació = .Item("IvRTipusIdentificació") & ""
                        Me.IvRNoSubjecta = .Item("IvRNoSubjecta")
                        Me.IvRExempta = .Item("IvRExempta")
                        Me.IvRCausaExempció = .Item("IvRCausaExempció") & ""
                        Me.IvRNoExemptaTipus = .Item("IvRNoExemptaTipus") & ""
                        Me.IvRTipusFactura = .Item("IvRTipusFactura") & ""
                        Me.IvRRectTipus = .Item("IvRRectTipus") & "" '"S"'Por sustitución (S) o por diferencias (I)'
                        Me.IvRRectNumSerieFactura = .Item("IvRRectNumSerieFactura") & ""
                        Me.IvRRectDataExpedFactura = NullToDataBuida(.Item("IvRRectDataExpedFactura"))
                        Me.IvRRectBaseRectificada = NullToZero(.Item("IvRRectBaseRectificada"))
                        Me.IvRRectQuotaRectificada = NullToZero(.Item("IvRRectQuotaRectificada"))
                        Me.IvRRectQuotaRecarRectificada = NullToZero(.Item("IvRRectQuotaRecarRectificada"))
                        Me.IvRClauRègimEspecial = .Item("IvRClauRègimEspecial") & ""
                        Me.IvRTipusOperació = .Item("IvRTipusOperació") & ""
                        Me.IvRDescripcióOperació = .Item("IvRDescripcióOperació") & ""
                        Me.IvRSiiTramesa = .Item("IvRSiiTramesa") & ""

                        'Recuperar els objectes lligats a aquest : AssentDet i DadesFiscals

                        Me.clsAssentDet.Carregar(Me.IvRAsdIdDet, vConnexió)
                        ' Both linked objects load on the same connection inside the row block, so
                        ' a failure in either goes to the same Catch and message.
                        Me.clsDadesFiscals.Carregar(xClsComptabilitat, Me.IvRNif, vConnexió)

                    End With
                End If
                mDTb.Dispose()
                mDAd.Dispose()
                ' Only a connection opened here is closed; a connection passed in by the caller
                ' stays open for its further use.
                If IsNothing(xConn) Then
                    vConnexió.Close()
                    vConnexió.Dispose()
                End If
            Catch ex As Exception
                MsgBox("clsGWIvaRep.Carregar" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
                ' On error only the connection opened here is closed.
                If IsNothing(xConn) Then vConnexió.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses the writable connection string, inserts a row whose only set column is IvRNúmero = 0,
    ''' and returns the generated IvRId, or 0 if anything failed; Me.IvRId is not changed, so the
    ''' caller must store the result before calling Desar.
    ''' </summary>
    Public Function CrearNouRegistre(ByVal xClsComptabilitat As clsGwComptabilitat) As Long
        'retorna el numero del nou registre
        'Penjar el nou registre
        Dim mNouId As Long = 0
        Try
            Me.clsComptabilitat = xClsComptabilitat
            mConexió = New OleDb.OleDbConnection(Me.clsComptabilitat.CadenaConnexió)
            mConexió.Open()

            ' Filling with the existing ids gives the DataTable its IvRId column, which
            ' OnRowUpdated writes into the added row.
            Dim mSQLSt As String = "Select IvRId From IvaRep Order By IvRId"
            Dim mDAd As New OleDb.OleDbDataAdapter(mSQLSt, mConexió)
            ' The insert command has no parameters, so the values of the added DataRow are ignored
            ' and only IvRNúmero = 0 is sent.
            Const mSQLInsert As String = "INSERT INTO IvaRep (IvRNúmero) Values(0)"
            mDAd.InsertCommand = New OleDb.OleDbCommand(mSQLInsert, mConexió)
            Dim mDTb As New DataTable
            mDAd.Fill(mDTb)
            Dim mDRw As DataRow = mDTb.NewRow
            ' One added row means Update runs the insert exactly once.
            mDTb.Rows.Add(mDRw)
            ' The handler must be attached before Update so that the RowUpdated event raised after
            ' the insert reaches it.
            AddHandler mDAd.RowUpdated, New OleDb.OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            mDAd.Update(mDTb)
            ' Update raises RowUpdated before it returns, so mNewId already holds the new key
            ' here.
            mNouId = mNewId

            mConexió.Close()
        Catch ex As Exception
            MsgBox("ERROR clsGwIvaRep.CrearNouRegistre " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If mConexió IsNot Nothing Then mConexió.Close()
        End Try

        CrearNouRegistre = mNouId
    End Function

    ''' <summary>
    ''' Called by the adapter after each row it sends; only for an insert does it read the new
    ''' identity and store it both in mNewId and in the row.
    ''' </summary>
    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDb.OleDbRowUpdatedEventArgs)
        ' Reset first, so a non-insert statement leaves 0 for CrearNouRegistre to return.
        mNewId = 0
        Dim cmd As New OleDb.OleDbCommand("SELECT @@IDENTITY", mConexió)
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(cmd.ExecuteScalar())
            args.Row.Item("IvRId") = mNewId
        End If
    End Sub

    ''' <summary>
    ''' Returns True once the row with IvRId has been updated and the log insert attempted; with
    ''' IvRId 0 or no matching row it returns False without writing.
    ''' </summary>
    Public Function Desar(ByVal xClsComptabilitat As clsGwComptabilitat, Optional ByVal xConn As OleDb.OleDbConnection = Nothing) As Boolean
        'Retorna True si s'ha actualitzat
        Dim xDesat As Boolean = False
        Dim mConnexió As New OleDb.OleDbConnection
        Try
            Me.clsComptabilitat = xClsComptabilitat

            If Me.IvRId <> 0 Then
                'Penjar el nou IvRegistre al fitxer

                If IsNothing(xConn) Then
                    mConnexió = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    mConnexió.Open()
                Else
                    mConnexió = xConn   'utilitzar la connexió oberta
                End If

                'Recuperem les dades per el registre actual (anterior)
                Dim mSQLSt As String = "Select * From IvaRep Where IvRId = " & Me.IvRId
                Dim mDAd As New OleDb.OleDbDataAdapter(mSQLSt, mConnexió)
                ' The command builder derives the UPDATE from the SELECT * query, so the statement
                ' covers every column of the table.
                Dim mCBd As New OleDb.OleDbCommandBuilder(mDAd)
                mDAd.UpdateCommand = mCBd.GetUpdateCommand

                Dim mDTb As New DataTable
                mDAd.Fill(mDTb)
                Dim mDRw As DataRow
                ' With no row found, nothing is written and no log entry is added.
                If mDTb.Rows.Count > 0 Then
                    mDRw = mDTb.Rows(0)
                    With mDRw
                        If Not IsNothing(mDRw) Then
                            ' The old values of the seven logged fields are captured before the
                            ' row is overwritten so the log can hold both states.
                            Dim mNomOld As String = .Item("IvRNom") & ""
                            Dim mNifOld As String = .Item("IvRNif") & ""
                            Dim mSerieFacturaOld As String = .Item("IvRSerieFactura") & ""
                            Dim mDocumentOld As String = .Item("IvRDocument") & ""
                            Dim mBaseOld As Double = .Item("IvRBase")
                            Dim mPercentOld As Double = .Item("IvRPercent")
                            Dim mBloquejatOld As Boolean = .Item("IvRBloquejat")

                            .Item("IvRId") = Me.IvRId
                            .Item("IvRAsdIdDet") = IvRAsdIdDet
                            .Item("IvRNúmero") = IvRNúmero
                            .Item("IvRNom") = Me.IvRNom
                            .Item("IvRNif") = Me.IvRNif
                            .Item("IvRSerieFactura") = Me.IvRSerieFactura
                            .Item("IvRDocument") = Me.IvRDocument
                            .Item("IvRBase") = Me.IvRBase
                            .Item("IvRPercent") = Me.IvRPercent
                            .Item("IvRResum") = Me.IvRResum
                            .Item("IvRBloquejat") = Me.IvRBloquejat
                            .Item("IvRAsdIdDetLiquid") = Me.IvRAsdIdDetLiquid
                            .Item("IvRClaveOper") = Me.IvRClaveOper
                            ' pbDataBuida is written back as a database null, the reverse of
                            ' NullToDataBuida in Carregar.
                            .Item("IvRDataOper") = DataBuidaToNull(Me.IvRDataOper)
                            .Item("IvRTiquetsN") = Me.IvRTiquetsN
                            .Item("IvRTiquetsA") = Me.IvRTiquetsA
                            .Item("IvRTiquetsZ") = Me.IvRTiquetsZ
                            .Item("IvRRecEquiv") = Me.IvRRecEquiv
                            .Item("IvRArrSit") = Me.IvRArrSit
                            .Item("IvRArrRefCad") = Me.IvRArrRefCad
                            .Item("IvRCobrData") = DataBuidaToNull(Me.IvRCobrData)
                            .Item("IvRCobrMitjàCodi") = Me.IvRCobrMitjàCodi
                            .Item("IvRCobrMitjàDesc") = Me.IvRCobrMitjàDesc
                            .Item("IvRLiquidacióData") = DataBuidaToNull(Me.IvRLiquidacióData)
                            'Factura emisió    (Afecta als previs a 1 Gener 2017
                            .Item("IvRDataExpedicióFactura") = DataBuidaToNull(Me.IvRDataExpedicióFactura)
                            .Item("IvRPaís") = Me.IvRPaís
                            .Item("IvRTipusIdentificació") = Me.IvRTipusIdentificació
                            .Item("IvRNoSubjecta") = Me.IvRNoSubjecta
                            .Item("IvRExempta") = Me.IvRExempta
                            .Item("IvRCausaExempció") = Me.IvRCausaExempció
                            .Item("IvRNoExemptaTipus") = Me.IvRNoExemptaTipus
                            .Item("IvRTipusFactura") = Me.IvRTipusFactura
                            .Item("IvRRectTipus") = Me.IvRRectTipus '"S"'Por sustitución (S) o por diferencias (I)'
                            .Item("IvRRectNumSerieFactura") = Me.IvRRectNumSerieFactura
                            .Item("IvRRectDataExpedFactura") = DataBuidaToNull(Me.IvRRectDataExpedFactura)
                            .Item("IvRRectBaseRectificada") = Me.IvRRectBaseRectificada
                            .Item("IvRRectQuotaRectificada") = Me.IvRRectQuotaRectificada
                            .Item("IvRRectQuotaRecarRectificada") = Me.IvRRectQuotaRecarRectificada
                            .Item("IvRClauRègimEspecial") = Me.IvRClauRègimEspecial
                            .Item("IvRTipusOperació") = Me.IvRTipusOperació
                            .Item("IvRDescripcióOperació") = Me.IvRDescripcióOperació
                            .Item("IvRSiiTramesa") = Me.IvRSiiTramesa

                            ' Sends the single UPDATE for the changed row; AcceptChanges then
                            ' marks the in-memory row unchanged.
                            mDAd.Update(mDTb)
                            mDTb.AcceptChanges()

                            'Afegir nou registre a la memòria d'operacions
                            Dim mSQLLog As String = "INSERT INTO LogIVA (LogIvId,LogAsdIdDet,LogTipusEntrada,LogData,LogRepSup," &
                            "LogNomCliProvOld,LogNifOld,LogSerieFacturaOld,LogDocumentOld,LogBaseOld,LogPercentOld,LogBloquejatOld," &
                            "LogNomCliProvNew,LogNifNew,LogSerieFacturaNew,LogDocumentNew,LogBaseNew,LogPercentNew,LogBloquejatNew " &
                            " ) VALUES (" &
                                IvRId & ", " &
                                IvRAsdIdDet & ", 'M', #" &
                                Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#, 'R', " &
                                aSqlString(mNomOld, False) & ", " &
                                aSqlString(mNifOld, False) & ", " &
                                aSqlString(mSerieFacturaOld, False) & ", " &
                                aSqlString(mDocumentOld, False) & ", " &
                                aSqlPunt(mBaseOld) & ", " &
                                aSqlPunt(mPercentOld) & ", " &
                                aSqlBoolean(mBloquejatOld) & ", " &
                                aSqlString(IvRNom, False) & ", " &
                                aSqlString(IvRNif, False) & ", " &
                                aSqlString(IvRSerieFactura, False) & ", " &
                                aSqlString(IvRDocument, False) & ", " &
                                aSqlPunt(IvRBase) & ", " &
                                aSqlPunt(IvRPercent) & ", " &
                                aSqlBoolean(IvRBloquejat) &
                            ")"

                            ' The log entry uses type 'M' and 'R' for LogRepSup, pairs the
                            ' captured old values with the current fields, and writes the time as
                            ' a #MM/dd/yyyy HH:mm:ss# literal in the invariant culture so the
                            ' format does not depend on the machine's settings.
                            Dim mCmd As New OleDb.OleDbCommand(mSQLLog, mConnexió)

                            Dim mRegistresGuardats As Long = mCmd.ExecuteNonQuery
                            ' A single-row insert should report 1 affected row; any other count
                            ' only shows a warning, and xDesat is still set to True.
                            If mRegistresGuardats <> 1 Then
                                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Error guardant dades del registre d'IVA repercutit en la taula LogIva {ES}Error guardando datos del registro de IVA repercutido en la tabla LogIva ", "", False), MsgBoxStyle.Exclamation)
                            End If
                            xDesat = True
                        End If
                    End With
                End If
                mDTb.Dispose()
                mDAd.Dispose()
                ' A caller's connection stays open; only one opened here is closed and disposed.
                If IsNothing(xConn) Then
                    mConnexió.Close()
                    mConnexió.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwIvaRep.Desar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            ' On error only the connection opened here is closed.
            If IsNothing(xConn) Then mConnexió.Close()
        End Try
        Desar = xDesat
    End Function

    ''' <summary>
    ''' Works on the ids passed in rather than on Me.IvRId, and leaves the object's fields as they
    ''' are; the order is: read old values for the log, delete, clear the linked AssentDet mark,
    ''' then log.
    ''' </summary>
    Public Function Eliminar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xIvRId As Long, ByVal xIvRAsdIdDet As Long, Optional ByVal xConn As OleDb.OleDbConnection = Nothing) As Boolean
        'Retorna True si el registre s'ha eliminat
        Dim xEliminat As Boolean = False
        Dim mConnexió As OleDb.OleDbConnection = Nothing
        Dim myReader As OleDb.OleDbDataReader = Nothing
        Try
            Dim mSQLSt As String
            Dim mExecNQ As Long = 0
            Dim mExecNQ2 As Long = 0
            Dim mRegistresGuardats As Long
            Dim mCmd As OleDb.OleDbCommand

            'Memòria d'operacions-------------------------------------------
            'Recuperem les dades per el registre actual (anterior)
            Dim mNomOld As String = ""
            Dim mNifOld As String = ""
            Dim mSerieFacturaOld As String = ""
            Dim mDocumentOld As String = ""
            Dim mBaseOld As Double = 0
            Dim mPercentOld As Double = 0
            Dim mBloquejatOld As Boolean = False

            ' The connection is opened even when xIvRId is 0; in that case nothing is deleted and
            ' the "could not delete" message follows.
            If IsNothing(xConn) Then
                mConnexió = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                mConnexió.Open()
            Else
                mConnexió = xConn   'utilitzar la connexió oberta
            End If
            If xIvRId <> 0 Then
                mSQLSt = "SELECT IvRNom, IvRNif, IvRSerieFactura, IvRDocument, IvRBase, IvRPercent, IvRBloquejat " &
                " FROM Ivarep where IvrId = " & xIvRId
                mCmd = New OleDb.OleDbCommand(mSQLSt, mConnexió)
                myReader = mCmd.ExecuteReader()
                ' The key selects at most one row, so the loop leaves the old values of that row,
                ' or the initial empty values if none matched.
                If myReader.HasRows Then
                    While myReader.Read()
                        mNomOld = myReader(0)
                        mNifOld = myReader(1)
                        mSerieFacturaOld = myReader(2)
                        mDocumentOld = myReader(3)
                        mBaseOld = myReader(4)
                        mPercentOld = myReader(5)
                        mBloquejatOld = myReader(6)
                    End While
                End If
                ' The reader must be closed before another command runs on the same OleDb
                ' connection.
                myReader.Close()
                'Fi  Memòria d'operacions---------------------------------------

                mSQLSt = "Delete From IvaRep Where IvrId = " & xIvRId
                mCmd = New OleDb.OleDbCommand(mSQLSt, mConnexió)
                mExecNQ = mCmd.ExecuteNonQuery
                ' AsdTipus is cleared only when the delete removed a row and a positive AssentDet
                ' id was given.
                If mExecNQ <> 0 And xIvRAsdIdDet > 0 Then
                    'Es volia eliminar, també s'ha de desmarcar el corresponent assentament original de l'AssenDet
                    mSQLSt = "UPDATE AssentDet Set AsdTipus = '' WHERE AsdIdDet = " & xIvRAsdIdDet
                    mCmd = New OleDb.OleDbCommand(mSQLSt, mConnexió)
                    mExecNQ2 = mCmd.ExecuteNonQuery
                End If
            End If
            ' The log entry, type 'E', is written only after a successful delete and fills only
            ' the old-value columns.
            If mExecNQ <> 0 Then
                'Memòria d'operacions---------------------------------------
                'Afegir nou registre a la memòria d'operacions
                Dim mSQLLog As String = "INSERT INTO LogIVA (LogIvId,LogAsdIdDet,LogTipusEntrada,LogData,LogRepSup," &
                "LogNomCliProvOld,LogNifOld,LogSerieFacturaOld,LogDocumentOld,LogBaseOld,LogPercentOld,LogBloquejatOld) VALUES (" &
                    xIvRId & ", " &
                    xIvRAsdIdDet & ", 'E', #" &
                    Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#, 'R', " &
                    aSqlString(mNomOld, False) & ", " &
                    aSqlString(mNifOld, False) & ", " &
                    aSqlString(mSerieFacturaOld, False) & ", " &
                    aSqlString(mDocumentOld, False) & ", " &
                    aSqlPunt(mBaseOld) & ", " &
                    aSqlPunt(mPercentOld) & ", " &
                    aSqlBoolean(mBloquejatOld) &
                ")"

                mCmd = New OleDb.OleDbCommand(mSQLLog, mConnexió)

                mRegistresGuardats = mCmd.ExecuteNonQuery
                ' A count other than 1 only shows a warning; the result still reports the
                ' deletion.
                If mRegistresGuardats <> 1 Then
                    MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Error guardant dades del registre d'IVA repercutit en la taula LogIva {ES}Error guardando datos del registro de IVA repercutido en la tabla LogIva ", "", False), MsgBoxStyle.Exclamation)
                End If

                ' The result is True once the IvaRep row is gone, even if the log or the AssentDet
                ' update did not succeed.
                xEliminat = True
                ' Warns when a positive AssentDet id was given but its update changed no row,
                ' including when no row has that id.
                If mExecNQ2 = 0 And xIvRAsdIdDet > 0 Then MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desmarcar l'assentament afectat Id={ES}No se ha podido desmarcar el asiento afectado Id=", "", False) & xIvRAsdIdDet & fCR(1), MsgBoxStyle.Exclamation)
            Else
                ' Reached when xIvRId is 0 or no row had that id.
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut eliminar el registre d'Iva Id={ES}No ha se ha podido eliminar el registro de Iva Id=", "", False) & xIvRId & fCR(1), MsgBoxStyle.Exclamation)
            End If
            ' The caller's connection stays open; only one opened here is closed.
            If IsNothing(xConn) Then
                mConnexió.Close()
                mConnexió.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut eliminar correctament el registre d'Iva Id={ES}No ha se ha podido eliminar correctamente el registro de Iva Id=", "", False) & xIvRId & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            ' The reader may still be open if the error happened while reading, so it is closed
            ' before the connection.
            If myReader IsNot Nothing Then myReader.Close()
            If IsNothing(xConn) AndAlso mConnexió IsNot Nothing Then mConnexió.Close()
        End Try
        Eliminar = xEliminat
    End Function

    ''' <summary>
    ''' Fills only blank fields and never overwrites a value already set; fiscal data is loaded and
    ''' saving is done through LaActual, while xClsComptabilitat supplies the connection string and
    ''' the path shown on error. Returns True when the pass ends without an exception.
    ''' </summary>
    Public Function OmplirDadesIncompletesDeDadesFiscalsValorsDefecte(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xId As String, Optional ByVal xConn As OleDb.OleDbConnection = Nothing) As Boolean
        OmplirDadesIncompletesDeDadesFiscalsValorsDefecte = False
        Dim mEscriure As Boolean = False
        Dim vDadesFiscals As New clsGwDadesFiscals
        Dim vConn As New OleDb.OleDbConnection
        Try
            If IsNothing(xConn) Then
                vConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                vConn.Open()
            Else
                vConn = xConn
            End If

            ' A fresh fiscal-data object keyed on Me.IvRNif, so the record must already hold its
            ' NIF.
            vDadesFiscals.Carregar(LaActual, Me.IvRNif, vConn)

            ' A missing expedition date takes the date of the accounting entry header reached
            ' through clsAssentDet.
            If Me.IvRDataExpedicióFactura = pbDataBuida Then
                Me.IvRDataExpedicióFactura = Me.clsAssentDet.clsAssentCap.AscData
                mEscriure = True
            End If
            ' Country and identification type are copied only when the record has none and the
            ' fiscal data has one.
            If Me.IvRPaís = "" And vDadesFiscals.DadFisPaís <> "" Then
                Me.IvRPaís = vDadesFiscals.DadFisPaís
                mEscriure = True
            End If
            If Me.IvRTipusIdentificació = "" And vDadesFiscals.DadFisTipusId <> "" Then
                Me.IvRTipusIdentificació = vDadesFiscals.DadFisTipusId
                mEscriure = True
            End If
            ' Example: País "ES", a 9-character NIF and type "02" give an empty identification
            ' type.
            If Me.IvRPaís = "ES" And Len(Me.IvRNif) = 9 And Me.IvRTipusIdentificació = "02" Then
                Me.IvRTipusIdentificació = ""
                mEscriure = True
            End If

            ' All the following defaults apply only when LaActual has OpcióSII set.
            If LaActual.OpcióSII Then

                ' When none of the three is set, the order is: not subject, then exempt with its
                ' cause, then the fiscal data's type, or "S1" if that is blank; the record is
                ' always marked for writing.
                If Me.IvRNoExemptaTipus = "" And Not Me.IvRExempta And Not Me.IvRNoSubjecta Then
                    If vDadesFiscals.DAN_IvRNoSubjecta Then
                        Me.IvRNoSubjecta = True
                    Else
                        If vDadesFiscals.DAN_IvRExempta Then
                            Me.IvRExempta = True
                            Me.IvRCausaExempció = vDadesFiscals.DAN_IvRCausaExempció
                        Else
                            If vDadesFiscals.DAN_IvRNoExemptaTipus = "" Then
                                Me.IvRNoExemptaTipus = "S1"
                            Else
                                Me.IvRNoExemptaTipus = vDadesFiscals.DAN_IvRNoExemptaTipus
                            End If
                        End If
                    End If
                    mEscriure = True
                End If

                ' The fiscal data's invoice type wins; without one, "F1" is set only when
                ' IvRClaveOper is empty, otherwise the field stays blank and no write is flagged.
                If Me.IvRTipusFactura = "" Then
                    If vDadesFiscals.DAN_IvRTipusFactura = "" Then
                        If Me.IvRClaveOper = "" Then
                            Me.IvRTipusFactura = "F1"
                            mEscriure = True
                        End If
                    Else
                        Me.IvRTipusFactura = vDadesFiscals.DAN_IvRTipusFactura
                        mEscriure = True
                    End If
                End If

                ' Example: no default in the fiscal data and País "FR" gives "02"; with País blank
                ' the key stays empty, yet the record is still marked for writing.
                If Me.IvRClauRègimEspecial = "" Then
                    If vDadesFiscals.DAN_IvRClauRègimEspecial = "" Then
                        If Me.IvRPaís <> "" Then
                            If Me.IvRPaís = "ES" Then
                                Me.IvRClauRègimEspecial = "01"  'Operación de régimen general
                            Else
                                Me.IvRClauRègimEspecial = "02"  'Operación de exportación
                            End If
                        End If
                    Else
                        Me.IvRClauRègimEspecial = vDadesFiscals.DAN_IvRClauRègimEspecial
                    End If
                    mEscriure = True
                End If

                ' Example: País "ES" and a NIF starting with "N" give "EB"; a blank country with
                ' any other NIF leaves the type empty and flags no write.
                If Me.IvRTipusOperació = "" Then
                    If vDadesFiscals.DAN_IvRTipusOperació = "" Then
                        If (Me.IvRPaís <> "" And Me.IvRPaís <> "ES") Or (Left(Me.IvRNif, 1) = "N") Then
                            Me.IvRTipusOperació = "EB" 'Entrega de bienes
                            mEscriure = True
                        End If
                    Else
                        Me.IvRTipusOperació = vDadesFiscals.DAN_IvRTipusOperació
                        mEscriure = True
                    End If

                End If

                ' Example: series "A" and document "15" give "Factura núm.A/15"; with no series it
                ' is "Factura núm.15".
                If Me.IvRDescripcióOperació = "" Then
                    If vDadesFiscals.DAN_IvRDescripcióOperació = "" Then
                        If Me.IvRSerieFactura = "" Then
                            Me.IvRDescripcióOperació = "Factura núm." & IvRDocument
                        Else
                            Me.IvRDescripcióOperació = "Factura núm." & IvRSerieFactura & "/" & IvRDocument
                        End If
                    Else
                        Me.IvRDescripcióOperació = vDadesFiscals.DAN_IvRDescripcióOperació
                    End If
                    mEscriure = True
                End If


                ' The property reference and situation are copied from the fiscal data only when
                ' the record lacks them.
                If Me.IvRArrRefCad = "" And vDadesFiscals.DAN_IvRArrRefCad <> "" Then
                    Me.IvRArrRefCad = vDadesFiscals.DAN_IvRArrRefCad
                    mEscriure = True
                End If

                If Me.IvRArrSit = "" And vDadesFiscals.DAN_IvRArrSit <> "" Then
                    Me.IvRArrSit = vDadesFiscals.DAN_IvRArrSit
                    mEscriure = True
                End If

            End If


            ' Saves on the same connection only if something changed; Desar writes nothing while
            ' IvRId is 0, and its result does not affect the value returned here.
            If mEscriure Then Me.Desar(LaActual, vConn)

            OmplirDadesIncompletesDeDadesFiscalsValorsDefecte = True
            ' Only a connection opened here is closed; a caller's connection stays open.
            If IsNothing(xConn) Then
                vConn.Close()
                vConn.Dispose()
            End If
        Catch ex As Exception
            ' On an exception the result stays False.
            MsgBox("clsGWIvaRep.OmplirDadesIncompletesDeDadesFiscalsValorsDefecte" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

End Class
