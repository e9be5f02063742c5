' Keeps one AmortCap row in public fields and moves it to and from an OLE DB database, and
' computes and posts its AmortDet entries. A new record is normally made by inserting a
' placeholder row for its identity, loaded with Carregar, edited in memory and written back in
' full by Desar. CrearNovaAmortitzacio reads the latest AmortDet entry and works out the next
' amount, either linear or with a multiplied percentage. It saves that entry, then adds the amount
' to ACTotalAmortitzat and saves the header. The shared mConn and mNewId pass the open connection
' and the new identity between CrearNouRegistre and its RowUpdated handler.
Imports OleData = System.Data.OleDb

Public Class clsGwAmortCap
    Public ACId As Long
    Public ACDocument As String
    Public ACData As Date
    Public ACProveidorNIF As String
    Public ACIniciAmortitzacio As Date
    Public ACDescripcioBe As String
    Public ACValorAdquisicio As Double
    Public ACTipusAmort As Single
    Public ACTipusDespesa As Single
    Public ACCompteAmortAcum As String
    Public ACDescripcioAmortAcum As String
    Public ACCompteDespesa As String
    Public ACDescripcioDespesa As String
    Public ACCompteImmob As String
    Public ACDescripcioImmob As String
    Public ACBaixa As Boolean
    Public ACTotalAmortitzat As Double
    Public ACDivisa As String
    Public ACCentreCost As String
    Public ACMesos As Integer
    Public ACPercentAnual As Double
    Public ACProveidorNom As String
    Public ACImportBaixa As Double
    Public ACDataBaixa As Date
    Public ACFinalitzada As Boolean

    ''' <summary>
    ''' Carregar replaces ClsComptabilitat. Buidar empties the four account and cost-centre helpers
    ''' below, but not ClsProveidor.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat
    Public ClsProveidor As New clsGwCompte
    Public ClsCompteImmob As New clsGwCompte
    Public ClsCompteAmortAcum As New clsGwCompte
    Public ClsCompteDespesa As New clsGwCompte
    Public ClsCentreCost As New clsGwCentreCost

    ''' <summary>
    ''' Shared by every instance. CrearNouRegistre and Eliminar assign it, and OnRowUpdated reads it
    ''' so the identity query runs on the connection that did the insert.
    ''' </summary>
    Private Shared mConn As OleData.OleDbConnection
    ''' <summary>
    ''' Carries the identity from OnRowUpdated back to CrearNouRegistre after Update returns.
    ''' </summary>
    Private Shared mNewId As Long

    ''' <summary>
    ''' Dates reset to pbDataBuida, the same value Carregar gives null dates and FinalPrevist tests
    ''' for an unset start.
    ''' </summary>
    Public Sub Buidar()
        ACId = 0
        ACDocument = ""
        ACData = pbDataBuida
        ACProveidorNIF = ""
        ACIniciAmortitzacio = pbDataBuida
        ACDescripcioBe = ""
        ACValorAdquisicio = 0
        ACTipusAmort = 0
        ACTipusDespesa = 0
        ACCompteAmortAcum = ""
        ACDescripcioAmortAcum = ""
        ACCompteDespesa = ""
        ACDescripcioDespesa = ""
        ACCompteImmob = ""
        ACDescripcioImmob = ""
        ACBaixa = False
        ACTotalAmortitzat = 0
        ACDivisa = ""
        ACCentreCost = ""
        ACMesos = 0
        ACPercentAnual = 0
        ACProveidorNom = ""
        ACImportBaixa = 0
        ACDataBaixa = pbDataBuida
        ACFinalitzada = False

        ClsCentreCost.Buidar()
        ClsCompteAmortAcum.Buidar()
        ClsCompteDespesa.Buidar()
        ClsCompteImmob.Buidar()
    End Sub

    ''' <summary>
    ''' Inserts a row with only ACValorAdquisicio set to 0 and returns its AcId, or 0 after a
    ''' message if anything throws. The caller then loads that id and fills it through Desar.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long
        Dim xRetorn As Long = 0

        Try
            mConn = New OleData.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            ' Filling the table from this query gives the adapter the AcId column the new DataRow
            ' needs, at the cost of reading every existing id.
            Dim xSQL As String = "Select AcId From AmortCap"
            Dim xDataAdapter As New OleData.OleDbDataAdapter(xSQL, mConn)

            ' The insert has no parameters, so nothing in the new DataRow is sent; other columns
            ' take whatever the table assigns by default.
            xDataAdapter.InsertCommand = New OleData.OleDbCommand("INSERT INTO AmortCap (ACValorAdquisicio) Values(0)", mConn)

            Dim xTable As New DataTable
            xDataAdapter.Fill(xTable)
            Dim xRow As DataRow
            xRow = xTable.NewRow()

            xTable.Rows.Add(xRow)

            ' Attached before Update so the handler runs while the added row is being inserted.
            AddHandler xDataAdapter.RowUpdated, AddressOf OnRowUpdated
            xDataAdapter.Update(xTable)
            ' Stays 0 if the handler did not run an insert.
            xRetorn = mNewId

            mConn.Close()

        Catch ex As Exception
            MsgBox("ERROR clsGwAmortCap.CrearNouRegistre" & fCR(2) & ex.Message, vbExclamation)
        Finally
            If Not IsNothing(mConn) Then mConn.Dispose()
        End Try
        Return xRetorn
    End Function
    '
    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleData.OleDbRowUpdatedEventArgs)
        ' SELECT @@IDENTITY returns the last identity generated on its connection, which is why it
        ' runs on mConn right after the insert. CInt limits the value to the Integer range.
        mNewId = 0
        Dim xCmd As New OleData.OleDbCommand("SELECT @@IDENTITY", mConn)
        If (args.StatementType = StatementType.Insert) Then
            mNewId = CInt(xCmd.ExecuteScalar())
            args.Row("AcId") = mNewId
        End If
    End Sub

    ''' <summary>
    ''' Deletes the row matching ACId. It returns True whenever ACId is nonzero and the command did
    ''' not throw, even if no row matched, because mCount is not checked. With ACId 0 it only opens
    ''' and closes a connection and returns False.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim xRetorn As Boolean = False
        Try
            mConn = New OleData.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()
            If Me.ACId <> 0 Then
                Dim mCmd As New OleData.OleDbCommand("Delete From AmortCap Where AcId = " & Me.ACId, mConn)
                Dim mCount As Long = mCmd.ExecuteNonQuery()
                xRetorn = True
            End If

            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            MsgBox("ERROR clsGwAmortCap.Eliminar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xRetorn
    End Function

    ''' <summary>
    ''' Empties the object first, so an id of 0 or an id with no row leaves ACId at 0. A connection
    ''' passed in xConn is used as is and is neither closed nor disposed here.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long, Optional xConn As OleData.OleDbConnection = Nothing)
        Me.Buidar()
        Me.ClsComptabilitat = xClsComptabilitat
        Dim mConn2 As OleData.OleDbConnection = Nothing
        Try
            If xId <> 0 Then

                Dim mRow As DataRow
                Dim mSql As String
                Dim mDA As OleData.OleDbDataAdapter
                Dim mTb As DataTable
                If IsNothing(xConn) Then
                    ' A connection opened here uses the read-only connection string.
                    mConn2 = New OleData.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                    mConn2.Open()
                Else
                    mConn2 = xConn
                End If

                mSql = "SELECT * FROM AmortCap Where AcId = " & xId
                mDA = New OleData.OleDbDataAdapter(mSql, mConn2)
                mTb = New DataTable
                mDA.Fill(mTb)
                'Aquí ja tenim les dades de l'Amortització a mTB
                If mTb.Rows.Count > 0 Then
                    mRow = mTb.Rows(0)
                    If Not mRow Is Nothing Then
                        With mRow
                            ' Text columns are concatenated with "" so DBNull becomes an empty
                            ' string. Numbers pass through NullToZero and dates through
                            ' NullToDataBuida.
                            Me.ACId = .Item("AcId")
                            Me.ACDocument = .Item("ACDocument") & ""
                            Me.ACData = NullToDataBuida(.Item("AcData"))
                            Me.ACProveidorNIF = .Item("ACProveidorNIF") & ""
                            Me.ACIniciAmortitzacio = NullToDataBuida(.Item("ACIniciAmortitzacio"))
                            Me.ACDescripcioBe = .Item("ACDescripcioBe") & ""
                            Me.ACValorAdquisicio = NullToZero(.Item("ACValorAdquisicio"))
                            Me.ACTipusAmort = NullToZero(.Item("ACTipusAmort"))
                            Me.ACTipusDespesa = NullToZero(.Item("ACTipusDespesa"))
                            Me.ACCompteAmortAcum = .Item("ACCompteAmortAcum") & ""
                            Me.ACDescripcioAmortAcum = .Item("ACDescripcioAmortAcum") & ""
                            Me.ACCompteDespesa = .Item("ACCompteDespesa") & ""
                            Me.ACDescripcioDespesa = .Item("ACDescripcioDespesa") & ""
                            Me.ACCompteImmob = .Item("ACCompteImmob") & ""
                            Me.ACDescripcioImmob = .Item("ACDescripcioImmob") & ""
                            ' ACBaixa and ACFinalitzada are assigned directly, so a null there
                            ' throws into the Catch and leaves the fields read so far in place.
                            Me.ACBaixa = .Item("ACBaixa")
                            Me.ACTotalAmortitzat = NullToZero(.Item("ACTotalAmortitzat"))
                            Me.ACDivisa = .Item("ACDivisa") & ""
                            Me.ACCentreCost = .Item("ACCentreCost") & ""
                            Me.ACMesos = NullToZero(.Item("ACMesos"))
                            Me.ACPercentAnual = NullToZero(.Item("ACPercentAnual"))
                            Me.ACProveidorNom = .Item("ACProveidorNom") & ""
                            Me.ACImportBaixa = NullToZero(.Item("ACImportBaixa"))
                            Me.ACDataBaixa = NullToDataBuida(.Item("ACDataBaixa"))
                            Me.ACFinalitzada = .Item("ACFinalitzada")

                        End With
                    End If
                End If

                ' Closes only a connection this method opened.
                If IsNothing(xConn) Then
                    mConn2.Close()
                    mConn2.Dispose()
                End If
                mTb.Dispose()
                mDA.Dispose()

            End If
        Catch ex As Exception
            MessageBox.Show("ERROR clsGwAmortCap.Carregar " & fCR(2) & ex.Message)
        Finally
            ' Disposes the own connection again when an exception skipped the close above.
            If IsNothing(xConn) AndAlso Not IsNothing(mConn2) Then mConn2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites every field in one UPDATE keyed by ACId. The row must already exist, so ACId 0 or a
    ''' deleted id affects no rows and returns False.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim xRetorn As Boolean = False
        Dim xConn As OleData.OleDbConnection = Nothing
        Try
            Dim mSql As String
            mSql = "UPDATE AmortCap Set" &
                   " ACData = " & aSqlDate(Me.ACData, True) &
                   ", ACDocument = " & aSqlString(Me.ACDocument, False) &
                   ", ACProveidorNIF = " & aSqlString(Me.ACProveidorNIF, False) &
                   ", ACIniciAmortitzacio = " & aSqlDate(Me.ACIniciAmortitzacio, True) &
                   ", ACDescripcioBe = " & aSqlString(Me.ACDescripcioBe, False) &
                   ", ACValorAdquisicio  = " & aSqlPunt(Me.ACValorAdquisicio) &
                   ", ACTipusAmort  = " & aSqlPunt(Me.ACTipusAmort) &
                   ", ACTipusDespesa  = " & aSqlPunt(Me.ACTipusDespesa) &
                   ", ACCompteAmortAcum = " & aSqlString(Me.ACCompteAmortAcum, False) &
                   ", ACDescripcioAmortAcum = " & aSqlString(Me.ACDescripcioAmortAcum, False) &
                   ", ACCompteDespesa = " & aSqlString(Me.ACCompteDespesa, False) &
                   ", ACDescripcioDespesa = " & aSqlString(Me.ACDescripcioDespesa, False) &
                   ", ACCompteImmob = " & aSqlString(Me.ACCompteImmob, False) &
                   ", ACDescripcioImmob = " & aSqlString(Me.ACDescripcioImmob, False) &
                   ", ACBaixa = " & aSqlBoolean(Me.ACBaixa) &
                   ", ACTotalAmortitzat  = " & aSqlPunt(Me.ACTotalAmortitzat) &
                   ", ACDivisa = " & aSqlString(Me.ACDivisa, False) &
                   ", ACCentreCost = " & aSqlString(Me.ACCentreCost, False) &
                   ", ACMesos  = " & aSqlPunt(Me.ACMesos) &
                   ", ACPercentAnual  = " & aSqlPunt(Me.ACPercentAnual) &
                   ", ACProveidorNom = " & aSqlString(Me.ACProveidorNom, False) &
                   ", ACImportBaixa = " & aSqlPunt(Me.ACImportBaixa) &
                   ", ACDataBaixa = " & aSqlDate(Me.ACDataBaixa, True) &
                   ", ACFinalitzada = " & aSqlBoolean(Me.ACFinalitzada) &
                   " WHERE ACId = " & aSqlPunt(Me.ACId)

            xConn = New OleData.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            xConn.Open()

            Dim xCmd As New OleData.OleDbCommand(mSql, xConn)
            Dim xCount As Long = xCmd.ExecuteNonQuery()
            ' Success means exactly one affected row; zero rows shows the message and returns
            ' False.
            If xCount = 1 Then
                xRetorn = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desar el registre actual{ES}No ha se ha podido guardar el registro actual") & ".  AcId = " & Me.ACId, MsgBoxStyle.Exclamation)
            End If

            xConn.Close()
            xConn.Dispose()
        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desar el registre actual{ES}No ha se ha podido guardar el registro actual") & ".  AcId = " & Me.ACId & fCR(2) & ex.Message, vbOKOnly)
        Finally
            If Not IsNothing(xConn) Then xConn.Dispose()
        End Try

        Return xRetorn
    End Function

    ''' <summary>
    ''' Returns the asset's AmortDet entry that sorts first when ordered descending on the column
    ''' named in xTipusOrdenacio; with "ADDATA" that is the latest date. When there are no entries,
    ''' the returned object is unloaded, and callers test its ADId against 0.
    ''' </summary>
    Public Function UltimaAmortitzacio(xClsComptabilitat As clsGwComptabilitat, xAcId As Long, xTipusOrdenacio As String) As clsGWAmortDet
        Dim xUltimaAmort As New clsGWAmortDet

        Dim xConn As New OleData.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
        xConn.Open()
        Dim xSQLReq As String
        ' xTipusOrdenacio is placed into the ORDER BY as a column name, so it must be a real
        ' AmortDet column.
        xSQLReq = "SELECT * FROM AmortDet Where ADACId = " & xAcId & " order by " & xTipusOrdenacio & " desc"

        Dim xDB As New OleData.OleDbDataAdapter(xSQLReq, xConn)
        Dim xTb As New DataTable
        xDB.Fill(xTb)
        If xTb.Rows.Count > 0 Then
            xUltimaAmort.Carregar(xClsComptabilitat, xTb.Rows(0).Item("AdId"))
        End If

        xConn.Close()
        xConn.Dispose()
        Return xUltimaAmort
    End Function

    ''' <summary>
    ''' True when at least one AmortDet entry of the asset has ADAsdIdDet greater than 0.
    ''' </summary>
    Public Function Amortitzacio_Assentament(xClsComptabilitat As clsGwComptabilitat, xAcId As Long) As Boolean
        Dim xRetorn As Boolean = False

        Dim xConn As New OleData.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
        xConn.Open()
        Dim xSQLReq As String
        xSQLReq = "SELECT * FROM AmortDet Where ADACId = " & xAcId & " and ADAsdIdDet > 0 "

        Dim xDB As New OleData.OleDbDataAdapter(xSQLReq, xConn)
        Dim xTb As New DataTable
        xDB.Fill(xTb)
        If xTb.Rows.Count > 0 Then
            xRetorn = True
        End If

        xConn.Close()
        xConn.Dispose()
        Return xRetorn

    End Function

    ''' <summary>
    ''' Posts one entry covering the days from the previous entry (or the start) up to xDataAmort.
    ''' It returns False without saving when the prior-year sum is missing, when the entry cannot be
    ''' created or saved, or on any exception.
    ''' </summary>
    Public Function CrearNovaAmortitzacio(xClsComptabilitat As clsGwComptabilitat, xDataAmort As Date) As Boolean
        Dim xRetorn As Boolean = False

        Try
            Dim xDataDeriva As Date
            Dim xAmortDet As New clsGWAmortDet
            xAmortDet = Me.UltimaAmortitzacio(xClsComptabilitat, Me.ACId, "ADDATA")
            Dim xPrimeraAmort As Boolean = False

            Dim xImportTemp As Double = 0

            ' With a previous entry, counting starts from it. If that entry is older than
            ' LaActual.DataInici, counting starts from the day before DataInici, so the new entry
            ' covers only the current period.
            If xAmortDet.ADId <> 0 Then
                'Si la darrera amortització que hi ha 
                'és anterior a l'inici de l'exercici
                If xAmortDet.ADData < LaActual.DataInici Then
                    'Assignem com a darrera data el 31 de desembre de l'any anterior
                    xDataDeriva = LaActual.DataInici.AddDays(-1)
                Else
                    xDataDeriva = xAmortDet.ADData
                End If
            Else
                xPrimeraAmort = True
            End If

            Dim xDif As Integer
            If xPrimeraAmort Then
                ' The first entry counts ACIniciAmortitzacio itself; later ones count from the day
                ' after the derivation date, which the previous entry already covers.
                xDif = DateDiff(DateInterval.Day, Me.ACIniciAmortitzacio, xDataAmort) + 1
            Else
                ' First entry example: start on day D, amortised on D+30, gives 31 days. Later
                ' entry example: derivation date D, amortised on D+30, gives 30 days.
                xDif = DateDiff(DateInterval.Day, xDataDeriva, xDataAmort)
            End If
            ' 365 or 366, so a full year of days adds up to exactly xImportBase.
            Dim xDiesAny As Integer = System.Globalization.CultureInfo.CurrentCulture.Calendar.GetDaysInYear(Year(xDataAmort))

            Dim xPercentAnual As Double = Me.ACPercentAnual
            Dim xImportBase As Double

            Dim xImportDiari As Double
            Dim xImportAmortitzar As Double = 0

            ' ACTipusAmort 0 is linear. For example, 10000 at 10% gives a base of 1000 a year, so
            ' 31 days in a 365-day year gives 1000/365*31 = 84.93.
            If Me.ACTipusAmort = 0 Then
                'Amortització lineal
                xImportBase = (Me.ACValorAdquisicio * xPercentAnual / 100)
            Else
                ' Incrementem el percentatge anual en funció dels anys de vida
                ' <= 5	20 %	0,20	x 1,5 = 30 %
                ' > 5 i <= 8 20 %	0,20	x 2 = 40 %
                ' > 8 10 %	0,10	x 2,5 = 25 %

                'Mirem els anys que farà servir per fer l'amortització
                If Me.ACMesos < 60 Then
                    ' The multiplier depends on ACMesos: under 60 gives ×1.5, 60 to 95 gives ×2,
                    ' and 96 or more gives ×2.5. For example, 20% over 48 months becomes 30%. The
                    ' multiplied value is also stored on the entry.
                    xPercentAnual = xPercentAnual * 1.5
                ElseIf Me.ACMesos >= 60 And Me.ACMesos < 96 Then
                    xPercentAnual = xPercentAnual * 2
                Else
                    xPercentAnual = xPercentAnual * 2.5
                End If

                If Year(xDataAmort) = Year(Me.ACIniciAmortitzacio) Then
                    'Si l'acumulació del primer any la fem amb tot l'import 
                    'que queda per amortitzar, desvirtuem completament el 
                    'mètode de càlcul que és amb % degressiu
                    '
                    'METODE CORRECTE
                    xImportBase = (Me.ACValorAdquisicio * xPercentAnual / 100)
                Else
                    ' Planned end is the start plus ACMesos months. After it, the whole
                    ' unamortised remainder is taken at once through xImportTemp.
                    Dim xDataDesembreAny As Date = Me.ACIniciAmortitzacio.AddMonths(Me.ACMesos)

                    If xDataAmort <= xDataDesembreAny Then
                        'Si la data d'amortització és inferior a la compliment
                        'del temps previst en anys establerts inicialment
                        'per amortitzar és perque encara no s'ha acabat l'amortització
                        'en previsió dels anys de previsió consumits a data d'avui

                        '- Si és no deriva perquè no s'ha acabat la previsió
                        'a data d'avui

                        'Primer mirem si encara queda temps per fer l'amortització segons
                        'les previsions d'inici i anys d'amortització prevista
                        'Si encara queda temps, cal veure si és el primer any
                        '  Si es el primer any, simplement feim el càlcul sobre la base imposable
                        '  Si no és el primer any, obtenim primer el que falta per amortitzar
                        '    a data 31 desembre d'enguany, comprovam que l'import que resulta el
                        '    31 de desembre d'enguany sigui diferent a zero i després 
                        '    calculem com en el primer any

                        'Obtenim el que queda per amortitzar
                        Dim xImportAmortitzarAnytFiscal As Double
                        ' Returns the sum posted up to 31 December of the previous year, or -1
                        ' when there is none. It uses ValteRen.LaActual instead of
                        ' xClsComptabilitat.
                        xImportAmortitzarAnytFiscal = Me.ImportPendentAnyFiscal(ValteRen.LaActual, Me.ACId, Year(xDataAmort) - 1)
                        Select Case xImportAmortitzarAnytFiscal
                            Case -1
                                MsgBox("No s'han fet amortitzacions del immobilitzat regresiu " & Me.ACId & " en l'any " & Year(xDataAmort) - 1)
                                ' Leaves the Try with xRetorn still False and nothing written.
                                Exit Try
                        End Select
                        ' Turns the posted sum into the pending value. For example, 10000 with
                        ' 3000 posted at 30% gives a base of 7000*30/100 = 2100.
                        xImportAmortitzarAnytFiscal = Me.ACValorAdquisicio - xImportAmortitzarAnytFiscal
                        xImportBase = (xImportAmortitzarAnytFiscal) * xPercentAnual / 100
                    Else
                        'Quan la data derivada és superior al que queda per realitzar
                        'Es fa l'amortització del que falta
                        xImportTemp = Me.ACValorAdquisicio - Me.ACTotalAmortitzat
                    End If
                End If
            End If

            ' A nonzero xImportTemp is posted whole. When that remainder is 0, the daily branch
            ' runs with xImportBase never assigned, which is 0, so the amount is 0.
            If xImportTemp = 0 Then
                xImportDiari = xImportBase / xDiesAny
                ' Rounded to cents and capped at the unamortised remainder, so this branch cannot
                ' push the total past ACValorAdquisicio.
                xImportAmortitzar = Math.Min(Math.Round(xImportDiari * xDif, 2), (Me.ACValorAdquisicio - Me.ACTotalAmortitzat))
            Else
                xImportAmortitzar = xImportTemp
            End If

            ' Kept so the in-memory total can be put back if the entry is not created or saved,
            ' leaving the header as stored.
            Dim xTotalAnterior As Double = Me.ACTotalAmortitzat
            Me.ACTotalAmortitzat += Math.Round(xImportAmortitzar, 2)

            Dim xNovaAmortitzacio As New clsGWAmortDet
            With xNovaAmortitzacio
                Dim xIdAmort As Long
                ' Returns the new entry's id, or 0 on failure.
                xIdAmort = .CrearNouRegistre(xClsComptabilitat, Me.ACId)
                If xIdAmort <> 0 Then
                    ' Loaded before the fields are set so its Desar writes over the row just
                    ' created.
                    .Carregar(xClsComptabilitat, xIdAmort)
                    .ADImport = xImportAmortitzar
                    .ADData = xDataAmort
                    If xPrimeraAmort Then
                        .ADDataInici = Me.ACIniciAmortitzacio
                    Else
                        ' The day after the derivation date, matching the day count used in xDif.
                        .ADDataInici = xDataDeriva.AddDays(1)
                    End If
                    .ADPercentAnual = xPercentAnual
                    ' Exact Double equality, so the note is added only when the rounded total
                    ' lands exactly on the acquisition value.
                    If Me.ACTotalAmortitzat = Me.ACValorAdquisicio Then
                        .ADObservacio = Trad("Immobilitzat finalitzat{ES}Inmovilizado finalizado")
                    End If

                    ' The header is saved only after the entry, and its result becomes the return
                    ' value. A failed header save leaves the saved entry in place.
                    If .Desar(xClsComptabilitat) Then
                        xRetorn = Me.Desar(xClsComptabilitat)
                    Else
                        Me.ACTotalAmortitzat = xTotalAnterior
                    End If
                Else
                    Me.ACTotalAmortitzat = xTotalAnterior
                End If
            End With
            ' True only when both the entry and the header were saved.
        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error al crear l'amortització{ES}Error al crear la amortización") & ".  AcId = " & Me.ACId & fCR(2) & ex.Message, vbOKOnly)
        End Try

        Return xRetorn

    End Function

    ''' <summary>
    ''' Estimates the end date as remaining value ÷ yearly linear amount × 365.25 days, counted from
    ''' the latest entry or the start. For example, 10000 at 10% with 4000 posted gives 6 years, or
    ''' 2191.5 days, truncated to a date. It uses ACPercentAnual unmultiplied whatever ACTipusAmort
    ''' is, and returns pbDataBuida when the start is unset or ACMesos is not positive.
    ''' </summary>
    Public Function FinalPrevist() As Date
        Dim xResultat As Date = pbDataBuida
        Try
            If Me.ACIniciAmortitzacio <> pbDataBuida And Me.ACMesos > 0 Then
                Dim xAmortDet As New clsGWAmortDet
                ' Reads entries through LaActual, not a passed accounting object.
                xAmortDet = UltimaAmortitzacio(LaActual, Me.ACId, "ADDATA")
                Dim xDataDeriva As Date
                Dim xPrimeraAmort As Boolean = False

                If xAmortDet.ADId <> 0 Then
                    xDataDeriva = xAmortDet.ADData
                Else
                    xDataDeriva = Me.ACIniciAmortitzacio
                End If

                Dim xDiesDif As Double = Divideix((Me.ACValorAdquisicio - Me.ACTotalAmortitzat), ((Me.ACValorAdquisicio * Me.ACPercentAnual / 100))) * 365.25
                xResultat = xDataDeriva.AddDays(xDiesDif).Date
            End If

        Catch ex As Exception
            MsgBox("clsGWAmortCap.FinalPrevist" & fCR(2) & ex.Message)
        End Try

        Return xResultat
    End Function

    ''' <summary>
    ''' Returns the total ADImport of the asset's entries dated on or before 31 December of xAny, or
    ''' -1 when there are none. There is no Catch, so query errors reach the caller after the
    ''' connection is closed.
    ''' </summary>
    Public Function ImportPendentAnyFiscal(xClsComptabilitat As clsGwComptabilitat, xId As Long, xAny As String) As Double
        Dim xRetorn As Double = -1


        Dim xConn As New OleData.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
        xConn.Open()
        Try
            Dim xTb As New DataTable
            Dim xDA As New OleData.OleDbDataAdapter
            Dim xSql As String

            ' Grouping by the single ADACId yields at most one row. CInt requires xAny to be
            ' numeric text, and the #month/day/year# literal fixes the date order.
            xSql = "SELECT ADACId, Sum([ADImport]) as pImport FROM AmortDet Where (ADACId = " & xId & ")  and (ADData <= #" & "12/31/" & CInt(xAny) & "#) Group by ADACId "
            xDA = New OleData.OleDbDataAdapter(xSql, xConn)
            xTb = New DataTable
            xDA.Fill(xTb)

            If xTb.Rows.Count > 0 Then
                For Each xRow As DataRow In xTb.Rows()
                    ' The sum is converted to text and back to Double on assignment.
                    xRetorn = xRow.Item("pImport").ToString
                Next
            End If
        Finally
            xConn.Close()
            xConn.Dispose()
        End Try
        Return xRetorn
    End Function

End Class
