''' <summary>
''' Holds one invoice row from ccFactures in public fields, together with linked account and agent
''' objects and totals taken from its ccCartera effect rows. Carregar first calls Buidar to reset
''' everything, then reads the row by FacId, loads the linked objects and sums the effects.
''' CarregarEfectesColecció later rebuilds ColEfectes and recomputes the same totals.
''' CrearNovaFactura inserts the fields and reads the row back to learn its FacId, Desar updates by
''' FacId and Eliminar deletes by FacId. Carregar, CarregarEfectesColecció, Desar and error messages
''' take connection details from the ClsComptabilitat field, so Carregar must run before them. Every
''' failure is shown in a message box, and the method then returns its default result instead of
''' raising.
''' </summary>
Public Class clsGwCCFactura
    ''' <summary>
    ''' Row key. Carregar reads nothing when it is given a zero id, so a zero FacId after Carregar
    ''' means no row was loaded.
    ''' </summary>
    Public FacId As Long
    Public FacSerie As String
    Public FacNúmero As Long
    Public FacData As Date
    Public FacClient As String
    Public FacDescompte As String
    Public FacGrup As String
    Public FacImportTotal As Double
    Public FacAgent As String
    Public FacObservacions As String
    Public FacAsdIdDet As Long
    Public FacDivisa As String
    Public FacImportTotalDivisa As Double
    Public FacGerent As String
    Public FacText As String

    ''' <summary>
    ''' The x-prefixed fields are worked out in code and are not table columns. Quants counts every
    ''' cartera row. Suma leaves out rows whose situation is "Z". Pendents counts only rows with an
    ''' empty situation. For example, rows ("",100), ("X",50) and ("Z",30) give Quants 3, Suma 150,
    ''' QuantsPendents 1 and SumaPendents 100.
    ''' </summary>
    Public xSèrie_i_Número As String
    Public xEfectesQuants As Long
    Public xEfectesSuma As Double
    Public xEfectesSumaDivisa As Double
    Public xEfectesQuantsPendents As Long
    Public xEfectesSumaPendents As Double
    Public xEfectesSumaDivisaPendents As Double

    ''' <summary>
    ''' Source of CadenaConnexió, Camí and NomArxiu for this object. Carregar replaces it, and
    ''' Buidar leaves it as it is.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat
    Public ClsClient As New clsGwCompte
    Public ClsDescompte As New clsGwCompte
    Public ClsAgent As New clsGWCCAgent
    ''' <summary>
    ''' Only CarregarEfectesColecció fills this collection. Carregar empties it through Buidar but
    ''' does not refill it.
    ''' </summary>
    Public ColEfectes As New Collection

    ''' <summary>
    ''' Puts every field back to its empty value and empties the linked objects in place.
    ''' ClsComptabilitat is kept, so a cleared object can still reach the same database.
    ''' </summary>
    Public Sub Buidar()
        Try
            FacId = 0
            FacSerie = ""
            FacNúmero = 0
            FacData = pbDataBuida
            FacClient = ""
            FacDescompte = ""
            FacGrup = ""
            FacImportTotal = 0
            FacAgent = ""
            FacObservacions = ""
            FacAsdIdDet = 0
            FacDivisa = ""
            FacImportTotalDivisa = 0
            FacGerent = ""
            FacText = ""

            ClsClient.Buidar()
            ClsDescompte.Buidar()
            ClsAgent.Buidar()
            ColEfectes.Clear()

            xSèrie_i_Número = ""
            xEfectesQuants = 0
            xEfectesQuantsPendents = 0
            xEfectesSuma = 0
            xEfectesSumaPendents = 0
            xEfectesSumaDivisa = 0
            xEfectesSumaDivisaPendents = 0

        Catch ex As Exception
            Dim missatge As String
            missatge = "clsGwCCFactura.Buidar" & fCR(1)
            missatge = missatge & Trad("ERROR buidant clsGWCCFactura{ES}ERROR vaciando clsGWCCFactura", "", True)
            MsgBox(missatge & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the invoice whose FacId is xId and sums its effects. Because Buidar runs first, a zero
    ''' id or a missing row leaves the object empty. It still points at the new accounting object.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long)
        Dim drLocal As DataRow
        Dim sSql As String
        Dim daLocal As OleDb.OleDbDataAdapter
        Dim dTableLocal As DataTable
        Dim objectCp(0) As DataColumn
        Dim cnAccess As OleDb.OleDbConnection

        Buidar()
        ClsComptabilitat = xClsComptabilitat
        ' The Long is tested as a Boolean, so any nonzero id, negative ones too, goes on to the
        ' query.
        If xId Then

            Try
                cnAccess = New OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexió)
                cnAccess.Open()

                sSql = "Select * From ccFactures Where FacId = " & xId
                daLocal = New OleDb.OleDbDataAdapter(sSql, cnAccess)
                dTableLocal = New DataTable
                daLocal.Fill(dTableLocal)

                If dTableLocal.Rows.Count > 0 Then
                    drLocal = dTableLocal.Rows(0)
                    If Not drLocal Is Nothing Then
                        FacId = drLocal("FacId")
                        ' Appending "" turns a DBNull column into an empty string. The series is
                        ' also trimmed here, but CrearNovaFactura does not trim it.
                        FacSerie = Trim(drLocal("FacSerie") & "")
                        FacNúmero = drLocal("FacNúmero")
                        ' For example, series "A" with number 12 gives "A / 12", and an empty
                        ' series gives just "12".
                        If FacSerie = "" Then
                            xSèrie_i_Número = FacNúmero
                        Else
                            xSèrie_i_Número = FacSerie & " / " & FacNúmero
                        End If
                        ' IIf evaluates both branches. That is harmless here because each branch
                        ' only reads the row.
                        FacData = IIf(IsDBNull(drLocal("FacData")), pbDataBuida, drLocal("FacData"))
                        FacClient = drLocal("FacClient") & ""
                        FacDescompte = drLocal("FacDescompte") & ""
                        FacGrup = drLocal("FacGrup") & ""
                        ' FacImportTotal, FacAsdIdDet and FacImportTotalDivisa are assigned with
                        ' no DBNull check, so a null in any of them raises and jumps to the Catch
                        ' block. The fields set before that point keep their values.
                        FacImportTotal = drLocal("FacImportTotal")
                        FacAgent = drLocal("FacAgent") & ""
                        FacObservacions = drLocal("FacObservacions") & ""
                        FacAsdIdDet = drLocal("FacAsdIdDet")
                        FacDivisa = drLocal("FacDivisa") & ""
                        FacImportTotalDivisa = drLocal("FacImportTotalDivisa")
                        FacGerent = drLocal("FacGerent") & ""
                        FacText = drLocal("FacText") & ""

                        ' The linked client, discount and agent objects are looked up by the codes
                        ' just read, over their own access paths.
                        ClsClient.Carregar(ClsComptabilitat, FacClient, Nothing)
                        ClsDescompte.Carregar(ClsComptabilitat, FacDescompte, Nothing)
                        ClsAgent.Carregar(ClsComptabilitat, FacAgent)

                    End If
                    dTableLocal.Dispose()
                    daLocal.Dispose()

                    ' Effects are summed only when the invoice row exists. The query reuses the
                    ' open connection and matches on the FacId read from the row.
                    sSql = "Select * From ccCartera Where CarFactura = " & FacId
                    daLocal = New OleDb.OleDbDataAdapter(sSql, cnAccess)
                    dTableLocal = New DataTable
                    daLocal.Fill(dTableLocal)

                    If dTableLocal.Rows.Count > 0 Then
                        For Each drLocal In dTableLocal.Rows
                            xEfectesQuants += 1
                            ' The row is counted before this test, so "Z" effects add to
                            ' xEfectesQuants but to none of the sums. A DBNull amount is treated
                            ' as 0.
                            If drLocal("CarSituació") & "" <> "Z" Then
                                xEfectesSuma += IIf(IsDBNull(drLocal("CarImport")), 0, drLocal("CarImport"))
                                xEfectesSumaDivisa += IIf(IsDBNull(drLocal("CarImportDivisa")), 0, drLocal("CarImportDivisa"))
                                ' An empty or null situation marks the effect as pending. Such an
                                ' effect already passed the "Z" test, so its amount is in both the
                                ' full and the pending sums.
                                If drLocal("CarSituació") & "" = "" Then
                                    xEfectesQuantsPendents += 1
                                    xEfectesSumaPendents += IIf(IsDBNull(drLocal("CarImport")), 0, drLocal("CarImport"))
                                    xEfectesSumaDivisaPendents += IIf(IsDBNull(drLocal("CarImportDivisa")), 0, drLocal("CarImportDivisa"))
                                End If
                            End If
                        Next
                        dTableLocal.Dispose()
                        daLocal.Dispose()
                    End If
                End If
                cnAccess.Close()
                cnAccess.Dispose()

            Catch ex As Exception
                ' The message names the file from ClsComptabilitat, which has already been
                ' replaced by the new argument.
                If cnAccess IsNot Nothing Then cnAccess.Dispose()
                MsgBox("clsGwCCFactura.Carregar" & fCR(1) & Trad("ERROR llegint la taula 'ccFactures' de {ES}ERROR leyendo la tabla 'ccFactures' de", "", True) & fCR(1) & ClsComptabilitat.NomArxiu & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
                Return
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ColEfectes as clsGwCCEfecte objects and recomputes the same totals as Carregar,
    ''' using the same "Z" and empty-situation rules. It depends on FacId and ClsComptabilitat, both
    ''' set by Carregar.
    ''' </summary>
    Public Sub CarregarEfectesColecció()
        Dim drlocal As DataRow
        Dim sSql As String
        Dim daLocal As OleDb.OleDbDataAdapter
        Dim dTableLocal As DataTable
        Dim objectCp(0) As DataColumn
        Dim cnAccess As OleDb.OleDbConnection

        Try
            ' Totals are zeroed here before summing again, so calling this after Carregar replaces
            ' the totals rather than doubling them.
            ColEfectes.Clear()
            xEfectesQuants = 0
            xEfectesQuantsPendents = 0
            xEfectesSuma = 0
            xEfectesSumaPendents = 0
            xEfectesSumaDivisa = 0
            xEfectesSumaDivisaPendents = 0

            cnAccess = New OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexió)
            cnAccess.Open()

            ' Ordering by CarFacturaEfecte keeps the collection in effect-number order.
            sSql = "Select * From ccCartera Where CarFactura = " & FacId & " Order by CarFacturaEfecte"
            daLocal = New OleDb.OleDbDataAdapter(sSql, cnAccess)
            dTableLocal = New DataTable
            daLocal.Fill(dTableLocal)

            If dTableLocal.Rows.Count > 0 Then
                For Each drlocal In dTableLocal.Rows
                    Dim CCEfecte As New clsGwCCEfecte
                    With CCEfecte
                        .CarId = NullToZero(drlocal("CarId"))
                        ' The owning invoice is taken from FacId rather than from the column,
                        ' which holds the same value because of the WHERE clause.
                        .CarFactura = FacId
                        .CarFacturaEfecte = NullToZero(drlocal("CarFacturaEfecte"))
                        .CarImport = NullToZero(drlocal("CarImport"))
                        .CarVenciment = NullToDataBuida(drlocal("CarVenciment"))
                        .CarFormaPaga = drlocal("CarFormaPaga") & ""
                        .CarSituació = drlocal("CarSituació") & ""
                        .CarDataSituació = NullToDataBuida(drlocal("CarDataSituació"))
                        .CarObservacions = drlocal("CarObservacions") & ""
                        ' CarImpagat and CarReclamPagSel are copied with no null handling, so a
                        ' DBNull in either one ends the whole load in the Catch block.
                        .CarImpagat = drlocal("CarImpagat")
                        .CarCCBanc = drlocal("CarCCBanc") & ""
                        .CarImportDivisa = NullToZero(drlocal("CarImportDivisa"))
                        .CarAgrupatId = IIf(IsDBNull(drlocal("CarAgrupatId")), 0, drlocal("CarAgrupatId"))
                        .CarReclamPagNumero = IIf(IsDBNull(drlocal("CarReclamPagNumero")), 0, drlocal("CarReclamPagNumero"))
                        .CarReclamPagData = IIf(IsDBNull(drlocal("CarReclamPagData")), pbDataBuida, drlocal("CarReclamPagData"))
                        .CarReclamPagSel = drlocal("CarReclamPagSel")
                        .CarOrigenTipus = drlocal("CarOrigenTipus") & ""
                        .CarObservacions2 = drlocal("CarObservacions2") & ""
                        .CarIbanPrefix = drlocal("CarIbanPrefix") & ""
                        .CarBic = drlocal("CarBic") & ""
                        .CarMandatReferència = drlocal("CarMandatReferència") & ""
                        .CarMandatDataSignatura = NullToDataBuida(drlocal("CarMandatDataSignatura"))
                        .CarConcepteDescriptiuRebut = drlocal("CarConcepteDescriptiuRebut") & ""

                        xEfectesQuants += 1
                        ' Uses the same rules as Carregar, applied to values already converted by
                        ' NullToZero.
                        If .CarSituació <> "Z" Then
                            xEfectesSuma += .CarImport
                            xEfectesSumaDivisa += .CarImportDivisa
                            If .CarSituació = "" Then
                                xEfectesQuantsPendents += 1
                                xEfectesSumaPendents += .CarImport
                                xEfectesSumaDivisaPendents += .CarImportDivisa
                            End If
                        End If
                    End With
                    ' An effect is added only after all of its columns are read. A failure on some
                    ' row therefore leaves the earlier effects and partial totals in place.
                    ColEfectes.Add(CCEfecte)
                Next
                dTableLocal.Dispose()
                daLocal.Dispose()
            End If
            cnAccess.Close()
            cnAccess.Dispose()

        Catch ex As Exception
            If cnAccess IsNot Nothing Then cnAccess.Dispose()
            MsgBox("clsGwCCFactura.Carregar" & fCR(1) & Trad("ERROR llegint la taula 'ccFactures' de {ES}ERROR leyendo la tabla 'ccFactures' de", "", True) & fCR(1) & ClsComptabilitat.NomArxiu & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the FacId of the invoice with the given series and number, read through the
    ''' read-only connection string. On error it returns 0 after showing a message.
    ''' </summary>
    Public Function CercarIdPerSerie_Número(xClsComptabilitat As clsGwComptabilitat, xSerie As String, xNúmero As Long) As Long
        Dim xFacId As Long = 0
        Dim cnAccessCcFactura As New OleDb.OleDbConnection
        Try
            cnAccessCcFactura = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            cnAccessCcFactura.Open()
            Dim sSql As String = "Select FacId From ccFactures Where FacSerie = " & aSqlString(xSerie, False) & " and FacNúmero = " & xNúmero
            Dim cmdLocal As New OleDb.OleDbCommand(sSql, cnAccessCcFactura)
            xFacId = NullToZero(cmdLocal.ExecuteScalar())
            cnAccessCcFactura.Close()
        Catch ex As Exception
            ' State is tested as a number, so any state other than Closed, which is 0, causes
            ' Close.
            If cnAccessCcFactura.State Then cnAccessCcFactura.Close()
            MsgBox("ERROR clsGwCCFactura.CercarIdPerSerie_Número" & fCR(2) & ex.Message, 48)
        End Try
        Return xFacId
    End Function

    ''' <summary>
    ''' Inserts the current fields as a new ccFactures row, then reloads them from the database so
    ''' that FacId holds the value the database assigned. Nothing is done when FacNúmero is zero,
    ''' and the method returns False without any message.
    ''' </summary>
    Public Function CrearNovaFactura(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim resultat As Boolean = False
        Dim missatge As String

        If FacNúmero Then
            Try
                Dim cnAccessRefacturar As New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                cnAccessRefacturar.Open()

                Dim daLocal As OleDb.OleDbDataAdapter
                Dim sSql As String
                Dim drLocal As DataRow
                Dim dTableLocal As DataTable
                Dim cmdInsertFactures As OleDb.OleDbCommand
                Dim lngNumRecGravats As Long

                daLocal = New OleDb.OleDbDataAdapter

                ' FacId is not in the column list, so the database supplies it.
                sSql = "INSERT INTO ccFactures (FacSerie, FacNúmero, FacData, FacClient, FacDescompte, FacGrup, FacImportTotal, FacAgent, FacObservacions, " &
                        "FacAsdIdDet, FacDivisa, FacImportTotalDivisa, FacGerent, FacText) " &
                        "VALUES (" & aSqlString(FacSerie, False) &
                        ", " & aSqlPunt(FacNúmero) &
                        ", " & aSqlDate(FacData, True) &
                        ", " & aSqlString(FacClient, False) &
                        ", " & aSqlString(FacDescompte, False) &
                        ", " & aSqlString(FacGrup, False) &
                        ", " & aSqlPunt(FacImportTotal) &
                        ", " & aSqlString(FacAgent, False) &
                        ", " & aSqlString(FacObservacions, False) &
                        ", " & aSqlPunt(FacAsdIdDet) &
                        ", " & aSqlString(FacDivisa, False) &
                        ", " & aSqlPunt(FacImportTotalDivisa) &
                        ", " & aSqlString(FacGerent, False) &
                        ", " & aSqlString(FacText, False) &
                        ")"
                cmdInsertFactures = New OleDb.OleDbCommand(sSql, cnAccessRefacturar)
                daLocal.InsertCommand = cmdInsertFactures
                lngNumRecGravats = daLocal.InsertCommand.ExecuteNonQuery()
                ' The insert connection is closed here and reopened below on the same object for
                ' the reread.
                cnAccessRefacturar.Close()

                If lngNumRecGravats = 1 Then

                    ' The new row is found again by number and series, with the series passed as a
                    ' parameter. If several rows share that pair, the first row Fill returns sets
                    ' FacId.
                    sSql = "Select * From ccFactures Where FacNúmero = " & FacNúmero & " And FacSerie = ?"
                    daLocal = New OleDb.OleDbDataAdapter(sSql, cnAccessRefacturar)
                    daLocal.SelectCommand.Parameters.AddWithValue("@FacSerie", FacSerie & "")
                    cnAccessRefacturar.Open()
                    dTableLocal = New DataTable
                    daLocal.Fill(dTableLocal)
                    If dTableLocal.Rows.Count > 0 Then
                        drLocal = dTableLocal.Rows(0)
                        If Not drLocal Is Nothing Then

                            FacId = drLocal("FacId")
                            ' xSèrie_i_Número is not rebuilt here, so it keeps whatever value it
                            ' had before the insert.
                            FacSerie = drLocal("FacSerie") & ""
                            FacNúmero = drLocal("FacNúmero")
                            FacData = IIf(IsDBNull(drLocal("FacData")), pbDataBuida, drLocal("FacData"))
                            FacClient = drLocal("FacClient") & ""
                            FacDescompte = drLocal("FacDescompte") & ""
                            FacGrup = drLocal("FacGrup") & ""
                            FacImportTotal = drLocal("FacImportTotal")
                            FacAgent = drLocal("FacAgent") & ""
                            FacObservacions = drLocal("FacObservacions") & ""
                            FacAsdIdDet = drLocal("FacAsdIdDet")
                            FacDivisa = drLocal("FacDivisa") & ""
                            FacImportTotalDivisa = drLocal("FacImportTotalDivisa")
                            FacGerent = drLocal("FacGerent") & ""
                            FacText = drLocal("FacText") & ""
                        End If
                        dTableLocal.Dispose()
                        daLocal.Dispose()
                        cnAccessRefacturar.Close()
                        cnAccessRefacturar.Dispose()
                        resultat = True
                    End If
                End If

                ' Reached when the insert did not report exactly one row, or when the reread found
                ' nothing. The message shows the fields as they stand, with the FacId from before
                ' the call.
                If Not resultat Then
                    missatge = Trad("ATENCIÓ! No s'ha pogut crear la factura de cartera:{ES}ATENCIÓN! No se ha podido crear la factura de cartera:", "", True)
                    missatge = missatge & fCR(1) & "(" & FacId & ")  " & FacSerie & "/" & FacNúmero & "  " & FacData
                    missatge = missatge & fCR(2) & ClsComptabilitat.Camí
                    MsgBox(missatge, MsgBoxStyle.Exclamation)
                End If

            Catch ex As Exception
                missatge = Trad("ERROR intentant crear la factura de cartera:{ES}ERROR intentando crear la factura de cartera:", "", True)
                missatge = missatge & fCR(1) & "(" & FacId & ")  " & FacSerie & "/" & FacNúmero & "  " & FacData
                missatge = missatge & fCR(2) & ClsComptabilitat.Camí
                MsgBox(missatge & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
        Return resultat
    End Function

    ''' <summary>
    ''' Writes every field back over the row with the same FacId and returns True only when exactly
    ''' one row changed. The connection comes from the ClsComptabilitat field that Carregar set.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim resultat As Boolean = False
        Dim cnAccessLocal As OleDb.OleDbConnection
        Dim cmdLocal As OleDb.OleDbCommand
        Dim dadesDesades As Long

        Try
            ' Fields are cut to their column widths on the object itself, so the caller sees the
            ' shortened values afterwards. For example, client "  4300001234 " is trimmed to 10
            ' characters and then cut to "430000123".
            FacSerie = Left(Trim(FacSerie), 10)
            FacClient = Left(Trim(FacClient), 9)
            FacDescompte = Left(Trim(FacDescompte), 9)
            FacGrup = Left(Trim(FacGrup), 9)
            FacAgent = Left(Trim(FacAgent), 9)
            ' Observacions and Text are only cut to 50 characters, not trimmed, so leading spaces
            ' are kept.
            FacObservacions = Left(FacObservacions, 50)
            FacDivisa = Left(Trim(FacDivisa), 3)
            FacGerent = Left(Trim(FacGerent), 9)
            FacText = Left(FacText, 50)

            Dim sSql As String
            sSql = "UPDATE ccFactures Set " &
                    " FacSerie = " & aSqlString(FacSerie, False) &
                    ", FacNúmero = " & aSqlPunt(FacNúmero) &
                    ", FacData = " & aSqlDate(FacData, True) &
                    ", FacClient = " & aSqlString(FacClient, False) &
                    ", FacDescompte = " & aSqlString(FacDescompte, False) &
                    ", FacGrup = " & aSqlString(FacGrup, False) &
                    ", FacImportTotal = " & aSqlPunt(FacImportTotal) &
                    ", FacAgent = " & aSqlString(FacAgent, False) &
                    ", FacObservacions = " & aSqlString(FacObservacions, False) &
                    ", FacAsdIdDet = " & aSqlPunt(FacAsdIdDet) &
                    ", FacDivisa = " & aSqlString(FacDivisa, False) &
                    ", FacImportTotalDivisa = " & aSqlPunt(FacImportTotalDivisa) &
                    ", FacGerent = " & aSqlString(FacGerent, False) &
                    ", FacText = " & aSqlString(FacText, False) &
                    " WHERE FacId = " & aSqlPunt(FacId)
            cnAccessLocal = New OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexió)
            cnAccessLocal.Open()
            cmdLocal = New OleDb.OleDbCommand(sSql, cnAccessLocal)
            ' The adapter only holds the update command. Its select statement is never run.
            Dim daLocal As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("Select * From ccFactures", cnAccessLocal)
            daLocal.UpdateCommand = cmdLocal
            dadesDesades = daLocal.UpdateCommand.ExecuteNonQuery()
            ' A count of zero means no row has this FacId, for instance when the object was never
            ' loaded.
            If dadesDesades = 1 Then
                resultat = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar la factura{ES}No ha se ha podido guardar la factura", "", False) & ".  FacId = " & FacId, MsgBoxStyle.Exclamation)
            End If
            daLocal.Dispose()
            cnAccessLocal.Close()
            cnAccessLocal.Dispose()
        Catch ex As Exception
            If cnAccessLocal IsNot Nothing Then cnAccessLocal.Dispose()
            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar la factura{ES}No ha se ha podido guardar la factura", "", False) & ".  FacId = " & FacId & fCR(2) & ex.Message)
        End Try
        Return resultat
    End Function

    ''' <summary>
    ''' Deletes the ccFactures row with the current FacId. When xAvísConfirmació is True it first
    ''' asks Yes/No, and a No returns False without a message. When it is False the row is deleted
    ''' straight away. The object's fields are left as they are.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, xAvísConfirmació As Boolean) As Boolean
        Dim resultat As Boolean = False
        Dim cnAccessCcFactura As OleDb.OleDbConnection
        Dim cmdCcFactura As OleDb.OleDbCommand
        Dim lngNumRecEliminats As Long
        Dim EliminarRegistre As Boolean
        EliminarRegistre = Not xAvísConfirmació
        Try
            Dim missatge As String = ""
            If xAvísConfirmació Then
                missatge = Trad("Segur que voleu ELIMINAR aquesta factura ?{ES}Seguro que desea eliminar esta factura ?", "", False)
                If MsgBox(missatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then EliminarRegistre = True
            End If
            If EliminarRegistre Then
                cnAccessCcFactura = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                cnAccessCcFactura.Open()
                ' Only the invoice row is removed. This method does not touch the ccCartera rows
                ' that point to it.
                cmdCcFactura = New OleDb.OleDbCommand("Delete From ccFactures Where FacId = " & FacId, cnAccessCcFactura)
                lngNumRecEliminats = cmdCcFactura.ExecuteNonQuery()
                ' True only when exactly one row was deleted, so a missing FacId gives False
                ' without a message.
                resultat = lngNumRecEliminats = 1
                cnAccessCcFactura.Close()
                cnAccessCcFactura.Dispose()
            End If
        Catch ex As Exception
            If cnAccessCcFactura IsNot Nothing Then cnAccessCcFactura.Dispose()
            MsgBox("clsGwCCFactura.Eliminar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return resultat
    End Function

    ''' <summary>
    ''' Returns the highest FacNúmero within a series, or 0 after an error. The series is passed as
    ''' a parameter, so an empty string matches only rows whose stored series is an empty string.
    ''' </summary>
    Public Function BuscarÚltimFacNúmero(xClsComptabilitat As clsGwComptabilitat, xSèrie As String) As Long
        Dim drLocal As DataRow
        Dim sSql As String
        Dim daLocal As OleDb.OleDbDataAdapter
        Dim dTableLocal As DataTable
        Dim objectCp(0) As DataColumn
        Dim xNúmero As Long
        xNúmero = 0
        Try
            Dim cnAccess As OleDb.OleDbConnection = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            cnAccess.Open()
            sSql = "Select Max(FacNúmero) as xMaxFacNúmero From ccFactures Where FacSerie = ?"
            daLocal = New OleDb.OleDbDataAdapter(sSql, cnAccess)
            daLocal.SelectCommand.Parameters.AddWithValue("@FacSerie", xSèrie & "")
            dTableLocal = New DataTable
            daLocal.Fill(dTableLocal)
            If dTableLocal.Rows.Count > 0 Then
                drLocal = dTableLocal.Rows(0)
                If Not drLocal Is Nothing Then
                    ' Max over no matching rows gives a null value, which goes through NullToZero
                    ' before it is returned.
                    xNúmero = NullToZero(drLocal("xMaxFacNúmero"))
                End If
            End If
            dTableLocal.Dispose()
            daLocal.Dispose()
            cnAccess.Close()
            cnAccess.Dispose()
        Catch ex As Exception
            Dim missatge As String
            missatge = "clsGwCCFactura.BuscarÚltimFacNúmero" & fCR(2) & "Serie: " & xSèrie & fCR(2) & ex.Message
            MsgBox(missatge, MsgBoxStyle.Exclamation)
        End Try
        Return xNúmero
    End Function

    ''' <summary>
    ''' Returns the highest CarFacturaEfecte among the ccCartera rows of the current FacId, so FacId
    ''' must be set before the call. On error it returns 0.
    ''' </summary>
    Public Function BuscarÚltimCarFacturaEfecte(xClsComptabilitat As clsGwComptabilitat) As Long
        Dim drLocal As DataRow
        Dim sSql As String
        Dim daLocal As OleDb.OleDbDataAdapter
        Dim dTableLocal As DataTable
        Dim objectCp(0) As DataColumn
        Dim xNúmero As Long
        xNúmero = 0
        Try
            Dim cnAccess As OleDb.OleDbConnection = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            cnAccess.Open()
            sSql = "Select Max(CarFacturaEfecte) as xMaxCarFacturaEfecte From ccCartera Where CarFactura = " & FacId
            daLocal = New OleDb.OleDbDataAdapter(sSql, cnAccess)
            dTableLocal = New DataTable
            daLocal.Fill(dTableLocal)
            If dTableLocal.Rows.Count > 0 Then
                drLocal = dTableLocal.Rows(0)
                If Not drLocal Is Nothing Then
                    ' Here too a null maximum, from an invoice with no effects, goes through
                    ' NullToZero.
                    xNúmero = NullToZero(drLocal("xMaxCarFacturaEfecte"))
                End If
            End If
            dTableLocal.Dispose()
            daLocal.Dispose()
            cnAccess.Close()
            cnAccess.Dispose()
        Catch ex As Exception
            Dim missatge As String
            missatge = "clsGwCCFactura.BuscarÚltimCarFacturaEfecte" & fCR(1) & ex.Message
            MsgBox(missatge, MsgBoxStyle.Exclamation)
        End Try
        Return xNúmero
    End Function

End Class
