' Maps one row of the ccCartera table (an effect belonging to an invoice) onto public fields, and
' loads, inserts, updates, deletes and compares that row. Carregar clears the object through
' Buidar, reads the row by CarId and then loads the linked invoice into ClsFactura.
' CercarPerCarFacturaEfecte finds the CarId from the invoice and sequence pair and hands it to
' Carregar. CrearNouEfecte takes its connection string from ClsFactura.ClsComptabilitat, so the
' invoice must be set up before calling it, while Desar, Eliminar and RecompteAfectats receive the
' accounting object as a parameter. Failures are reported with MsgBox rather than thrown, and
' HiHaCanvisPendents leaves its change report in the shared pbCanvisPendents.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Public Class clsGwCCEfecte
    ''' <summary>
    ''' Database key of the row. A value of 0 means nothing is loaded: Carregar exits without
    ''' querying, and Desar and Eliminar then match no row.
    ''' </summary>
    Public CarId As Long
    Public CarFactura As Long
    ''' <summary>
    ''' Sequence of this effect within its invoice. Together with CarFactura it identifies the row
    ''' for CercarPerCarFacturaEfecte and for the id lookup after an insert, and CrearNouEfecte
    ''' refuses to run while it is 0.
    ''' </summary>
    Public CarFacturaEfecte As Long
    Public CarImport As Double
    ''' <summary>
    ''' Date fields use pbDataBuida as their empty value, both in Buidar and when a column holds
    ''' DBNull in Carregar.
    ''' </summary>
    Public CarVenciment As Date
    Public CarFormaPaga As String
    Public CarSituació As String
    Public CarDataSituació As Date
    Public CarObservacions As String
    Public CarImpagat As Boolean
    Public CarCCBanc As String
    Public CarImportDivisa As Double
    Public CarAgrupatId As Long
    Public CarReclamPagNumero As Long
    Public CarReclamPagData As Date
    Public CarReclamPagSel As Boolean
    Public CarOrigenTipus As String
    Public CarObservacions2 As String
    Public CarCryRepBanc As String
    Public CarCryRepXecDataValor As Date
    Public CarCryRepXecImport As Double
    Public CarCryRepXecBanc As String
    ''' <summary>
    ''' Desar cuts this to 4 characters. HiHaCanvisPendents compares it only joined with CarCCBanc,
    ''' never on its own.
    ''' </summary>
    Public CarIbanPrefix As String
    Public CarBic As String
    Public CarMandatReferència As String
    Public CarMandatDataSignatura As Date
    Public CarConcepteDescriptiuRebut As String

    'Dades addicionals de la factura associada
    Public ClsFactura As New clsGwCCFactura

    ''' <summary>
    ''' Resets every field to 0, "", False or pbDataBuida and clears the linked invoice. Carregar
    ''' and CercarPerCarFacturaEfecte call it first, so a failed or empty lookup leaves a blank
    ''' object rather than the previous effect.
    ''' </summary>
    Public Sub Buidar()
        CarId = 0
        CarFactura = 0
        CarFacturaEfecte = 0
        CarImport = 0
        CarVenciment = pbDataBuida
        CarFormaPaga = ""
        CarSituació = ""
        CarDataSituació = pbDataBuida
        CarObservacions = ""
        CarImpagat = False
        CarCCBanc = ""
        CarImportDivisa = 0
        CarAgrupatId = 0
        CarReclamPagNumero = 0
        CarReclamPagData = pbDataBuida
        CarReclamPagSel = False
        CarOrigenTipus = ""
        CarObservacions2 = ""
        CarCryRepBanc = ""
        CarCryRepXecDataValor = pbDataBuida
        CarCryRepXecImport = 0
        CarCryRepXecBanc = ""
        CarIbanPrefix = ""
        CarBic = ""
        CarMandatReferència = ""
        CarMandatDataSignatura = pbDataBuida
        CarConcepteDescriptiuRebut = ""
        ClsFactura.Buidar()
    End Sub

    ''' <summary>
    ''' Loads the row whose CarId is xCarId through the read-only connection. If no row matches, the
    ''' object stays as Buidar left it and ClsFactura keeps the emptied instance.
    ''' </summary>
    Public Sub Carregar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xCarId As Long)
        Try
            Dim xSQL As String
            Dim xOleDbConnection As OleDbConnection
            Dim xOleDbDataAdapter As OleDbDataAdapter
            Dim xTaula As DataTable
            Dim xColumnes(0) As DataColumn
            Dim xRow As DataRow
            Buidar() 'per no arrossegar informació d'un element a l'altre
            ' An id of 0 returns the cleared object without opening a connection.
            If xCarId = 0 Then Exit Sub
            xOleDbConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            xOleDbConnection.Open()
            ' The id is a Long, so concatenating it puts only digits into the SQL text.
            xSQL = "Select * From ccCartera Where CarId = " & xCarId
            xOleDbDataAdapter = New OleDbDataAdapter(xSQL, xOleDbConnection)
            xTaula = New DataTable
            xOleDbDataAdapter.Fill(xTaula)
            If xTaula.Rows.Count > 0 Then
                'Només pot ser un registre
                For Each xRow In xTaula.Rows
                    ' CarId, CarImport, CarImpagat, CarImportDivisa and CarReclamPagSel are
                    ' assigned without a null helper, relying on Option Strict Off for the
                    ' implicit conversion. A DBNull in one of them raises an error that reaches
                    ' the Catch, and fields assigned before it keep their loaded values.
                    CarId = xRow.Item("CarId")
                    ' NullToZero and NullToDataBuida map DBNull to 0 and to pbDataBuida, matching
                    ' what Buidar sets.
                    CarFactura = NullToZero(xRow.Item("CarFactura"))
                    CarFacturaEfecte = NullToZero(xRow.Item("CarFacturaEfecte"))
                    CarImport = xRow.Item("CarImport")
                    CarVenciment = NullToDataBuida(xRow.Item("CarVenciment"))
                    ' Appending "" turns a DBNull column into an empty string rather than failing
                    ' the string assignment.
                    CarFormaPaga = xRow.Item("CarFormaPaga") & ""
                    CarSituació = xRow.Item("CarSituació") & ""
                    CarDataSituació = NullToDataBuida(xRow.Item("CarDataSituació"))
                    CarObservacions = xRow.Item("CarObservacions") & ""
                    CarImpagat = xRow.Item("CarImpagat")
                    CarCCBanc = xRow.Item("CarCCBanc") & ""
                    CarImportDivisa = xRow.Item("CarImportDivisa")
                    CarAgrupatId = NullToZero(xRow.Item("CarAgrupatId"))
                    CarReclamPagNumero = NullToZero(xRow.Item("CarReclamPagNumero"))
                    CarReclamPagData = NullToDataBuida(xRow.Item("CarReclamPagData"))
                    CarReclamPagSel = xRow.Item("CarReclamPagSel")
                    CarOrigenTipus = xRow.Item("CarOrigenTipus") & ""
                    CarObservacions2 = xRow.Item("CarObservacions2") & ""
                    CarCryRepBanc = xRow.Item("CarCryRepBanc") & ""
                    CarCryRepXecDataValor = NullToDataBuida(xRow.Item("CarCryRepXecDataValor"))
                    CarCryRepXecImport = NullToZero(xRow.Item("CarCryRepXecImport"))
                    CarCryRepXecBanc = xRow.Item("CarCryRepXecBanc") & ""
                    CarIbanPrefix = xRow.Item("CarIbanPrefix") & ""
                    CarBic = xRow.Item("CarBic") & ""
                    CarMandatReferència = xRow.Item("CarMandatReferència") & ""
                    CarMandatDataSignatura = NullToDataBuida(xRow.Item("CarMandatDataSignatura"))
                    CarConcepteDescriptiuRebut = xRow.Item("CarConcepteDescriptiuRebut") & ""
                Next
                xTaula.Dispose()
                xOleDbDataAdapter.Dispose()

                'Pas 2- Cerca i actualització de les dades de la factura associada
                ClsFactura = New clsGwCCFactura
                ' The invoice is loaded only after the loop has set CarFactura, because its key
                ' comes from this row.
                ClsFactura.Carregar(xClsComptabilitat, CarFactura)
            End If
            xOleDbConnection.Close()
            xOleDbConnection.Dispose()
        Catch ex As Exception
            ' The error is shown but not rethrown, so a caller sees a failure only through the
            ' field values left behind.
            MsgBox("clsGwCCEfecte.Carregar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the CarId for the pair (xCarFactura, xCarFacturaEfecte) and, if one is found, loads
    ''' it with Carregar.
    ''' </summary>
    Public Sub CercarPerCarFacturaEfecte(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xCarFactura As Long, ByVal xCarFacturaEfecte As Long)
        Try
            Dim xCarId As Long = 0
            Dim xSQL As String
            Dim xOleDbConnection As OleDbConnection
            Dim xOleDbDataAdapter As OleDbDataAdapter
            Dim xTaula As DataTable
            Dim xColumnes(0) As DataColumn
            Buidar() 'per no arrossegar informació d'un element a l'altre
            ' Both keys must be nonzero. For example, (120, 0) exits at this point with the object
            ' cleared.
            If Not (xCarFactura <> 0 And xCarFacturaEfecte <> 0) Then Exit Sub
            xOleDbConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            xOleDbConnection.Open()
            xSQL = "Select * From ccCartera Where CarFactura = " & xCarFactura & " And CarFacturaEfecte = " & xCarFacturaEfecte
            xOleDbDataAdapter = New OleDbDataAdapter(xSQL, xOleDbConnection)
            xTaula = New DataTable
            xOleDbDataAdapter.Fill(xTaula)
            ' If several rows share the pair, the first row returned is taken.
            If xTaula.Rows.Count > 0 Then xCarId = xTaula.Rows(0).Item("CarId")
            xOleDbConnection.Close()
            xOleDbConnection.Dispose()
            ' Carregar clears the object again and rereads the row by id, so the only result kept
            ' from the first query is the CarId.
            If xCarId <> 0 Then Me.Carregar(xClsComptabilitat, xCarId)
        Catch ex As Exception
            MsgBox("clsGwCCEfecte.Carregar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the current fields as a new ccCartera row and then reads back the CarId that the
    ''' database assigned. CarId is not in the column list. When CarFacturaEfecte is 0 the function
    ''' returns False before the Try, without any message.
    ''' </summary>
    Public Function CrearNouEfecte() As Boolean
        Dim xResultat As Boolean = False
        If CarFacturaEfecte = 0 Then Exit Function
        Try
            Dim xSQL As String
            Dim xOleDbConnection As OleDbConnection
            Dim xOleDbDataAdapter As OleDbDataAdapter
            Dim xOleDbCommand As OleDbCommand
            Dim xResult As Long

            ' Uses the writable connection string of the accounting object held by ClsFactura, so
            ' ClsFactura.ClsComptabilitat must be set before the call.
            xOleDbConnection = New OleDbConnection(ClsFactura.ClsComptabilitat.CadenaConnexió)
            xOleDbConnection.Open()
            ' The 26 columns and the 26 values must stay in the same order. Each value is
            ' formatted by the aSql helper that matches its type. Unlike Desar, this method does
            ' not cut string lengths first.
            xSQL = "INSERT INTO ccCartera (CarFactura, CarFacturaEfecte, CarImport, CarVenciment, CarFormaPaga, " &
                            "CarSituació, CarDataSituació, CarObservacions, CarImpagat, CarCCBanc, CarImportDivisa, " &
                            "CarAgrupatId, CarReclamPagNumero, CarReclamPagData, CarReclamPagSel, CarOrigenTipus, CarObservacions2, " &
                            "CarCryRepBanc, CarCryRepXecDataValor, CarCryRepXecImport, CarCryRepXecBanc, " &
                            "CarIbanPrefix, CarBic, CarMandatReferència, CarMandatDataSignatura, CarConcepteDescriptiuRebut)" &
                            "VALUES (" &
                            aSqlPunt(CarFactura) & ", " &
                            aSqlPunt(CarFacturaEfecte) & ", " &
                            aSqlPunt(CarImport) & ", " &
                            aSqlDate(CarVenciment, True) & ", " &
                            aSqlString(CarFormaPaga, False) & ", " &
                            aSqlString(CarSituació, False) & ", " &
                            aSqlDate(CarDataSituació, True) & ", " &
                            aSqlString(CarObservacions, False) & ", " &
                            aSqlBoolean(CarImpagat) & ", " &
                            aSqlString(CarCCBanc, False) & ", " &
                            aSqlPunt(CarImportDivisa) & ", " &
                            aSqlPunt(CarAgrupatId) & ", " &
                            aSqlPunt(CarReclamPagNumero) & ", " &
                            aSqlDate(CarReclamPagData, True) & ", " &
                            aSqlBoolean(CarReclamPagSel) & ", " &
                            aSqlString(CarOrigenTipus, False) & ", " &
                            aSqlString(CarObservacions2, False) & ", " &
                            aSqlString(CarCryRepBanc, False) & ", " &
                            aSqlDate(CarCryRepXecDataValor, True) & ", " &
                            aSqlPunt(CarCryRepXecImport) & ", " &
                            aSqlString(CarCryRepXecBanc, False) & ", " &
                            aSqlString(CarIbanPrefix, False) & ", " &
                            aSqlString(CarBic, False) & ", " &
                            aSqlString(CarMandatReferència, False) & ", " &
                            aSqlDate(CarMandatDataSignatura, True) & ", " &
                            aSqlString(CarConcepteDescriptiuRebut, False) & ")"

            xOleDbDataAdapter = New OleDbDataAdapter
            xOleDbCommand = New OleDbCommand(xSQL, xOleDbConnection)
            xOleDbDataAdapter.InsertCommand = xOleDbCommand
            ' ExecuteNonQuery returns the number of rows affected, and exactly 1 counts as
            ' success.
            xResult = xOleDbDataAdapter.InsertCommand.ExecuteNonQuery()
            xOleDbConnection.Close()
            xOleDbConnection.Dispose()
            ' The new id is found by the CarFactura and CarFacturaEfecte pair, so that pair needs
            ' to be unique for CarId to point at the row just inserted.
            If xResult = 1 Then
                'Ens cal saber l'Id que s'ha assignat
                xSQL = "Select CarId From ccCartera Where CarFactura = " & CarFactura & " And CarFacturaEfecte = " & CarFacturaEfecte
                xOleDbConnection = New OleDbConnection(ClsFactura.ClsComptabilitat.CadenaConnexió)
                xOleDbConnection.Open()
                xOleDbDataAdapter = New OleDbDataAdapter(xSQL, xOleDbConnection)
                Dim xTaula As DataTable = New DataTable
                xOleDbDataAdapter.Fill(xTaula)
                If xTaula.Rows.Count > 0 Then
                    Dim xDataRow As DataRow = xTaula.Rows(0)
                    If Not (xDataRow Is Nothing) Then
                        CarId = xDataRow("CarId")
                        xResultat = True
                    End If
                    xTaula.Dispose()
                    xOleDbDataAdapter.Dispose()
                    xOleDbConnection.Close()
                    xOleDbConnection.Dispose()
                End If
            End If
            ' Reached when the insert did not affect exactly one row or the id lookup found
            ' nothing. The message shows the file path and the invoice series, number and date
            ' from ClsFactura.
            If Not xResultat Then MsgBox("ATENCIÓ! " & fCR(1) &
                                         "No s'ha pogut crear l'efecte de la factura de cartera:" & fCR(1) &
                                         Me.ClsFactura.ClsComptabilitat.Camí & fCR(1) &
                                         " Id : " & Me.CarFactura & fCR(1) &
                                         " Serie : '" & Me.ClsFactura.FacSerie & "'" & fCR(1) &
                                         " Número : " & Me.ClsFactura.FacNúmero & "'" & fCR(1) &
                                         " Data : " & Me.ClsFactura.FacData, MsgBoxStyle.OkOnly)
        Catch ex As Exception
            MsgBox("Error intentant crear l'efecte de la factura de cartera." & fCR(1) &
                       Me.ClsFactura.ClsComptabilitat.Camí & fCR(1) &
                       " Id : " & Me.CarFactura & fCR(1) &
                       " Serie : '" & Me.ClsFactura.FacSerie & "'" & fCR(1) &
                       " Número : " & Me.ClsFactura.FacNúmero & "'" & fCR(1) &
                       " Data : " & Me.ClsFactura.FacData & fCR(2) & ex.Message, MsgBoxStyle.OkOnly)
        End Try
        Return xResultat
    End Function

    ''' <summary>
    ''' Writes every field except CarId to the row whose CarId matches, and returns True only when
    ''' exactly one row was updated.
    ''' </summary>
    Public Function Desar(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim xResultat As Boolean = False
        Try
            ' Each string is cut to a fixed length before the SQL is built. For example, a
            ' 150-character CarConcepteDescriptiuRebut is stored as its first 140 characters.
            ' These cut values also stay in the object after the call.
            CarFormaPaga = Left(CarFormaPaga, 2)
            CarSituació = Left(CarSituació, 1)
            CarObservacions = Left(CarObservacions, 60)
            CarObservacions2 = Left(CarObservacions2, 60)
            CarCCBanc = Left(CarCCBanc, 20)
            CarOrigenTipus = Left(CarOrigenTipus, 1)
            CarCryRepBanc = Left(CarCryRepBanc, 4)
            CarCryRepXecBanc = Left(CarCryRepXecBanc, 4)
            CarIbanPrefix = Left(CarIbanPrefix, 4)
            CarBic = Left(CarBic, 11)
            CarMandatReferència = Left(CarMandatReferència, 35)
            CarConcepteDescriptiuRebut = Left(CarConcepteDescriptiuRebut, 140)

            Dim xSQL As String
            Dim xOleDbConnection As OleDbConnection
            Dim xOleDbDataAdapter As OleDbDataAdapter
            Dim xOleDbCommand As OleDbCommand
            Dim xResult As Long

            xSQL = "UPDATE ccCartera Set " &
                " CarFactura = " & aSqlPunt(CarFactura) & ", " &
                "CarFacturaEfecte = " & aSqlPunt(CarFacturaEfecte) & ", " &
                "CarImport = " & aSqlPunt(CarImport) & ", " &
                "CarVenciment = " & aSqlDate(CarVenciment, True) & ", " &
                "CarFormaPaga = " & aSqlString(CarFormaPaga, False) & ", " &
                "CarSituació = " & aSqlString(CarSituació, False) & ", " &
                "CarDataSituació = " & aSqlDate(CarDataSituació, True) & ", " &
                "CarObservacions = " & aSqlString(CarObservacions, False) & ", " &
                "CarImpagat = " & aSqlBoolean(CarImpagat) & ", " &
                "CarCCBanc = " & aSqlString(CarCCBanc, False) & ", " &
                "CarImportDivisa = " & aSqlPunt(CarImportDivisa) & ", " &
                "CarAgrupatId = " & aSqlPunt(CarAgrupatId) & ", " &
                "CarReclamPagNumero = " & aSqlPunt(CarReclamPagNumero) & ", " &
                "CarReclamPagData = " & aSqlDate(CarReclamPagData, True) & ", " &
                "CarReclamPagSel = " & aSqlBoolean(CarReclamPagSel) & ", " &
                "CarOrigenTipus = " & aSqlString(CarOrigenTipus, False) & ", " &
                "CarObservacions2 = " & aSqlString(CarObservacions2, False) & ", " &
                "CarCryRepBanc = " & aSqlString(CarCryRepBanc, False) & ", " &
                "CarCryRepXecDataValor = " & aSqlDate(CarCryRepXecDataValor, True) & ", " &
                "CarCryRepXecImport = " & aSqlPunt(CarCryRepXecImport) & ", " &
                "CarCryRepXecBanc = " & aSqlString(CarCryRepXecBanc, False) & ", " &
                "CarIbanPrefix = " & aSqlString(CarIbanPrefix, False) & ", " &
                "CarBic = " & aSqlString(CarBic, False) & ", " &
                "CarMandatReferència = " & aSqlString(CarMandatReferència, False) & ", " &
                "CarMandatDataSignatura = " & aSqlDate(CarMandatDataSignatura, True) & ", " &
                "CarConcepteDescriptiuRebut = " & aSqlString(CarConcepteDescriptiuRebut, False) &
                " WHERE CarId = " & aSqlPunt(CarId)
            xOleDbConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            xOleDbConnection.Open()
            xOleDbCommand = New OleDbCommand(xSQL, xOleDbConnection)
            ' The adapter only carries the UPDATE command. Its SELECT text is never executed here.
            xOleDbDataAdapter = New OleDbDataAdapter("Select * From ccCartera", xOleDbConnection)
            xOleDbDataAdapter.UpdateCommand = xOleDbCommand
            xResult = xOleDbDataAdapter.UpdateCommand.ExecuteNonQuery()
            ' A result of 0 means no row has this CarId, for instance when CarId is still 0. A
            ' message is shown and False is returned.
            If xResult = 1 Then
                xResultat = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar l'efecte{ES}No ha se ha podido guardar el efecto", "", False) & ".  CarId = " & Me.CarId, MsgBoxStyle.Exclamation)
            End If
            xOleDbDataAdapter.Dispose()
            xOleDbConnection.Close()
            xOleDbConnection.Dispose()
        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) &
                   Trad("No s'ha pogut desar l'efecte{ES}No ha se ha podido guardar el efecto", "", False) & ".  CarId = " & Me.CarId &
                   fCR(2) & ex.Message, MsgBoxStyle.OkOnly)
        End Try
        Return xResultat
    End Function

    ''' <summary>
    ''' Deletes the ccCartera row for CarId, optionally after asking the user. Rows in other tables
    ''' that refer to this effect are not deleted. RecompteAfectats only counts them for the
    ''' confirmation text.
    ''' </summary>
    Public Function Eliminar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xAvísConfirmació As Boolean, ByVal xAvísRecompte As Boolean) As Boolean
        Dim xResultat As Boolean = False
        ' Without confirmation the delete goes ahead directly. With confirmation, xEliminar stays
        ' False unless the user answers Yes.
        Dim xEliminar As Boolean = Not xAvísConfirmació
        Try
            Dim xRecompte As String = ""

            ' The count of affected rows is gathered only when both flags are True. For example,
            ' (False, True) deletes with no dialog and no count.
            If xAvísRecompte And xAvísConfirmació Then
                xRecompte = Me.RecompteAfectats(xClsComptabilitat)
                ' When there are dependent rows, their count lines are placed before the question.
                ' When there are none, only the question is shown.
                If xRecompte <> "" Then xRecompte = Trad("Hi ha alguns registres d'altres taules afectats per aquest efecte{ES}Hay algunos registros de otras tablas afectados por este efecto", "", False) & ": " & fCR(2) & xRecompte & fCR(2)
            End If

            If xAvísConfirmació Then
                xRecompte = xRecompte & Trad("Segur que voleu ELIMINAR aquest efecte ?{ES}Seguro que desea eliminar este efecto ?", "", False)
                If MsgBox(xRecompte, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then xEliminar = True
            End If

            If xEliminar Then
                Dim xOleDbConnection As OleDbConnection
                Dim xOleDbCommand As OleDbCommand
                Dim xResult As Long
                xOleDbConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                xOleDbConnection.Open()
                xOleDbCommand = New OleDbCommand("Delete From ccCartera Where CarId = " & Me.CarId, xOleDbConnection)
                xResult = xOleDbCommand.ExecuteNonQuery()
                ' True only when exactly one row was removed. A CarId of 0 or a row that is
                ' already gone returns False without a message.
                xResultat = (xResult = 1)
                xOleDbConnection.Close()
                xOleDbConnection.Dispose()
            End If
        Catch ex As Exception
            MsgBox("clsGwCCEfecte.Eliminar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xResultat
    End Function

    ''' <summary>
    ''' Compares the in-memory fields against a fresh copy of the stored row and writes one "label:
    ''' stored / current" line into pbCanvisPendents for each difference. Returns True when at least
    ''' one line was written.
    ''' </summary>
    Public Function HiHaCanvisPendents(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim xResultat As Boolean = False
        ' pbCanvisPendents is shared state. It is emptied here so that callers can read it after
        ' the call, and a second call overwrites the previous report.
        pbCanvisPendents = ""
        Dim xEfecteOriginal As New clsGwCCEfecte
        With xEfecteOriginal
            ' Carregar also loads the invoice of the stored row. With CarId 0 the copy stays
            ' blank, so every non-empty field of this object is reported as a change.
            .Carregar(xClsComptabilitat, CarId)
            If .CarVenciment <> Me.CarVenciment Then
                pbCanvisPendents = pbCanvisPendents & Trad(80, "Venciment", False) & ":  " & .CarVenciment & " / " & Me.CarVenciment & fCR(1)
            End If
            If .CarImport <> Me.CarImport Then
                pbCanvisPendents = pbCanvisPendents & Trad(11, "Import", False) & ":  " & .CarImport & " / " & Me.CarImport & fCR(1)
            End If

            ' CarImpagat, CarReclamPagSel, CarOrigenTipus, CarAgrupatId, CarFactura,
            ' CarFacturaEfecte and the CarCryRep fields are not compared, so edits made only to
            ' them return False.
            If .CarImportDivisa <> Me.CarImportDivisa Then
                pbCanvisPendents = pbCanvisPendents & Trad(16, "Import Div.", False) & ":  " & .CarImportDivisa & " / " & Me.CarImportDivisa & fCR(1)
            End If
            If .CarFormaPaga <> Me.CarFormaPaga Then
                pbCanvisPendents = pbCanvisPendents & "Forma de pag.:  " & .CarFormaPaga & " / " & Me.CarFormaPaga & fCR(1)
            End If
            If .CarSituació <> Me.CarSituació Then
                pbCanvisPendents = pbCanvisPendents & Trad(83, "Situació", False) & ":  " & .CarSituació & " / " & Me.CarSituació & fCR(1)
            End If
            If .CarDataSituació <> Me.CarDataSituació Then
                pbCanvisPendents = pbCanvisPendents & Trad("Data sit.{ES}Fecha sit.", "", False) & ":  " & .CarDataSituació & " / " & Me.CarDataSituació & fCR(1)
            End If
            If .CarReclamPagNumero <> Me.CarReclamPagNumero Then
                pbCanvisPendents = pbCanvisPendents & Trad("Reclamacions{ES}Reclamaciones", "", False) & ":  " & .CarReclamPagNumero & " / " & Me.CarReclamPagNumero & fCR(1)
            End If
            If .CarReclamPagData <> Me.CarReclamPagData Then
                pbCanvisPendents = pbCanvisPendents & Trad("Reclam.Data{ES}Reclam.Fecha", "", False) & ":  " & .CarReclamPagData & " / " & Me.CarReclamPagData & fCR(1)
            End If
            If .CarObservacions <> Me.CarObservacions Then
                pbCanvisPendents = pbCanvisPendents & Trad(82, "Observacions", False) & ":  " & .CarObservacions & " / " & Me.CarObservacions & fCR(1)
            End If
            ' Both observation fields are reported under the same translated label.
            If .CarObservacions2 <> Me.CarObservacions2 Then
                pbCanvisPendents = pbCanvisPendents & Trad(82, "Observacions", False) & ":  " & .CarObservacions2 & " / " & Me.CarObservacions2 & fCR(1)
            End If
            ' xIbanDesti holds the stored prefix plus account, and xIbanOrigen holds the in-memory
            ' prefix plus account. Only the joined strings are compared. For example, stored
            ' "ES12" + "3456" and current "ES1" + "23456" both give "ES123456", so no change is
            ' reported.
            Dim xIbanDesti As String = .CarIbanPrefix & .CarCCBanc
            Dim xIbanOrigen As String = Me.CarIbanPrefix & Me.CarCCBanc
            If xIbanDesti <> xIbanOrigen Then
                pbCanvisPendents = pbCanvisPendents & "IBAN:  " & xIbanDesti & " / " & xIbanOrigen & fCR(1)
            End If
            If .CarBic <> Me.CarBic Then
                pbCanvisPendents = pbCanvisPendents & "BIC:  " & .CarBic & " / " & Me.CarBic & fCR(1)
            End If
            If .CarMandatReferència <> Me.CarMandatReferència Then
                pbCanvisPendents = pbCanvisPendents & Trad("Referència del mandat{ES}Referencia del mandato", "", False) & ":  " & .CarMandatReferència & " / " & Me.CarMandatReferència & fCR(1)
            End If
            If .CarMandatDataSignatura <> Me.CarMandatDataSignatura Then
                pbCanvisPendents = pbCanvisPendents & Trad("Data signatura{ES}Fecha firma", "", False) & ":  " & .CarMandatDataSignatura & " / " & Me.CarMandatDataSignatura & fCR(1)
            End If
            If .CarConcepteDescriptiuRebut <> Me.CarConcepteDescriptiuRebut Then
                pbCanvisPendents = pbCanvisPendents & Trad("Concepte descriptiu del rebut{ES}Concepto descriptivo del recibo", "", False) & ":  " & .CarConcepteDescriptiuRebut & " / " & Me.CarConcepteDescriptiuRebut & fCR(1)
            End If

            ' Any text in the report, even a single line, makes the result True.
            xResultat = (pbCanvisPendents <> "")
        End With
        Return xResultat
    End Function

    ''' <summary>
    ''' Counts the rows in four detail tables whose effect column equals CarId, all over one
    ''' connection. For each nonzero count it appends a line of the form "count  label". It returns
    ''' an empty string when every count is 0.
    ''' </summary>
    Public Function RecompteAfectats(ByVal xClsComptabilitat As clsGwComptabilitat) As String
        Dim xResultat As String = ""
        Try
            Dim xQuants As Long = 0
            Dim xSQL As String = ""
            Dim xOleDbConnection As OleDbConnection
            xOleDbConnection = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            xOleDbConnection.Open()

            '= 1- Cobraments =
            xQuants = ComptarRegistres(xOleDbConnection, "Select Count (CobrDetId) as xQuants From ccCobrDet Where CobrDetEfecte = " & Me.CarId)
            ' For example, 2 collection rows and no others give the single line "2  " followed by
            ' the translated label and a line break.
            If xQuants <> 0 Then xResultat &= xQuants & "  " & Trad("Cobraments{ES}Cobros", "", False) & fCR(1)

            '= 2- Remeses al descompte =
            xQuants = ComptarRegistres(xOleDbConnection, "Select Count(DescDetId) as xQuants From ccDescDet Where DescDetEfecte = " & Me.CarId)
            If xQuants <> 0 Then xResultat &= xQuants & "  " & Trad("Remeses al descompte{ES}Remesas al descuento", "", False) & fCR(1)

            '= 3- Remeses en gestió de cobrament =
            xQuants = ComptarRegistres(xOleDbConnection, "Select Count(GesCobDetId) as xQuants From ccGesCobDet Where GesCobDetEfecte = " & Me.CarId)
            If xQuants <> 0 Then xResultat &= xQuants & "  " & Trad("Remeses en gestió de cobrament{ES}Remesas en gestión de cobro", "", False) & fCR(1)

            '= 4- Remeses a la vista =
            xQuants = ComptarRegistres(xOleDbConnection, "Select Count(RemDetId) as xQuants From ccRemDet Where RemDetEfecte = " & Me.CarId)
            If xQuants <> 0 Then xResultat &= xQuants & "  " & Trad("Remeses a la vista{ES}Remesas a la vista", "", False) & fCR(1)

            xOleDbConnection.Close()
            xOleDbConnection.Dispose()
        Catch ex As Exception
            ' After an error the message is shown and the lines gathered so far are still
            ' returned, so Eliminar then asks its question with a partial count.
            MsgBox("clsGwCCEfecte.RecompteAfectats" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xResultat
    End Function

End Class
