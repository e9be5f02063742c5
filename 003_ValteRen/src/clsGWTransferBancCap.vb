''' <summary>
''' http://www.vbforums.com/showthread.php?359601-get-auto-number-id-from-Access
''' </summary>
''' <remarks></remarks>
Public Class clsGWTransferBancCap
    ''' <summary>
    ''' Each TrBnCap field maps to a column of the TransferBancCap header row: Carregar fills them
    ''' and Desar writes them back. A TrBnCapId of 0 means no row, so Carregar skips its queries and
    ''' Eliminar deletes nothing.
    ''' </summary>
    Public TrBnCapId As Long
    Public TrBnCapDataCreació As DateTime
    Public TrBnCapDataExecució As DateTime
    Public TrBnCapBanCodi As String
    ''' <summary>
    ''' This total is not kept up to date as detail rows change. AfegirEfectes and EliminarEfecte
    ''' reset it from xEfectesSuma after reloading, then save it with Desar.
    ''' </summary>
    Public TrBnCapImport As Double
    Public TrBnCapAscIdCap As Long
    Public TrBnCapObservacions As String
    Public TrBnDetVenPagId As Long

    Public ClsComptabilitat As New clsGwComptabilitat
    Public ClsBanc As New clsGwBanc

    ''' <summary>
    ''' Carregar derives these from the TransferBancDet rows of the loaded header, and Buidar resets
    ''' them to zero. The sum is rounded to 2 decimals.
    ''' </summary>
    Public xEfectesQuants As Long
    Public xEfectesSuma As Double
    Public ColEfectes As New Collection

    Public ColDatesVenciments As New Collection

    ''' <summary>
    ''' Shared by every instance. OnRowUpdated is Shared and reads it, so during CrearNouRegistre it
    ''' must be the same open connection that ran the insert.
    ''' </summary>
    Private Shared mConn As OleDb.OleDbConnection
    ''' <summary>
    ''' OnRowUpdated sets this, and CrearNouRegistre reads it right after da.Update returns.
    ''' </summary>
    Private Shared mNewId As Long

    ''' <summary>
    ''' Inserts one TransferBancDet row per VencimPaga id under TrBnCapId, then recalculates and
    ''' saves the header total. TrBnCapId must already point to an existing header, for example from
    ''' CrearNouRegistre followed by Carregar. Returns how many rows were inserted.
    ''' </summary>
    Public Function AfegirEfectes(xClsComptabilitat As clsGwComptabilitat, xEfectes As Collection) As Integer
        Dim xContador As Integer
        Dim cmd As OleDb.OleDbCommand
        Dim sqlStr As String
        Dim retval As Integer
        Dim xLin As String

        AfegirEfectes = 0
        Try
            Dim clsVencim As New clsGwVencimPaga
            Dim clsCompte As New clsGwCompte

            ' One writable connection serves the whole loop, and it is passed to
            ' clsCompte.Carregar so those lookups share it.
            mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            ' Each item is a VencimPaga id, and it is concatenated into the SQL text.
            For Each xIdVencimPaga In xEfectes
                ' clsVencim is reused on each pass. Carregar refills VenPagProveidor, VenPagImport
                ' and VenPagData, which are read below.
                clsVencim.Carregar(xClsComptabilitat, xIdVencimPaga)
                Dim xRefDocument As String = ""

                ' Referència del document a partir de l'assentament
                sqlStr = "SELECT ad.AsdRefDocument FROM VencimPaga vc LEFT JOIN AssentDet ad ON ad.AsdIdDet = vc.VenPagAsdIdDet WHERE vc.VenPagId =" & xIdVencimPaga
                cmd = New OleDb.OleDbCommand(sqlStr, mConn)
                ' ExecuteScalar gives Nothing when no row matches and DBNull when the LEFT JOIN
                ' finds no AssentDet. Both cases leave xRefDocument empty, which triggers the
                ' fallback query below.
                Dim rsObj As Object = cmd.ExecuteScalar
                If Not IsNothing(rsObj) Then
                    If Not IsDBNull(rsObj) Then
                        xRefDocument = rsObj
                    End If
                End If

                ' Si és vacia, vol dir que venia de Gestió de Pagament directe amb VenPagRefDocument
                If xRefDocument = "" Then
                    sqlStr = "SELECT vp.VenPagRefDocument FROM VencimPaga vp WHERE vp.VenPagId =" & xIdVencimPaga
                    cmd = New OleDb.OleDbCommand(sqlStr, mConn)
                    rsObj = cmd.ExecuteScalar
                    If Not IsNothing(rsObj) Then
                        If Not IsDBNull(rsObj) Then
                            xRefDocument = rsObj
                        End If
                    End If
                End If

                ' The supplier code of the due payment selects the account that supplies the
                ' fiscal name, IBAN and BIC.
                clsCompte.Carregar(xClsComptabilitat, clsVencim.VenPagProveidor, mConn)

                ' Ha de buscar primer el NIF per si hi ha més d'una adreça
                If Trim(clsCompte.ComNif) <> "" Then clsCompte.ClsGwDadesFiscals.Carregar(xClsComptabilitat, clsCompte.ComNif, mConn)

                ' Stops the whole batch here and returns the count so far. Rows already inserted
                ' stay in the table, and the total recalculation after the loop is skipped.
                If IsNothing(clsCompte.ClsGwDadesFiscals) Then
                    xLin = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut incloure l'efecte a la transferència, es requiereix el camp Compte{ES}No se ha podido incluir el efecto en la transferencia, se requiere el campo Cuenta") & fCR(2) & "CarId : "
                    xLin &= xIdVencimPaga
                    MsgBox(xLin, MsgBoxStyle.Exclamation)
                    AfegirEfectes = xContador
                    Exit Function
                Else

                    'Descripcció
                    Dim xBenReNom As String = Trim(clsCompte.ClsGwDadesFiscals.DadFisNom)
                    ' Falls back to the account description when the fiscal name is blank.
                    If xBenReNom = "" Then xBenReNom = clsCompte.ComDescripció

                    ' Builds a concept such as "<company name> - Pagament S/Fra. <invoice ref> del
                    ' <due date>".
                    Dim xDescripció = LaActual.NomFiscal & " - " & Trad(2010.001, "Pagament") & " S/Fra. " & xRefDocument & " del " & clsVencim.VenPagData
                    sqlStr = "INSERT INTO TransferBancDet (TrBnDetTrBnCapId, TrBnDetVenPagId, TrBnDetNom, TrBnDetIBAN, TrBnDetBIC, TrBnDetImport, TrBnDetConcepte) " &
                        "Values (" & TrBnCapId & ", " & xIdVencimPaga & ", " & aSqlString(xBenReNom) & ", " &
                            aSqlString(clsCompte.ClsGwDadesFiscals.DAN_iban) & ", " & aSqlString(clsCompte.ClsGwDadesFiscals.DAN_bic) & ", " &
                            aSqlPunt(clsVencim.VenPagImport) & ", " & aSqlString(xDescripció) & ")"

                    cmd = New OleDb.OleDbCommand(sqlStr, mConn)
                    retval = cmd.ExecuteNonQuery

                    ' Only exactly one affected row counts as included. Otherwise a warning is
                    ' shown and the loop moves on to the next id.
                    If retval = 1 Then
                        xContador += 1
                    Else
                        xLin = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut incloure l'efecte a la transferència: {ES}No se ha podido incluir el efecto en la transferencia: ") & fCR(2) & "CarId : "
                        xLin &= xIdVencimPaga
                        MsgBox(xLin, MsgBoxStyle.Exclamation)
                    End If
                End If
            Next

            ' Closed before Carregar, which opens its own read-only connection.
            mConn.Close()

            ' <Update Sumes>
            Carregar(xClsComptabilitat, TrBnCapId)
            ' Carregar sums every detail row of the header, including rows from earlier calls. For
            ' example, an existing 100.00 plus new 25.50 and 10.25 gives 135.75, which Desar then
            ' stores.
            TrBnCapImport = xEfectesSuma
            Desar(xClsComptabilitat)

        Catch ex As Exception
            ' On an exception, the count of rows inserted before the failure is still returned.
            If mConn IsNot Nothing Then mConn.Close()
            MsgBox("ERROR clsGwTransferBancCap.AfegirEfectes" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        AfegirEfectes = xContador
    End Function
    ''' <summary>
    ''' Resets the header fields and the detail aggregates. ClsComptabilitat, ClsBanc and
    ''' ColDatesVenciments are left as they are.
    ''' </summary>
    Public Sub Buidar()
        TrBnCapId = 0
        TrBnCapDataCreació = pbDataBuida
        TrBnCapDataExecució = pbDataBuida
        TrBnCapBanCodi = ""
        TrBnCapImport = 0.0
        TrBnCapAscIdCap = 0
        TrBnCapObservacions = ""

        ColEfectes.Clear()
        xEfectesQuants = 0
        xEfectesSuma = 0.0
    End Sub
    ''' <summary>
    ''' Loads the header by id over the read-only connection, then loads the bank, then counts and
    ''' sums the detail rows. With xId = 0, only Buidar runs and ClsComptabilitat is assigned.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long)
        Dim cnGem As OleDb.OleDbConnection
        Dim rsGem As System.Data.DataRow
        Dim sqlStr As String
        Dim daGem As OleDb.OleDbDataAdapter
        Dim dtGem As DataTable

        ' inicialitzar les propietats
        Buidar()
        ClsComptabilitat = xClsComptabilitat

        Try
            If xId <> 0 Then
                cnGem = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                cnGem.Open()

                ' Joins the bank and its account, but only the header columns are copied into
                ' fields.
                sqlStr = "SELECT TrBnCapId, TrBnCapDataCreació, TrBnCapDataExecució, " &
                        "TrBnCapBanCodi, TrBnCapAscIdCap, TrBnCapImport, " &
                        "TrBnCapObservacions, ccBancs.*, ComCodi, ComDescripció " &
                        "FROM (TransferBancCap LEFT JOIN ccBancs ON TransferBancCap.TrBnCapBanCodi = ccBancs.BanCodi) " &
                        " LEFT JOIN Comptes ON ccBancs.BanCompte = Comptes.ComCodi Where TrBnCapId = " & xId
                daGem = New OleDb.OleDbDataAdapter(sqlStr, cnGem)
                dtGem = New DataTable
                daGem.Fill(dtGem)
                ' When no header matches, the fields stay empty and TrBnCapId stays 0, so the
                ' detail query below selects header 0.
                If dtGem.Rows.Count > 0 Then
                    rsGem = dtGem.Rows(0)
                    If Not rsGem Is Nothing Then
                        With rsGem
                            TrBnCapId = .Item("TrBnCapId")
                            TrBnCapDataCreació = NullToDataBuida(.Item("TrBnCapDataCreació"))
                            TrBnCapDataExecució = NullToDataBuida(.Item("TrBnCapDataExecució"))

                            ' clsBanc afegit
                            TrBnCapBanCodi = .Item("TrBnCapBanCodi") & ""

                            ' NullToZero handles numeric columns, while concatenating "" turns a
                            ' DBNull string column into an empty string.
                            TrBnCapImport = NullToZero(.Item("TrBnCapImport"))
                            TrBnCapAscIdCap = NullToZero(.Item("TrBnCapAscIdCap"))
                            TrBnCapObservacions = .Item("TrBnCapObservacions") & ""
                        End With
                    End If
                End If

                dtGem.Dispose()
                daGem.Dispose()

                ' Runs even when no header was found, in which case the bank code is empty.
                ClsBanc.Carregar(xClsComptabilitat, TrBnCapBanCodi)

                sqlStr = "SELECT TrBnDetId, TrBnDetTrBnCapId, TrBnDetVenPagId, TrBnDetNom, TrBnDetIBAN, TrBnDetBIC, TrBnDetImport, TrBnDetConcepte, VencimPaga.*, Comptes.ComCodi, Comptes.ComDescripció " &
                            "FROM (TransferBancDet LEFT JOIN VencimPaga ON TransferBancDet.TrBnDetVenPagId = VencimPaga.VenPagId) " &
                              " LEFT JOIN Comptes ON VencimPaga.VenPagProveidor = Comptes.ComCodi  " &
                              "Where TrBnDetTrBnCapId = " & TrBnCapId & " Order by TrBnDetNom"
                daGem = New OleDb.OleDbDataAdapter(sqlStr, cnGem)
                dtGem = New DataTable
                daGem.Fill(dtGem)
                If dtGem.Rows.Count > 0 Then
                    ' The ORDER BY has no effect here, because only the count and the sum are
                    ' kept.
                    For Each rsGem In dtGem.Rows
                        xEfectesQuants += 1
                        xEfectesSuma += NullToZero(rsGem.Item("TrBnDetImport"))
                    Next
                    ' Rounding removes floating-point residue; for example, 0.1 + 0.2 becomes 0.3.
                    xEfectesSuma = Math.Round(xEfectesSuma, 2)
                    dtGem.Dispose()
                    daGem.Dispose()
                End If

                cnGem.Close()
                cnGem.Dispose()
            End If
        Catch ex As Exception
            ' The error is only shown, so the fields may be left partly filled.
            MessageBox.Show("ERROR clsGWTransferBancCap.Carregar " & fCR(2) & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Inserts an empty header row with TrBnCapImport = 0 and returns its new autonumber id, or 0
    ''' if an exception occurs. A DataAdapter is used so that RowUpdated fires right after the
    ''' insert on the same connection.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long
        Dim strSQL As String
        Dim objCommand As OleDb.OleDbCommand
        Dim retval As Long

        CrearNouRegistre = 0
        Try
            mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            'Preparamos un DataAdapter para efectuar el Insert
            Dim da As New OleDb.OleDbDataAdapter("Select TrBnCapId From TransferBancCap", mConn)
            ' The insert ignores the row's values, so every other column takes its database
            ' default.
            da.InsertCommand = New OleDb.OleDbCommand("INSERT INTO TransferBancCap (TrBnCapImport) Values(0)", mConn)

            Dim dt As New DataTable
            da.Fill(dt)
            Dim objRow As DataRow = dt.NewRow
            dt.Rows.Add(objRow)

            ' Attached before Update so that it fires for the single added row.
            AddHandler da.RowUpdated, AddressOf OnRowUpdated

            da.Update(dt)

            CrearNouRegistre = mNewId
            mConn.Close()
        Catch ex As Exception
            MsgBox("ERROR clsGWTransferBancCap.CrearNouRegistre" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDb.OleDbRowUpdatedEventArgs)
        Dim cmd As OleDb.OleDbCommand

        'comprobamos que se ha efectuado un Insert
        mNewId = 0
        cmd = New OleDb.OleDbCommand("SELECT @@IDENTITY", mConn)
        If args.StatementType = StatementType.Insert Then

            'A partir de este momento podemos consultar el nuevo valor del contador Auto-Increment
            mNewId = CInt(cmd.ExecuteScalar)
            ' Writes the id back into the added DataRow.
            args.Row("TrBnCapId") = mNewId
        End If

    End Sub

    ''' <summary>
    ''' Overwrites every header column for TrBnCapId using its own connection. Returns True only
    ''' when exactly one row changes; with TrBnCapId = 0 nothing matches, so a warning is shown and
    ''' it returns False.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim sqlStr As String
        Dim cmd As OleDb.OleDbCommand
        Dim retval As Long

        Desar = False
        Try
            sqlStr = "UPDATE TransferBancCap Set" &
                    " TrBnCapDataCreació = " & aSqlDate(TrBnCapDataCreació, True) &
                    ", TrBnCapDataExecució = " & aSqlDate(TrBnCapDataExecució, True) &
                    ", TrBnCapBanCodi = " & aSqlString(TrBnCapBanCodi) &
                    ", TrBnCapImport = " & aSqlPunt(TrBnCapImport) &
                    ", TrBnCapAscIdCap  = " & aSqlPunt(TrBnCapAscIdCap) &
                    ", TrBnCapObservacions = " & aSqlString(TrBnCapObservacions) &
                    " WHERE TrBnCapId = " & aSqlPunt(TrBnCapId)

            ' Using disposes the connection even when the update throws.
            Using cnGem = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            cnGem.Open()
            cmd = New OleDb.OleDbCommand(sqlStr, cnGem)
            retval = cmd.ExecuteNonQuery

            If retval = 1 Then
                Desar = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desar la transferència{ES}No ha se ha podido guardar la transferencia") & ".  TrBnCapId = " & TrBnCapId, MsgBoxStyle.Exclamation)
                ' no fer "Exit Function", ha de fer el cnGem.Close()
            End If

            cnGem.Close()
            cnGem.Dispose()
            End Using
        Catch ex As Exception
            MsgBox("ERROR clsGWTransferBancCap.Desar" & fCR(2) & Trad("No s'ha pogut desar la transferència{ES}No ha se ha podido guardar la transferencia") & ".  TrBnCapId = " & TrBnCapId & fCR(2) & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Function
    ''' <summary>
    ''' Deletes only the header row. It returns True once the delete has run for a non-zero id,
    ''' whatever number of rows it affected.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim sqlStr As String
        Dim cmd As OleDb.OleDbCommand
        Dim retval As Long

        Eliminar = False
        Try
            mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()

            If TrBnCapId <> 0 Then
                ' BAIXA de la remesa
                sqlStr = "Delete From TransferBancCap " _
                    & " Where TrBnCapId = " & TrBnCapId

                cmd = New OleDb.OleDbCommand(sqlStr, mConn)
                retval = cmd.ExecuteNonQuery
                Eliminar = True
            End If

            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            MsgBox("ERROR clsGwCCRemesa.Eliminar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
    ''' <summary>
    ''' Deletes one detail row and returns True only if exactly one row was removed. It then reloads
    ''' this instance's header and saves its recalculated total, so TrBnCapId must be the header
    ''' that owned that detail row.
    ''' </summary>
    Public Function EliminarEfecte(xClsComptabilitat As clsGwComptabilitat, xTrBnDetId As Long) As Boolean
        Dim sqlStr As String
        Dim cmd As OleDb.OleDbCommand
        Dim retval As Long

        EliminarEfecte = False
        Try
            If xTrBnDetId <> 0 Then
                mConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                mConn.Open()

                ' BAIXA de la Detall perEliminar
                sqlStr = "Delete From TransferBancDet Where TrBnDetId = " & xTrBnDetId
                cmd = New OleDb.OleDbCommand(sqlStr, mConn)

                retval = cmd.ExecuteNonQuery
                EliminarEfecte = (retval = 1)

                mConn.Close()
                mConn.Dispose()

                ' <Update Sumes>
                Carregar(xClsComptabilitat, TrBnCapId)
                TrBnCapImport = xEfectesSuma
                Desar(xClsComptabilitat)
            End If

        Catch ex As Exception
            If mConn IsNot Nothing Then mConn.Close()
            MsgBox("ERROR clsGwTransferBancCap.EliminarEfecte " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function


End Class
