' Reads, creates, changes and deletes one remittance. A remittance is a header row in ccRemCap
' plus detail rows in ccRemDet, and each detail row links the header to an effect in ccCartera by
' CarId. Every writer keys its SQL on RemCapId, so a new remittance needs the id from
' CrearNouRegistre stored in RemCapId before effects are linked or Desar updates it. Carregar, or
' CercarPerEfecte through it, fills the header, the bank and cash account objects and the effect
' totals; CarregarEfectesColecció and RecompteDeDatesDeVenciment then rely on the RemCapId and
' ClsComptabilitat it left. Writers open the connection string of the passed clsGwComptabilitat,
' readers its read-only one, and errors are shown in a message box instead of being raised.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Public Class clsGWCCRemesa

    ''' <summary>
    ''' Key of the ccRemCap row; every insert, update and delete here builds its condition or detail
    ''' key from it, and Carregar and Eliminar treat 0 as no remittance.
    ''' </summary>
    Public RemCapId As Long
    Public RemCapData As Date
    Public RemCapBanc As String
    Public RemCapAscIdCap As Double
    Public RemCapCaixa As String
    Public RemCapImport As Double
    Public RemCapDescripció As String

    ''' <summary>
    ''' Set by Carregar and CercarPerEfecte; CarregarEfectesColecció and RecompteDeDatesDeVenciment
    ''' take their read-only connection string from it, so one of those loaders must run first.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat
    ''' <summary>
    ''' Filled by Carregar from the loaded RemCapBanc and RemCapCaixa codes.
    ''' </summary>
    Public ClsBanc As New clsGwBanc
    Public ClsCaixa As New clsGwCompte

    ''' <summary>
    ''' Count of linked effects and the sums of CarImport and CarImportDivisa rounded to 2 decimals;
    ''' effects whose CarSituació is "Z" are counted but left out of both sums.
    ''' </summary>
    Public xEfectesQuants As Long
    Public xEfectesSuma As Double
    Public xEfectesSumaDivisa As Double

    ''' <summary>
    ''' Filled with clsGwCCEfecte objects in RemDetId order, only by CarregarEfectesColecció; Buidar
    ''' clears it.
    ''' </summary>
    Public ColEfectes As New Collection
    Public ColDatesVenciments As New Collection

    ''' <summary>
    ''' Shared by every instance: AfegirEfectes, CrearNouRegistre, Eliminar and EliminarEfecte each
    ''' replace it with a new connection, and OnRowUpdated runs its identity query on it, so during
    ''' CrearNouRegistre it must still be that call's open connection.
    ''' </summary>
    Private Shared mConn As OleDbConnection
    ''' <summary>
    ''' Written by OnRowUpdated and read back by CrearNouRegistre right after Update.
    ''' </summary>
    Private Shared mNewId As Long

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Resets the header fields, ColEfectes and the effect totals, while ColDatesVenciments and the
    ''' bank, cash and accounting objects keep their values. Carregar and CercarPerEfecte call it
    ''' first, so an empty or failed load leaves an empty remittance.
    ''' </summary>
    Public Sub Buidar()
        Me.RemCapId = 0
        Me.RemCapData = pbDataBuida
        Me.RemCapBanc = ""
        Me.RemCapAscIdCap = 0
        Me.RemCapCaixa = ""
        Me.RemCapImport = 0
        Me.RemCapDescripció = ""

        ColEfectes.Clear()
        xEfectesQuants = 0
        xEfectesSuma = 0
        xEfectesSumaDivisa = 0
    End Sub

    ''' <summary>
    ''' Inserts one ccRemDet row for each item of xEfectes, each item being an effect CarId, under
    ''' the current RemCapId. The count grows only when a row is inserted; a refused row shows a
    ''' message and the loop goes on, while an exception stops the loop and keeps the count reached
    ''' so far. Example: four ids with one refused returns 3.
    ''' </summary>
    Public Function AfegirEfectes(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xEfectes As Collection) As Integer
        '-* Afegeix efectes a una remesa
        '-* Torna el número d'efectes afegits

        AfegirEfectes = 0
        Try
            mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            'Insertem els efectes
            Dim sSql As String
            Dim iCmd As OleDbCommand
            Dim iResultat As Integer
            Dim sMissatge As String
            For Each vEfecte In xEfectes
                ' RemCapId goes straight into the SQL text while the effect id is a positional ?
                ' parameter; OleDb binds parameters by position, so the @RemDetEfecte name plays
                ' no part in matching.
                sSql = "INSERT INTO ccRemDet (RemDetRemesa, RemDetEfecte) Values (" & Me.RemCapId & ", ?)"
                iCmd = New OleDb.OleDbCommand(sSql, mConn)
                iCmd.Parameters.AddWithValue("@RemDetEfecte", vEfecte)
                iResultat = iCmd.ExecuteNonQuery
                If iResultat = 1 Then
                    AfegirEfectes = AfegirEfectes + 1
                Else
                    sMissatge = Trad(111, "ATENCIÓ !!", False) & fCR(1) & _
                                Trad("No s'ha pogut incloure l'efecte a la remesa: {ES}No se ha podido incluir el efecto en la remesa: ", "", False) & fCR(2) & _
      "CarId : " & vEfecte
                    MsgBox(sMissatge, MsgBoxStyle.Exclamation)
                End If
            Next

            mConn.Close()
        Catch ex As Exception
            MsgBox("ERROR clsGwCCRemesa.AfegirEfectes" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs on success and on error, so the shared connection is disposed even when an
            ' insert throws.
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Loads header xId through a read-only connection, then the bank and cash account objects,
    ''' then the effect count and totals; ColEfectes is not filled here.
    ''' </summary>
    Public Sub Carregar(ByVal xClsComptabilitat As clsGwComptabilitat, _
                        ByVal xId As Long)
        '-* Carreca un objecte

        Me.Buidar()
        Me.ClsComptabilitat = xClsComptabilitat
        Dim mConnRO As OleDbConnection = Nothing
        Try
            ' For a Long, Nothing is 0, so only id 0 skips loading and keeps the values Buidar
            ' set.
            If Not xId = Nothing Then
                'Carreguem la remesa
                Dim SQL1 As String
                Dim mDataAdapter As OleDbDataAdapter
                Dim mDataSet As DataTable

                mConnRO = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                mConnRO.Open()


                'LEFT JOIN 
                Dim dcTaula As DataRow
                SQL1 = "SELECT ccRemCap.*, ccBancs.BanNom, Comptes.ComDescripció" _
                & " FROM (ccRemCap LEFT JOIN ccBancs ON ccRemCap.RemCapBanc = ccBancs.BanCodi)" _
                & " LEFT JOIN Comptes ON ccBancs.BanCompte = Comptes.ComCodi" _
                & " Where RemCapId = " & xId

                mDataAdapter = New OleDbDataAdapter(SQL1, mConnRO)
                mDataSet = New DataTable
                mDataAdapter.Fill(mDataSet)

                ' With no matching row the header stays empty, yet the bank, cash and totals steps
                ' below still run with the empty values.
                If mDataSet.Rows.Count > 0 Then

                    dcTaula = mDataSet.Rows(0)

                    With dcTaula
                        'Inicialitzem variables. Assignem els valors de la Base de Dades
                        Me.RemCapId = .Item("RemCapId")
                        Me.RemCapData = NullToDataBuida(.Item("RemCapData"))
                        ' Appending "" turns a null text column into an empty string.
                        Me.RemCapBanc = .Item("RemCapBanc") & ""
                        Me.RemCapAscIdCap = NullToZero(.Item("RemCapAscIdCap"))
                        Me.RemCapCaixa = .Item("RemCapCaixa") & ""
                        Me.RemCapImport = NullToZero(.Item("RemCapImport"))
                        Me.RemCapDescripció = .Item("RemCapDescripció") & ""

                    End With
                End If
                'Tanquem el Dataset i el DataAdapter
                mDataSet.Dispose()
                mDataAdapter.Dispose()


                'Caregem el banc
                Me.ClsBanc.Carregar(xClsComptabilitat, RemCapBanc)
                Me.ClsCaixa.Carregar(xClsComptabilitat, RemCapCaixa, Nothing)

                'Calculem els imports de l'efectes i els comptem (aquests import relacionat amb la remesa, no amb l'efecte)
                SQL1 = "SELECT ccCartera.*, ccRemDet.*" _
                    & " FROM ccRemDet INNER JOIN ccCartera ON ccRemDet.RemDetEfecte = ccCartera.CarId" _
                    & " WHERE ccRemDet.RemDetRemesa = " & xId

                ' The INNER JOIN drops detail rows whose effect is missing from ccCartera, so such
                ' rows are not counted here, unlike in CarregarEfectesColecció, which uses a LEFT
                ' JOIN.
                mDataAdapter = New OleDbDataAdapter(SQL1, mConnRO)
                mDataSet = New DataTable
                mDataAdapter.Fill(mDataSet)

                If mDataSet.Rows.Count > 0 Then

                    For Each dcTaula In mDataSet.Rows

                        xEfectesQuants += 1

                        ' Example: effects of 100.25, 50.10 and 20.00 with the last in situation Z
                        ' give xEfectesQuants 3 and xEfectesSuma 150.35.
                        If (dcTaula.Item("CarSituació") & "") <> "Z" Then
                            xEfectesSuma += NullToZero(dcTaula.Item("CarImport"))
                            xEfectesSumaDivisa += NullToZero(dcTaula.Item("CarImportDivisa"))
                        End If

                    Next

                    ' Rounding after the loop removes the small binary remainders that adding
                    ' Double values leaves.
                    xEfectesSuma = Math.Round(xEfectesSuma, 2)
                    xEfectesSumaDivisa = Math.Round(xEfectesSumaDivisa, 2)

                    'Tanquem el Dataset i el DataAdapter
                    mDataSet.Dispose()
                    mDataAdapter.Dispose()

                End If
                'tanquem la connexio
                mConnRO.Close()
                mConnRO.Dispose()

            End If
        Catch ex As Exception
            MessageBox.Show("ERROR clsGwCCRemesa.Carregar " & fCR(2) & ex.Message)
        Finally
            ' Disposes the read-only connection also when an error skips the normal close above.
            If mConnRO IsNot Nothing Then mConnRO.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Finds the remittances that contain effect xCarId, takes the one with the latest RemCapData
    ''' and loads it through Carregar. If no remittance holds the effect, mId stays 0 and Carregar
    ''' loads nothing.
    ''' </summary>
    Public Sub CercarPerEfecte(ByVal xClsComptabilitat As clsGwComptabilitat, _
                               ByVal xCarId As Long)

        '-* Carrega una remesa per Id feta amb un efecte

        Me.Buidar()
        Me.ClsComptabilitat = xClsComptabilitat
        Try
            If Not xCarId = Nothing Then

                Dim mId As Long

                Dim SQL1 As String
                Dim mDataAdapter As OleDbDataAdapter
                Dim mDataSet As DataTable

                Dim mConnRO As OleDbConnection
                mConnRO = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                mConnRO.Open()


                Dim dcTaula As DataRow
                ' Descending date order makes Rows(0) the most recent remittance when an effect
                ' appears in several; rows with equal dates come back in no set order.
                SQL1 = "SELECT ccRemCap.*, ccRemDet.RemDetEfecte" _
                        & " FROM ccRemCap INNER JOIN ccRemDet ON ccRemCap.RemCapId = ccRemDet.RemDetRemesa" _
                        & " WHERE ccRemDet.RemDetEfecte = " & xCarId _
                        & " ORDER BY ccRemCap.RemCapData DESC"

                mDataAdapter = New OleDbDataAdapter(SQL1, mConnRO)
                mDataSet = New DataTable
                mDataAdapter.Fill(mDataSet)

                If mDataSet.Rows.Count > 0 Then

                    dcTaula = mDataSet.Rows(0)

                    With dcTaula
                        'Inicialitzem variables. Assignem els valors de la Base de Dades
                        mId = .Item("RemCapId")
                    End With
                End If
                'Tanquem el Dataset i el DataAdapter
                mDataSet.Dispose()
                mDataAdapter.Dispose()
                'tanquem la connexio
                mConnRO.Close()
                mConnRO.Dispose()

                ' Runs after this connection is closed, and Carregar calls Buidar again, so only
                ' mId carries over.
                Me.Carregar(xClsComptabilitat, mId)

            End If
        Catch ex As Exception
            MessageBox.Show("ERROR clsGwCCRemesa.CercarPerEfecte " & fCR(2) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a ccRemCap row holding only RemCapImport = 0 and returns its generated RemCapId, or 0
    ''' on error. The adapter fills every existing RemCapId into a table, a new row is added, and
    ''' Update runs the InsertCommand for that added row; the RowUpdated handler then reads the new
    ''' key into mNewId.
    ''' </summary>
    Public Function CrearNouRegistre(ByVal xClsComptabilitat As clsGwComptabilitat) As Long
        '---------------------------------------
        'Insereix un nou registre a la base de dades i en torna el seu Id
        'Si retorna 0 vol dir que no s'ha pogut crear
        '-------------------------------------
        CrearNouRegistre = 0
        Try
            mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            Dim mDap As New OleDbDataAdapter("Select RemCapId From ccRemCap", mConn)
            mDap.InsertCommand = New OleDbCommand("INSERT INTO ccRemCap (RemCapImport) Values(0)", mConn)

            Dim mDst As DataTable = New DataTable()
            Dim mNewRow As DataRow
            mDap.Fill(mDst)
            mNewRow = mDst.NewRow()
            mDst.Rows.Add(mNewRow)
            ' The handler must be attached before Update, and it reads @@IDENTITY on mConn, the
            ' connection that ran the insert, because that value is kept per connection.
            AddHandler mDap.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            mDap.Update(mDst)

            ' mNewId is shared, so the value read here is the one OnRowUpdated stored during the
            ' Update just above.
            CrearNouRegistre = mNewId

            mConn.Close()

        Catch ex As Exception
            MsgBox("ERROR clsGwCCRemesa.CrearNouRegistre" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Called by the adapter after each row is sent. Only for an insert does it read the last
    ''' identity value on mConn and copy it into the row and mNewId; otherwise mNewId stays 0. CInt
    ''' means the key must fit in an Integer.
    ''' </summary>
    Private Shared Sub OnRowUpdated(ByVal sender As Object, _
    ByVal args As System.Data.OleDb.OleDbRowUpdatedEventArgs)
        '---------------------------------------
        'Obté el valor del nou ID
        '-------------------------------------- 
        mNewId = 0
        Dim mCmd As OleDbCommand = New OleDbCommand("SELECT @@IDENTITY", mConn)
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(mCmd.ExecuteScalar)
            args.Row("RemCapId") = mNewId
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds ColEfectes and the totals from the detail rows of the current RemCapId using
    ''' Me.ClsComptabilitat, so Carregar must have run. Each row becomes a clsGwCCEfecte with its
    ''' invoice loaded as well.
    ''' </summary>
    Public Sub CarregarEfectesColecció()
        '-* Carrega la colecció d'efectes

        Try

            ColEfectes.Clear()
            xEfectesQuants = 0
            xEfectesSuma = 0
            xEfectesSumaDivisa = 0

            'Carreguem els efectes
            Dim SQL1 As String
            Dim mDataAdapter As OleDbDataAdapter
            Dim mDataSet As DataTable

            Dim mConnRO As OleDbConnection
            mConnRO = New OleDbConnection(Me.ClsComptabilitat.CadenaConnexióReadOnly)
            mConnRO.Open()

            Dim dcTaula As DataRow

            ' The LEFT JOIN keeps detail rows whose effect is gone from ccCartera; their Car
            ' columns are null, so they go through the null helpers and are still counted.
            SQL1 = "SELECT ccCartera.*, ccRemDet.*" _
                   & " FROM ccRemDet LEFT JOIN ccCartera ON ccRemDet.RemDetEfecte = ccCartera.CarId" _
                   & " WHERE ccRemDet.RemDetRemesa = " & Me.RemCapId _
                   & " Order by RemDetId"

            mDataAdapter = New OleDbDataAdapter(SQL1, mConnRO)

            mDataSet = New DataTable
            mDataAdapter.Fill(mDataSet)

            If mDataSet.Rows.Count > 0 Then

                For Each dcTaula In mDataSet.Rows

                    Dim mEfecte As New clsGwCCEfecte

                    With mEfecte
                        'Inicialitzem variables. Assignem els valors de la Base de Dades
                        .CarId = NullToZero(dcTaula.Item("CarId"))
                        .CarFactura = NullToZero(dcTaula.Item("CarFactura"))
                        .CarFacturaEfecte = NullToZero(dcTaula.Item("CarFacturaEfecte"))
                        .CarImport = NullToZero(dcTaula.Item("CarImport"))
                        .CarVenciment = NullToDataBuida(dcTaula.Item("CarVenciment"))
                        .CarFormaPaga = dcTaula.Item("CarFormaPaga") & ""
                        .CarSituació = dcTaula.Item("CarSituació") & ""
                        .CarDataSituació = NullToDataBuida(dcTaula.Item("CarDataSituació"))
                        .CarObservacions = dcTaula.Item("CarObservacions") & ""
                        ' Boolean columns become False when null.
                        .CarImpagat = If(IsDBNull(dcTaula.Item("CarImpagat")), False, dcTaula.Item("CarImpagat"))
                        .CarCCBanc = dcTaula.Item("CarCCBanc") & ""
                        .CarImportDivisa = NullToZero(dcTaula.Item("CarImportDivisa"))
                        .CarAgrupatId = NullToZero(dcTaula.Item("CarAgrupatId"))
                        .CarReclamPagNumero = NullToZero(dcTaula.Item("CarReclamPagNumero"))
                        .CarReclamPagData = NullToDataBuida(dcTaula.Item("CarReclamPagData"))
                        .CarReclamPagSel = If(IsDBNull(dcTaula.Item("CarReclamPagSel")), False, dcTaula.Item("CarReclamPagSel"))
                        .CarOrigenTipus = dcTaula.Item("CarOrigenTipus") & ""
                        .CarObservacions2 = dcTaula.Item("CarObservacions2") & ""
                        .CarIbanPrefix = dcTaula.Item("CarIbanPrefix") & ""
                        .CarBic = dcTaula.Item("CarBic") & ""
                        .CarMandatReferència = dcTaula.Item("CarMandatReferència") & ""
                        .CarMandatDataSignatura = NullToDataBuida(dcTaula.Item("CarMandatDataSignatura"))
                        .CarConcepteDescriptiuRebut = dcTaula.Item("CarConcepteDescriptiuRebut") & ""

                        ' Each effect gets its own invoice object, loaded from its CarFactura.
                        .ClsFactura = New clsGwCCFactura
                        .ClsFactura.Carregar(Me.ClsComptabilitat, .CarFactura)

                        'Sumem els imports de l'efecte
                        xEfectesQuants += 1
                        ' Same rule as Carregar, so both give equal totals when every detail row
                        ' has a matching effect.
                        If .CarSituació <> "Z" Then
                            xEfectesSuma += .CarImport
                            xEfectesSumaDivisa += .CarImportDivisa
                        End If

                    End With

                    ' Added without a key, so items are reached by position or by For Each.
                    ColEfectes.Add(mEfecte)
                Next

                xEfectesSuma = Math.Round(xEfectesSuma, 2)
                xEfectesSumaDivisa = Math.Round(xEfectesSumaDivisa, 2)

                'Tanquem el Dataset i el DataAdapter
                mDataSet.Dispose()
                mDataAdapter.Dispose()
            End If

            'tanquem la connexio
            mConnRO.Close()
            mConnRO.Dispose()

        Catch ex As Exception
            MsgBox("clsGwCCRemesa.CarregarEfectesColecció" & fCR(1) & _
                   Trad("ERROR llegint la taula 'ccFactures' de {ES}ERROR leyendo la tabla 'ccFactures' de", "", True) & _
                   fCR(1) & Me.ClsComptabilitat.NomArxiu & _
                   fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the six header fields to the ccRemCap row of RemCapId, with each value put into the
    ''' SQL text through aSqlDate, aSqlString or aSqlPunt. Returns True only when exactly one row is
    ''' updated, so a RemCapId with no row gives False and a warning.
    ''' </summary>
    Public Function Desar(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean

        Desar = False

        Try

            Dim mSql As String
            mSql = "UPDATE ccRemCap Set RemCapData = " & aSqlDate(Me.RemCapData, True) & _
                ", RemCapBanc = " & aSqlString(Me.RemCapBanc, False) & _
                ", RemCapAscIdCap  = " & aSqlPunt(Me.RemCapAscIdCap) & _
                ", RemCapCaixa = " & aSqlString(Me.RemCapCaixa, False) & _
                ", RemCapImport = " & aSqlPunt(Me.RemCapImport) & _
                ", RemCapDescripció = " & aSqlString(Me.RemCapDescripció, False) & _
                " WHERE RemCapId = " & aSqlPunt(Me.RemCapId)

            Dim mConnecta As OleDbConnection
            mConnecta = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConnecta.Open()

            Dim mCmd As OleDbCommand
            mCmd = New OleDbCommand(mSql, mConnecta)
            Dim iResultat As Long
            iResultat = mCmd.ExecuteNonQuery
            If iResultat = 1 Then
                Desar = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & _
                       Trad("No s'ha pogut desar la remesa{ES}No ha se ha podido guardar la remesa", "", False) & _
                       ".  RemCapId = " & RemCapId, MsgBoxStyle.Exclamation)
            End If

            mConnecta.Close()
            mConnecta.Dispose()

        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & _
                   Trad("No s'ha pogut desar la remesa{ES}No ha se ha podido guardar la remesa", "", False) & _
                   ".  RemCapId = " & RemCapId & fCR(2) & ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Deletes the ccRemCap row of RemCapId and issues no delete on ccRemDet. Returns True whenever
    ''' the delete runs without error, even if no row matched, and False when RemCapId is 0.
    ''' </summary>
    Public Function Eliminar(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
        '-* Elimina una remesa

        Eliminar = False

        Try
            mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            ' The connection is opened before this check, so id 0 still opens and closes it
            ' without deleting anything.
            If Me.RemCapId <> Nothing Then
                'Esborrem la Remesa
                Dim mCmd As OleDb.OleDbCommand
                mCmd = New OleDb.OleDbCommand("Delete From ccRemCap Where RemCapId = " & RemCapId, mConn)
                Dim iResultat As Long
                iResultat = mCmd.ExecuteNonQuery
                Eliminar = True
            End If

            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            MsgBox("ERROR clsGwCCRemesa.Eliminar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

    ''' <summary>
    ''' Removes the ccRemDet row linking effect xRemDetEfecte, an effect CarId, to the current
    ''' remittance. A 0 argument returns False without touching the database; otherwise True is
    ''' returned even when no row matched.
    ''' </summary>
    Public Function EliminarEfecte(ByVal xClsComptabilitat As clsGwComptabilitat, _
                                   ByVal xRemDetEfecte As Long) As Boolean
        '-* Elimina un efecte d'una remesa

        EliminarEfecte = False

        Try

            'Esborrem un efecte de la remesa només en tenim el ID del detall d'aquest efecte
            If xRemDetEfecte <> Nothing Then

                mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                mConn.Open()

                Dim pc_Delete As String = "Delete From ccRemDet" _
                                   & " Where RemDetEfecte = " & xRemDetEfecte _
                                   & " And RemDetRemesa = "

                Dim sSql As String
                ' The remittance id is appended last, so both conditions restrict the delete to
                ' this remittance.
                sSql = pc_Delete & Me.RemCapId

                Dim mCmd As OleDb.OleDbCommand
                mCmd = New OleDb.OleDbCommand(sSql, mConn)
                Dim iResultat As Long
                iResultat = mCmd.ExecuteNonQuery
                EliminarEfecte = True

                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwCCRemesa.EliminarEfecte " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

    ''' <summary>
    ''' Loads a fresh copy of the stored remittance and compares its six header fields with the ones
    ''' in memory; effects and totals are not compared.
    ''' </summary>
    Public Function HiHaCanvisPendents(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
        '-* Indica si hi ha canvis pendents de desar

        HiHaCanvisPendents = False
        ' Cleared first, so a value left by an earlier check cannot make this one report changes.
        ' Each stored field that differs from the one in memory is added as "field: stored / current".
        pbCanvisPendents = ""

        ' A separate instance, so loading does not overwrite the values being checked. If RemCapId
        ' is 0, Carregar loads nothing and the copy keeps Buidar's values, so any filled field is
        ' reported as a change.
        Dim mClsCt As New clsGWCCRemesa
        With mClsCt
            .Carregar(xClsComptabilitat, Me.RemCapId)

            'Comparem objectes
            If .RemCapData <> RemCapData Then pbCanvisPendents &= "RemCapData:  " & .RemCapData & " / " & RemCapData & fCR(1)
            If .RemCapBanc <> RemCapBanc Then pbCanvisPendents &= "RemCapBanc:  " & .RemCapBanc & " / " & RemCapBanc & fCR(1)
            If .RemCapAscIdCap <> RemCapAscIdCap Then pbCanvisPendents &= "RemCapAscIdCap:  " & .RemCapAscIdCap & " / " & RemCapAscIdCap & fCR(1)
            If .RemCapCaixa <> RemCapCaixa Then pbCanvisPendents &= "RemCapCaixa:  " & .RemCapCaixa & " / " & RemCapCaixa & fCR(1)
            If .RemCapImport <> RemCapImport Then pbCanvisPendents &= "RemCapImport:  " & .RemCapImport & " / " & RemCapImport & fCR(1)
            If .RemCapDescripció <> RemCapDescripció Then pbCanvisPendents &= "RemCapDescripció:  " & .RemCapDescripció & " / " & RemCapDescripció & fCR(1)
            HiHaCanvisPendents = pbCanvisPendents <> ""
        End With
    End Function

    ''' <summary>
    ''' Returns each distinct due date among the remittance's effects: GROUP BY yields one row per
    ''' date, and nulls, including those from detail rows with no matching effect, are skipped.
    ''' Example: three effects due on two dates give two items. Uses Me.ClsComptabilitat and
    ''' Me.RemCapId, so a load must come first; on error an empty or partial collection is returned.
    ''' </summary>
    Public Function RecompteDeDatesDeVenciment() As Collection
        '-* Retorna una Colecció amb totes les dates de venciment
        '-* dels efectes de la remesa

        RecompteDeDatesDeVenciment = New Collection

        Dim Sql As String
        Dim mDataAdapter As OleDbDataAdapter
        Dim mDataSet As DataTable
        Dim dtFila As DataRow
        Dim mConnRO As OleDbConnection

        Dim i As Integer = 0

        Try

            mConnRO = New OleDbConnection(Me.ClsComptabilitat.CadenaConnexióReadOnly)
            mConnRO.Open()

            Sql = "SELECT ccCartera.CarVenciment" _
                  & " FROM ccRemDet LEFT JOIN ccCartera ON ccRemDet.RemDetEfecte = ccCartera.CarId " _
                  & " WHERE ccRemDet.RemDetRemesa = " & Me.RemCapId _
                  & " GROUP BY ccCartera.CarVenciment"

            mDataAdapter = New OleDbDataAdapter(Sql, mConnRO)
            mDataSet = New DataTable
            mDataAdapter.Fill(mDataSet)

            If mDataSet.Rows.Count > 0 Then

                For Each dtFila In mDataSet.Rows
                    If Not IsDBNull(dtFila("CarVenciment")) Then
                        RecompteDeDatesDeVenciment.Add(dtFila("CarVenciment"))
                    End If
                Next

            End If

            'Tanquem el Dataset i el DataAdapter
            mDataSet.Dispose()
            mDataAdapter.Dispose()
            mConnRO.Close()
            mConnRO.Dispose()


        Catch ex As Exception
            MsgBox("ERROR clsGwCCRemesa.RecompteDeDatesDeVenciment " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

End Class
