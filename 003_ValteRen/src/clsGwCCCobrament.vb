' Holds one collection (cobrament) header from ccCobrCap, the receivable effects linked to it
' through ccCobrDet and the payable due items linked through ccCobrDetPagaments, and reads and
' writes them in an Access database over OleDb. CrearNouRegistre inserts a blank header and
' returns its autoincrement id through the shared OnRowUpdated handler, but it does not set
' CobrCapId. The caller must assign that id before Desar or the Afegir methods, which all key on
' CobrCapId. Carregar and CercarPerEfecte clear the object, set ClsComptabilitat and load the
' header plus counts and totals of the linked items. CarregarEfectesColecció and
' CarregarEfectesPagarColecció then fill the collections, using the ClsComptabilitat and CobrCapId
' those loads left behind. Database errors are caught inside the methods and shown in message
' boxes rather than rethrown, so callers see failure only through return values or fields left at
' their cleared values.
Imports System.Data.OleDb

''' <summary>
''' In-memory copy of one ccCobrCap row plus the totals and collections of its linked effects. The
''' public fields are the state that Desar writes back and that HiHaCanvisPendents compares against
''' the stored row.
''' </summary>
Public Class clsGwCCCobrament

#Region "Variables"
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Codi de cobrament
    ''' </summary>
    Public CobrCapId As Long
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Data de Cobrament
    ''' </summary>
    Public CobrCapData As Date
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Tipus ("EC", "EF", ..)
    ''' </summary>
    Public CobrCapTip As String
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Ascci de Cap al comptable
    ''' </summary>
    Public CobrCapAscIdCap As Double
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Compte comptable del Client
    ''' </summary>
    Public CobrCapClient As String
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Compte Cont de la Caixa
    ''' </summary>
    Public CobrCapCaixa As String
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Import
    ''' </summary>
    Public CobrCapImport As Double
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Descripció
    ''' </summary>
    Public CobrCapDescripció As String
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Numero de XEC si es pagament amb xec
    ''' </summary>
    Public CobrCapXec As Long
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Divisa
    ''' </summary>
    Public CobrCapDivisa As String
    ''' <summary>
    ''' Llegida des de la taula ccCobrCap  -> Import en divisa
    ''' </summary>
    Public CobrCapImportDivisa As Double

    ''' <summary>
    ''' Descripcio del Client agafada de la taula de Plan Comptable
    ''' </summary>
    Public xComDescripcióClient As String
    ''' <summary>
    ''' Descripcio  de la Caixa agafada de la taula de Plan Comptable
    ''' </summary>
    Public xComDescripcióCaixa As String

    ''' <summary>
    ''' Conexió a la comptabilitat activa.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat
    ''' <summary>
    ''' Objecte amb la informació completa del compte Client
    ''' </summary>
    Public ClsClient As New ValteRen.clsGwCompte
    ''' <summary>
    ''' Objecte amb la informació completa de la Caixa
    ''' </summary>
    Public ClsCaixa As New ValteRen.clsGwCompte

#Region "Efectes a Cobrar"
    ''' <summary>
    ''' Nombre d'efectes a cobrar
    ''' </summary>
    Public xEfectesQuants As Long
    ''' <summary>
    ''' Suma de co.CarImport de tots els efectes
    ''' </summary>
    Public xEfectesSuma As Double
    ''' <summary>
    ''' Suma de co.CarImportDivisa de tots els efectes
    ''' </summary>
    Public xEfectesSumaDivisa As Double
    ''' <summary>
    ''' Colecció amb tots els efectes a cobrar incloses dintre d'aquest cobrament.
    ''' </summary>
    Public ColEfectes As New Collection
#End Region

#Region "Efectes a Pagar"
    ''' <summary>
    ''' Nombre d'efectes a pagar
    ''' </summary>
    Public xEfectesPagarQuants As Long
    ''' <summary>
    ''' Suma de VenPagImport de tots els efectes a pagar
    ''' </summary>
    Public xEfectesPagarSuma As Double
    ''' <summary>
    ''' Suma de VenPagImportDivisa de tots els efectes a pagar
    ''' </summary>
    Public xEfectesPagarSumaDivisa As Double
    ''' <summary>
    ''' Colecció amb tots els efectes a pagar inclosos dintre d'aquest cobrament.
    ''' </summary>
    Public ColEfectesPagar As New Collection
#End Region

    ' Utilitzats per llegir el ID assignat internament per l'ordinador més platarformes per a identificar el registre creat.
    Private Shared mConn As OleDbConnection    ' Conexió a la base de dades Access.
    ''' <summary>
    ''' Shared by every instance. OnRowUpdated writes the new id here during CrearNouRegistre's
    ''' Update, and CrearNouRegistre reads it straight after. mConn above is likewise shared, and
    ''' every method that assigns it replaces the previous connection object.
    ''' </summary>
    Private Shared mNewId As Long               ' Guardara el ID proporcionat per Access al crear una fila en una taula amb autoincrement.

#End Region

#Region "subrutines/funcions"
    ''' <summary>
    ''' Links each effect id in xEfectes to this collection by inserting one ccCobrDet row per item,
    ''' and returns how many inserts reported exactly one affected row. CobrCapId must already hold
    ''' the header id, because it is concatenated into every insert.
    ''' </summary>
    Public Function AfegirEfectesCobrar(ByVal xClsComptabilitat As ValteRen.clsGwComptabilitat, ByVal xEfectes As Collection) As Integer
        Dim xAfegits As Integer = 0
        Dim mCmd As OleDbCommand
        Dim xSql As String
        Dim xRecordsAfectats As Integer
        Dim xMissatge As String

        ' On an exception the loop stops and the count reached so far is returned. For example,
        ' with three ids where the second insert throws, the result is 1 and the third id is never
        ' tried.
        Try
            mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            For Each xCarId As Object In xEfectes
                ' Each item of the collection is concatenated as it stands into the VALUES list,
                ' so the items must render as numeric CarId values.
                xSql = "INSERT INTO ccCobrDet (CobrDetCobrament, CobrDetEfecte) Values (" & CobrCapId & ", " & xCarId & ")"
                mCmd = New OleDbCommand(xSql, mConn)
                xRecordsAfectats = mCmd.ExecuteNonQuery()
                ' Any other affected-row count is reported to the user and the loop continues with
                ' the next effect instead of stopping.
                If xRecordsAfectats = 1 Then
                    xAfegits += 1
                Else
                    xMissatge = Trad(111, "ATENCIÓ !!", False) & fCR(1) & _
                        Trad("No s'ha pogut incloure l'efecte al cobrament: {ES}No se ha podido incluir el efecto en el cobro: ", "", False) & fCR(2) & "CarId : " & xCarId
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                End If
            Next
            mConn.Close()

        Catch ex As Exception
            ' Closes the shared connection before reporting, so the error does not leave it open.
            If mConn IsNot Nothing Then mConn.Close()
            MsgBox("ERROR clsGwCCCobrament.AfegirEfectesCobrar" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xAfegits
    End Function

    ''' <summary>
    ''' Same flow as AfegirEfectesCobrar, but the items are VenPagId values and the rows go to
    ''' ccCobrDetPagaments. The return value is the number of single-row inserts.
    ''' </summary>
    Public Function AfegirEfectesPagar(ByVal xClsComptabilitat As ValteRen.clsGwComptabilitat, ByVal xEfectes As Collection) As Integer
        Dim xAfegits As Integer = 0
        Dim mCmd As OleDbCommand
        Dim xSql As String
        Dim xRecordsAfectats As Integer
        Dim xMissatge As String

        Try
            mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            ' Each item is concatenated into the SQL as it stands, together with the current
            ' CobrCapId.
            For Each xVenPagId As Object In xEfectes
                xSql = "INSERT INTO ccCobrDetPagaments (CobrDetPagCobrament, CobrDetPagVenPagId) Values (" & CobrCapId & ", " & xVenPagId & ")"
                mCmd = New OleDbCommand(xSql, mConn)
                xRecordsAfectats = mCmd.ExecuteNonQuery()
                If xRecordsAfectats = 1 Then
                    xAfegits += 1
                Else
                    xMissatge = Trad(111, "ATENCIÓ !!", False) & fCR(1) & _
                        Trad("No s'ha pogut incloure l'efecte al cobrament: {ES}No se ha podido incluir el efecto en el cobro: ", "", False) & fCR(2) & "VenPagId : " & xVenPagId
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                End If
            Next
            mConn.Close()

        Catch ex As Exception
            ' Only the message is shown here; the count of rows inserted before the exception is
            ' still returned below.
            MsgBox("ERROR clsGwCCCobrament.AfegirEfectesPagar" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xAfegits
    End Function

    ''' <summary>
    ''' Resets every header field, description, counter, total and both collections.
    ''' ClsComptabilitat, ClsClient and ClsCaixa are left untouched. Carregar and CercarPerEfecte
    ''' call it first, so a failed or empty load leaves the object in this cleared state.
    ''' </summary>
    Public Sub Buidar()
        CobrCapId = 0
        ' pbDataBuida is the empty-date value this code uses instead of a real date.
        ' NullToDataBuida also maps database nulls to it, so cleared and null dates compare equal.
        CobrCapData = pbDataBuida
        CobrCapTip = ""

        CobrCapAscIdCap = 0
        CobrCapClient = ""
        CobrCapCaixa = ""
        CobrCapImport = 0
        CobrCapDescripció = ""
        CobrCapXec = 0
        CobrCapDivisa = ""
        CobrCapImportDivisa = 0

        xComDescripcióClient = ""
        xComDescripcióCaixa = ""

        ColEfectes.Clear()
        xEfectesQuants = 0
        xEfectesSuma = 0
        xEfectesSumaDivisa = 0

        ColEfectesPagar.Clear()
        xEfectesPagarQuants = 0
        xEfectesPagarSuma = 0
        xEfectesPagarSumaDivisa = 0
    End Sub

    ''' <summary>
    ''' Loads the header row for xId plus the count and totals of its linked effects; it does not
    ''' fill ColEfectes or ColEfectesPagar. It stores xClsComptabilitat in ClsComptabilitat before
    ''' anything else, so the collection loaders can run afterwards even if this load fails.
    ''' </summary>
    Public Sub Carregar(ByVal xClsComptabilitat As ValteRen.clsGwComptabilitat, ByVal xId As Long)
        Buidar()

        ClsComptabilitat = xClsComptabilitat
        ' Starts as Nothing so the Catch block can tell whether the connection was ever created.
        Dim ConnexioBD As OleDbConnection = Nothing

        Try
            ' An id of 0 skips all database access and leaves the object cleared. CercarPerEfecte
            ' relies on this when no collection contains the effect.
            If xId <> 0 Then
                ' CREACIO DE L'String DE CONNEXIO
                ConnexioBD = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                ConnexioBD.Open()

                ' *************************************************************
                '   Dades generals del Cobrament
                ' *************************************************************
                Dim Sql As String = "SELECT ccCobrCap.*, ComptesClient.ComDescripció AS xComDescripcióClient, ComptesCaixa.ComDescripció AS xComDescripcióCaixa " & _
                                        "FROM (ccCobrCap LEFT JOIN Comptes AS ComptesClient ON ccCobrCap.CobrCapClient = ComptesClient.ComCodi) LEFT JOIN Comptes AS ComptesCaixa ON ccCobrCap.CobrCapCaixa = ComptesCaixa.ComCodi " & _
                                        "Where CobrCapId = " & xId

                Dim da As New OleDbDataAdapter(Sql, ConnexioBD)
                Dim dt As New DataTable
                da.Fill(dt)

                If dt.Rows.Count > 0 Then
                    Dim dr As DataRow = dt.Rows(0)
                    If dr IsNot Nothing Then
                        With dr
                            ' Taken from the row rather than from xId, so CobrCapId stays 0 when
                            ' no row matched. HiHaCanvisPendents detects a missing record through
                            ' exactly this.
                            CobrCapId = .Item("CobrCapId")
                            CobrCapData = NullToDataBuida(.Item("CobrCapData"))
                            ' Concatenating "" turns a DBNull into an empty string. NullToZero
                            ' plays the same role for the numeric columns below.
                            CobrCapTip = .Item("CobrCapTip") & ""

                            CobrCapAscIdCap = NullToZero(.Item("CobrCapAscIdCap"))
                            CobrCapClient = .Item("CobrCapClient") & ""
                            CobrCapCaixa = .Item("CobrCapCaixa") & ""

                            CobrCapImport = NullToZero(.Item("CobrCapImport"))
                            CobrCapDescripció = .Item("CobrCapDescripció") & ""

                            CobrCapXec = NullToZero(.Item("CobrCapXec"))

                            CobrCapDivisa = .Item("CobrCapDivisa") & ""
                            CobrCapImportDivisa = NullToZero(.Item("CobrCapImportDivisa"))

                            xComDescripcióClient = .Item("xComDescripcióClient") & ""
                            xComDescripcióCaixa = .Item("xComDescripcióCaixa") & ""
                        End With
                    End If
                End If
                dt.Dispose()
                da.Dispose()


                ' *************************************************************
                '   Dades dels Efectes del Cobrament
                ' *************************************************************
                Sql = "SELECT ccCartera.*, ccCobrDet.* " & _
                    "FROM ccCobrDet INNER JOIN ccCartera ON ccCobrDet.CobrDetEfecte = ccCartera.CarId " & _
                        "WHERE ccCobrDet.CobrDetCobrament = " & xId

                da = New OleDbDataAdapter(Sql, ConnexioBD)
                dt = New DataTable
                da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows
                        xEfectesQuants += 1
                        ' Effects in situation "Z" are counted but left out of both sums. For
                        ' example, with effects of 100.10, 50 (situation Z) and 25.25, the result
                        ' is xEfectesQuants = 3 and xEfectesSuma = 125.35.
                        If (dr("CarSituació") & "") <> "Z" Then
                            xEfectesSuma += NullToZero(dr("CarImport"))
                            xEfectesSumaDivisa += NullToZero(dr("CarImportDivisa"))
                        End If
                    Next
                    dt.Dispose()
                    da.Dispose()
                    ' Rounds to 2 decimals only after summing, so the floating-point drift of many
                    ' additions is removed once.
                    xEfectesSuma = Math.Round(xEfectesSuma, 2)
                    xEfectesSumaDivisa = Math.Round(xEfectesSumaDivisa, 2)
                End If

                ' *************************************************************
                '   Dades dels Efectes a pagar del Cobrament
                ' *************************************************************
                If LaActual.OpcióVencimPaga Then
                    Sql = "SELECT VencimPaga.*, ccCobrDetPagaments.* " & _
                        "FROM ccCobrDetPagaments INNER JOIN VencimPaga ON ccCobrDetPagaments.CobrDetPagVenPagId = VencimPaga.VenPagId " & _
                            "WHERE ccCobrDetPagaments.CobrDetPagCobrament = " & xId

                    da = New OleDbDataAdapter(Sql, ConnexioBD)
                    dt = New DataTable
                    da.Fill(dt)
                    If dt.Rows.Count > 0 Then
                        For Each dr As DataRow In dt.Rows
                            xEfectesPagarQuants += 1
                            xEfectesPagarSuma += NullToZero(dr("VenPagImport"))
                            xEfectesPagarSumaDivisa += NullToZero(dr("VenPagImportDivisa"))
                        Next
                        dt.Dispose()
                        da.Dispose()
                    End If
                End If

                ConnexioBD.Close()
                ConnexioBD.Dispose()
            End If
        Catch ex As Exception
            ' Disposes rather than closes; for an OleDbConnection this also closes it if it is
            ' open.
            If ConnexioBD IsNot Nothing Then ConnexioBD.Dispose()
            MessageBox.Show("ERROR clsGwCCCobrament.Carregar " & _
                            fCR(2) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the most recent collection that contains effect xCarId and loads it through Carregar.
    ''' If no collection links to the effect, Carregar receives 0 and the object stays cleared.
    ''' </summary>
    Public Sub CercarPerEfecte(ByVal xClsComptabilitat As ValteRen.clsGwComptabilitat, ByVal xCarId As Long)
        Buidar()

        ClsComptabilitat = xClsComptabilitat

        Try
            If xCarId <> 0 Then
                Dim xCobrCapId As Long = 0

                ' CREACIO DE L'String DE CONNEXIO
                Dim ConnexioBD As New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                ConnexioBD.Open()

                ' *************************************************************
                '   Dades generals del Cobrament
                ' *************************************************************
                Dim Sql As String = "SELECT ccCobrCap.*, ccCobrDet.CobrDetEfecte " & _
                    "FROM ccCobrCap INNER JOIN ccCobrDet ON ccCobrCap.CobrCapId = ccCobrDet.CobrDetCobrament " & _
                    "WHERE ccCobrDet.CobrDetEfecte = " & xCarId & " " & _
                    "ORDER BY ccCobrCap.CobrCapData DESC"

                Dim da As New OleDbDataAdapter(Sql, ConnexioBD)
                Dim dt As New DataTable
                da.Fill(dt)

                If dt.Rows.Count > 0 Then
                    Dim dr As DataRow = dt.Rows(0)
                    If dr IsNot Nothing Then
                        With dr
                            xCobrCapId = .Item("CobrCapId")
                        End With
                    End If
                End If
                dt.Dispose()
                da.Dispose()

                ConnexioBD.Close()
                ConnexioBD.Dispose()

                ' Carregar calls Buidar again and reloads everything, including ClsComptabilitat,
                ' for the id found.
                Carregar(xClsComptabilitat, xCobrCapId)
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR clsGwCCCobrament.CercarPerEfecte " & _
                            fCR(2) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a header row holding only CobrCapImport = 0 and returns the autoincrement CobrCapId
    ''' that Access assigned, or 0 if anything failed. The object's own fields, CobrCapId included,
    ''' are not changed.
    ''' </summary>
    Public Function CrearNouRegistre(ByVal xClsComptabilitat As ValteRen.clsGwComptabilitat) As Long
        Dim xNouId As Long = 0

        Try
            mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)

            mConn.Open()

            ' Crear l'objecte d'inserció de dades.
            Dim adapter As OleDbDataAdapter
            ' Filling the table with the CobrCapId column gives it the schema needed for NewRow.
            ' Rows.Add then makes the adapter run InsertCommand once on Update.
            adapter = New OleDbDataAdapter("Select CobrCapId From ccCobrCap", mConn)
            ' The insert takes no parameters, so the values of the added DataRow are never sent;
            ' every new header starts with CobrCapImport = 0 and database defaults elsewhere.
            adapter.InsertCommand = New OleDbCommand("INSERT INTO ccCobrCap (CobrCapImport) Values(0)", mConn)
            Dim objtable As New DataTable()
            adapter.Fill(objtable)

            ' Declarar un objecte de fila i omplir-lo d'una fila nova.
            Dim objRow As DataRow
            objRow = objtable.NewRow()
            ' ALERTA ! Els camps amb claus ajenes i obligatories s'han de posar !!!

            ' Posar la fila a l'objecte taula i actualizar la base de dades.
            objtable.Rows.Add(objRow)

            ' I ara el truc.
            ' Declarem l'event per mostrar les dades actualitzades a l'hora de fer l'Update.
            AddHandler adapter.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            adapter.Update(objtable)

            ' mNewId was set by OnRowUpdated during Update. If Update threw, this line is skipped
            ' and the function returns 0.
            xNouId = mNewId
            mConn.Close()

        Catch ex As Exception
            If mConn IsNot Nothing Then mConn.Close()
            MsgBox("ERROR clsGwCCCobrament.CrearNouRegistre" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xNouId
    End Function

    ''' <summary>
    ''' Carrega al objecte l'ID del registre recentment creat.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="args"></param>
    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDbRowUpdatedEventArgs)
        ' Carregar l'ID assignat pel sistema.
        mNewId = 0

        ' In Access, SELECT @@IDENTITY returns the last autoincrement value generated on this same
        ' connection. That is why it goes through mConn and not through a new connection.
        Dim cmd As New OleDbCommand("SELECT @@IDENTITY", mConn)
        ' Only inserted rows produce an id; for any other statement type mNewId stays 0.
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(cmd.ExecuteScalar)

            ' Copies the id into the DataTable row as well, so the local row matches the stored
            ' record.
            args.Row("CobrCapId") = mNewId
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ColEfectes and the receivable count and totals for the current CobrCapId. It reads
    ''' through ClsComptabilitat, so Carregar or CercarPerEfecte must have set that first.
    ''' </summary>
    Public Sub CarregarEfectesColecció()
        Try
            ColEfectes.Clear()
            xEfectesQuants = 0
            xEfectesSuma = 0
            xEfectesSumaDivisa = 0

            Dim ConnexioBD As New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
            ConnexioBD.Open()

            ' Ordering by CobrDetId keeps the effects in the order they were linked.
            Dim Sql As String = "SELECT ccCartera.*, ccCobrDet.* " & _
                    "FROM ccCobrDet LEFT JOIN ccCartera ON ccCobrDet.CobrDetEfecte = ccCartera.CarId " & _
                    "WHERE ccCobrDet.CobrDetCobrament = " & CobrCapId & " Order by CobrDetId"

            Dim da As New OleDbDataAdapter(Sql, ConnexioBD)
            Dim dt As New DataTable
            Dim Key(0) As DataColumn
            da.Fill(dt)

            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    Dim xDet As New clsGwCCEfecte
                    With xDet
                        .CarId = NullToZero(dr("CarId"))
                        .CarFactura = NullToZero(dr("CarFactura"))
                        .CarFacturaEfecte = NullToZero(dr("CarFacturaEfecte"))
                        .CarImport = NullToZero(dr("CarImport"))
                        .CarVenciment = NullToDataBuida(dr("CarVenciment"))
                        .CarFormaPaga = dr("CarFormaPaga") & ""

                        .CarSituació = dr("CarSituació") & ""
                        .CarDataSituació = NullToDataBuida(dr("CarDataSituació"))

                        .CarObservacions = dr("CarObservacions") & ""

                        .CarImpagat = dr("CarImpagat")

                        .CarCCBanc = dr("CarCCBanc") & ""
                        .CarImportDivisa = NullToZero(dr("CarImportDivisa"))

                        .CarAgrupatId = NullToZero(dr("CarAgrupatId"))
                        .CarReclamPagNumero = NullToZero(dr("CarReclamPagNumero"))
                        .CarReclamPagData = NullToDataBuida(dr("CarReclamPagData"))
                        .CarReclamPagSel = dr("CarReclamPagSel")
                        .CarOrigenTipus = dr("CarOrigenTipus") & ""
                        .CarObservacions2 = dr("CarObservacions2") & ""
                        .CarIbanPrefix = dr("CarIbanPrefix") & ""
                        .CarBic = dr("CarBic") & ""
                        .CarMandatReferència = dr("CarMandatReferència") & ""
                        .CarMandatDataSignatura = NullToDataBuida(dr("CarMandatDataSignatura"))
                        .CarConcepteDescriptiuRebut = dr("CarConcepteDescriptiuRebut") & ""

                        ' Each effect loads its own invoice through clsGwCCFactura.Carregar, so a
                        ' collection with n effects costs n further invoice loads.
                        .ClsFactura = New clsGwCCFactura
                        .ClsFactura.Carregar(ClsComptabilitat, .CarFactura)

                        xEfectesQuants += 1
                        ' Uses the same rule as Carregar: "Z" effects are counted and added to the
                        ' collection but kept out of the sums.
                        If .CarSituació <> "Z" Then
                            xEfectesSuma += .CarImport
                            xEfectesSumaDivisa += .CarImportDivisa
                        End If
                    End With
                    ColEfectes.Add(xDet)
                Next

                dt.Dispose()
                da.Dispose()

                ' Rounded to 2 decimals, so these totals match the ones Carregar computes for the
                ' same effects.
                xEfectesSuma = Math.Round(xEfectesSuma, 2)
                xEfectesSumaDivisa = Math.Round(xEfectesSumaDivisa, 2)
            End If
            ConnexioBD.Close()
            ConnexioBD.Dispose()
        Catch ex As Exception
            MsgBox("clsGwCCCobrament.CarregarEfectesColecció" & fCR(1) & _
                Trad("ERROR llegint la taula 'ccFactures' de {ES}ERROR leyendo la tabla 'ccFactures' de", "", True) & fCR(1) & ClsComptabilitat.NomArxiu & fCR(2) & _
                ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds ColEfectesPagar and the payable count and totals for the current CobrCapId, ordered
    ''' by due date. Like CarregarEfectesColecció, it needs ClsComptabilitat already set. It does
    ''' not check LaActual.OpcióVencimPaga.
    ''' </summary>
    Public Sub CarregarEfectesPagarColecció()
        Try
            ColEfectesPagar.Clear()
            xEfectesPagarQuants = 0
            xEfectesPagarSuma = 0
            xEfectesPagarSumaDivisa = 0

            Dim ConnexioBD As New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
            ConnexioBD.Open()

            Dim Sql As String = "SELECT ccCobrDetPagaments.*, VencimPaga.*, Comptes.ComDescripció " &
                    "FROM (ccCobrDetPagaments LEFT JOIN VencimPaga ON ccCobrDetPagaments.CobrDetPagVenPagId = VencimPaga.VenPagId) LEFT JOIN Comptes " &
                    "ON VencimPaga.VenPagProveidor = Comptes.ComCodi " &
                    "Where CobrDetPagCobrament = " & CobrCapId & " Order by VenPagVenciment"

            Dim da As New OleDbDataAdapter(Sql, ConnexioBD)
            Dim dt As New DataTable
            Dim Key(0) As DataColumn
            da.Fill(dt)

            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    Dim xEfecte As New clsGwVencimPaga
                    With xEfecte
                        .VenPagId = dr("VenPagId")
                        .VenPagData = NullToDataBuida(dr("VenPagData"))
                        .VenPagVenciment = NullToDataBuida(dr("VenPagVenciment"))
                        .VenPagProveidor = dr("VenPagProveidor") & ""
                        .VenPagBanc = dr("VenPagBanc") & ""
                        .VenPagImport = NullToZero(dr("VenPagImport"))
                        .VenPagDivisa = dr("VenPagDivisa") & ""
                        .VenPagImportDivisa = NullToZero(dr("VenPagImportDivisa"))
                        .VenPagControl = dr("VenPagControl") & ""
                        .VenPagSituació = dr("VenPagSituació") & ""
                        .VenPagDataSituació = NullToDataBuida(dr("VenPagDataSituació"))
                        .VenPagObservacions = dr("VenPagObservacions") & ""
                        .VenPagAsdIdDet = NullToZero(dr("VenPagAsdIdDet"))

                        ' These totals are not rounded, unlike the receivable ones.
                        xEfectesPagarQuants += 1
                        xEfectesPagarSuma += .VenPagImport
                        xEfectesPagarSumaDivisa += .VenPagImportDivisa
                    End With
                    ColEfectesPagar.Add(xEfecte)
                Next

                dt.Dispose()
                da.Dispose()
            End If

            ConnexioBD.Close()
            ConnexioBD.Dispose()
        Catch ex As Exception
            MsgBox("clsGwCCCobrament.CarregarEfectesPagarColecció" & fCR(1) &
                   Trad("ERROR llegint la taula 'ccFactures' de {ES}ERROR leyendo la tabla 'ccFactures' de", "", True) & fCR(1) & ClsComptabilitat.NomArxiu & fCR(2) &
                   ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every header field back to the existing row with an UPDATE, so the row must already
    ''' exist, normally created by CrearNouRegistre. Returns True only when exactly one row was
    ''' updated.
    ''' </summary>
    Public Function Desar(ByVal xClsComptabilitat As ValteRen.clsGwComptabilitat) As Boolean
        Dim xSql As String

        Dim xRecordsAfectats As Long
        Dim mCmd As OleDbCommand


        ' Stays False on every path except the single-row update, including the exception path.
        Desar = False
        Dim ConnexioBD As OleDbConnection = Nothing
        Try

            ' The aSql helpers format each value as an SQL literal: aSqlDate for the date,
            ' aSqlString for text and aSqlPunt for numbers. CobrCapXec is converted to text and
            ' written with aSqlString.
            xSql = "UPDATE ccCobrCap Set " & _
                "CobrCapData = " & aSqlDate(CobrCapData, True) & ", " & _
                "CobrCapTip = " & aSqlString(CobrCapTip, False) & ", " & _
                "CobrCapAscIdCap  = " & aSqlPunt(CobrCapAscIdCap) & ", " & _
                "CobrCapClient = " & aSqlString(CobrCapClient, False) & ", " & _
                "CobrCapCaixa = " & aSqlString(CobrCapCaixa, False) & ", " & _
                "CobrCapImport = " & aSqlPunt(CobrCapImport) & ", " & _
                "CobrCapDescripció = " & aSqlString(CobrCapDescripció, False) & ", " & _
                "CobrCapXec = " & aSqlString(CStr(CobrCapXec), False) & ", " & _
                "CobrCapDivisa = " & aSqlString(CobrCapDivisa, False) & ", " & _
                "CobrCapImportDivisa = " & aSqlPunt(CobrCapImportDivisa) & " " & _
                "WHERE CobrCapId = " & aSqlPunt(CobrCapId)

            ' CREACIO DE L'String DE CONNEXIO
            ConnexioBD = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            ConnexioBD.Open()

            mCmd = New OleDbCommand(xSql, ConnexioBD)
            xRecordsAfectats = mCmd.ExecuteNonQuery()

            ' Zero affected rows means no header has this CobrCapId, for example when the id
            ' returned by CrearNouRegistre was never assigned.
            If xRecordsAfectats = 1 Then
                Desar = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & _
                       Trad("No s'ha pogut desar el cobrament{ES}No ha se ha podido guardar el cobro", "", False) & ".  " & "CobrCapId = " & CobrCapId, MsgBoxStyle.Exclamation)
            End If
            ConnexioBD.Close()
            ConnexioBD.Dispose()


        Catch ex As Exception
            If ConnexioBD IsNot Nothing Then ConnexioBD.Dispose()
            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & _
                   Trad("No s'ha pogut desar el cobrament{ES}No ha se ha podido guardar el cobro", "", False) & ".  " & "CobrCapId = " & CobrCapId & fCR(2) & _
                   ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Deletes only the ccCobrCap header row; this method issues no delete on ccCobrDet or
    ''' ccCobrDetPagaments. Returns True whenever CobrCapId is nonzero and the command ran, even if
    ''' no row matched.
    ''' </summary>
    Public Function Eliminar(ByVal xClsComptabilitat As ValteRen.clsGwComptabilitat) As Boolean
        Try
            Dim xNumRegistres As Long
            'Crear l'objecte de connexió a la base de dades
            mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)

            'Obrir la connexió
            mConn.Open()

            ' With CobrCapId = 0 nothing is deleted and the function keeps its default return
            ' value of False.
            If CobrCapId <> 0 Then
                ' Crear l'objecte Command que permetra executar la instrucció SQL d'eliminar
                Dim mCmd As New OleDbCommand("Delete From ccCobrCap Where CobrCapId = " & CobrCapId, mConn)
                xNumRegistres = mCmd.ExecuteNonQuery
                Eliminar = True
            End If
            'Tancar la connexió i destruir els objectes de base de dades que ja no ens calen
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            MsgBox("ERROR clsGwCCCobrament.Eliminar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Removes the link between effect xCobrDetEfecte and this collection only. Rows linking the
    ''' same effect to other collections are kept, because CobrCapId is also in the WHERE clause.
    ''' </summary>
    Public Function EliminarEfecte(ByVal xClsComptabilitat As ValteRen.clsGwComptabilitat, ByVal xCobrDetEfecte As Long) As Boolean
        EliminarEfecte = False
        Try
            If xCobrDetEfecte <> 0 Then
                'Crear l'objecte de connexió a la base de dades
                mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)

                'Obrir la connexió
                mConn.Open()

                Dim xSql As String = "Delete From ccCobrDet Where CobrDetEfecte = " & xCobrDetEfecte & " And CobrDetCobrament = " & CobrCapId

                ' Crear l'objecte Command que permetra executar la instrucció SQL d'eliminar
                Dim mCmd As New OleDbCommand(xSql, mConn)
                Dim xNumRegistres As Long
                xNumRegistres = mCmd.ExecuteNonQuery
                ' Set once the command has run, whatever number of rows it removed.
                EliminarEfecte = True
                'Tancar la connexió i destruir els objectes de base de dades que ja no ens calen
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCCCobrament.EliminarEfecte " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Payable counterpart of EliminarEfecte. It unlinks due item xCobrDetPagVenPagId from this
    ''' collection only and returns True once the delete has run.
    ''' </summary>
    Public Function EliminarEfectePagar(ByVal xClsComptabilitat As ValteRen.clsGwComptabilitat, ByVal xCobrDetPagVenPagId As Long) As Boolean
        EliminarEfectePagar = False
        Try
            If xCobrDetPagVenPagId <> 0 Then
                'Crear l'objecte de connexió a la base de dades
                mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)

                'Obrir la connexió
                mConn.Open()

                Dim xSql As String = "Delete From ccCobrDetPagaments Where CobrDetPagVenPagId = " & xCobrDetPagVenPagId & " And CobrDetPagCobrament = " & CobrCapId

                ' Crear l'objecte Command que permetra executar la instrucció SQL d'eliminar
                Dim mCmd As New OleDbCommand(xSql, mConn)
                Dim xNumRegistres As Long
                xNumRegistres = mCmd.ExecuteNonQuery
                ' True even when no row matched; False only for a zero id or an exception.
                EliminarEfectePagar = True
                'Tancar la connexió i destruir els objectes de base de dades que ja no ens calen
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCCCobrament.EliminarEfectePagar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Loads the stored header into a fresh instance and compares each header field with the values
    ''' in memory. Every differing field adds a line "field: stored / current" to pbCanvisPendents.
    ''' The linked effects and account descriptions are not compared.
    ''' </summary>
    Public Function HiHaCanvisPendents(ByVal xClsComptabilitat As ValteRen.clsGwComptabilitat) As Boolean
        HiHaCanvisPendents = False

        ' COMPROVACIONS REBUDES 
        pbCanvisPendents = ""

        Dim xAux As clsGwCCCobrament
        xAux = New clsGwCCCobrament
        With xAux
            ' If the row no longer exists, the fresh copy stays cleared, and its CobrCapId of 0
            ' shows up as a change against any nonzero id.
            .Carregar(xClsComptabilitat, CobrCapId)
            If .CobrCapId <> CobrCapId Then pbCanvisPendents &= "CobrCapId:  " & .CobrCapId & " / " & CobrCapId & fCR(1)
            If .CobrCapAscIdCap <> CobrCapAscIdCap Then pbCanvisPendents &= "CobrCapAscIdCap:  " & .CobrCapAscIdCap & " / " & CobrCapAscIdCap & fCR(1)
            If .CobrCapCaixa <> CobrCapCaixa Then pbCanvisPendents &= "CobrCapCaixa :  " & .CobrCapCaixa & " / " & CobrCapCaixa & fCR(1)
            If .CobrCapClient <> CobrCapClient Then pbCanvisPendents &= "CobrCapClient:  " & .CobrCapClient & " / " & CobrCapClient & fCR(1)
            If .CobrCapData <> CobrCapData Then pbCanvisPendents &= "CobrCapData:  " & .CobrCapData & " / " & CobrCapData & fCR(1)
            If .CobrCapDescripció <> CobrCapDescripció Then pbCanvisPendents &= "CobrCapDescripció:  " & .CobrCapDescripció & " / " & CobrCapDescripció & fCR(1)
            If .CobrCapDivisa <> CobrCapDivisa Then pbCanvisPendents &= "CobrCapDivisa:  " & .CobrCapDivisa & " / " & CobrCapDivisa & fCR(1)
            If .CobrCapImport <> CobrCapImport Then pbCanvisPendents &= "CobrCapImport:  " & .CobrCapImport & " / " & CobrCapImport & fCR(1)
            If .CobrCapImportDivisa <> CobrCapImportDivisa Then pbCanvisPendents &= "CobrCapImportDivisa:  " & .CobrCapImportDivisa & " / " & CobrCapImportDivisa & fCR(1)
            If .CobrCapTip <> CobrCapTip Then pbCanvisPendents &= "CobrCapTip:  " & .CobrCapTip & " / " & CobrCapTip & fCR(1)
            If .CobrCapXec <> CobrCapXec Then pbCanvisPendents &= "CobrCapXec:  " & .CobrCapXec & " / " & CobrCapXec & fCR(1)
        End With
        ' Any text gathered in pbCanvisPendents means a pending change; the list stays available
        ' there for the caller to show.
        HiHaCanvisPendents = (pbCanvisPendents <> "")
    End Function

#End Region

End Class
