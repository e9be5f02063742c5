' Opens a company accounting database through the Jet OLE DB provider, fills this object's
' settings from its tables and builds the fiscal-year calendar and account-level tables that the
' rest of the class relies on. Carregar first tries to open the file with no password, then with
' the shared default password, then with a caller-supplied or typed-in one, keeping whichever
' worked in PasswordMDB. It then reads DadesGenerals and Excepcionals and asks for the user
' password. Next it derives the period, level and display settings, reads Tecles, closes the
' connection and finally checks the database version and the report files that optional modules
' need.
Option Strict Off
Option Explicit On

Partial Public Class clsGwComptabilitat

    ''' <summary>
    ''' Returns True when the file is loaded and usable, and False when it is refused.
    ''' xNomésConsulta asks the password dialog for read-only access only, xObviarPassword skips
    ''' that dialog, xComprovarVersio turns the version check on or off, and xPasswordMDB is tried
    ''' before prompting for the file password.
    ''' </summary>
    Public Function Carregar(ByVal xCamí As String, Optional ByVal xNomésConsulta As Boolean = False, Optional ByVal xObviarPassword As Boolean = False, Optional ByVal xComprovarVersio As Boolean = True, Optional ByVal xPasswordMDB As String = "") As Boolean
        ' The raw level strings are picked up during the DadesGenerals scan but are parsed only
        ' after the user password has been accepted.
        Dim vTaulaNivells As String = ""
        Dim vTaulaNivellsCostos As String = ""
        Dim vNivell As Byte
        Dim vMissatge As String
        ' Indexes 0 to 11 hold the month names in calendar order, and the period table also reads
        ' indexes 12 and 13; index 14 is never read here.
        Dim vTotsElsMesos(14) As String
        Dim vData As Date
        Dim vMes As Byte
        Dim vMesN As Byte
        Dim vN As Byte
        Dim colCampBase() As DataColumn = New DataColumn(0) {}
        Dim vtaulaActual As String
        Dim vdaadp As System.Data.OleDb.OleDbDataAdapter
        Dim vdt As DataTable
        Dim vSql As String
        Dim vdr As DataRow

        Dim con As New System.Data.OleDb.OleDbConnection
        vtaulaActual = ""
        Dim vTéError As Boolean = False
        Try
            ' First attempt, with an empty file password. Both connection strings are stored on
            ' the object for other code, but every open done in this method uses the read-only
            ' one.
            CadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & xCamí & ";Jet OLEDB:Database Password='';"
            CadenaConnexióReadOnly = "Provider=Microsoft.Jet.OLEDB.4.0;Mode=Read;Data Source=" & xCamí & ";Jet OLEDB:Database Password='';"

            con = New System.Data.OleDb.OleDbConnection(CadenaConnexióReadOnly)
            con.Open()
            PasswordMDB = ""
        Catch ex As Exception
            ' Any failure, such as a wrong password, only moves on to the next attempt; the error
            ' itself is discarded.
            vTéError = True
        End Try
        Dim vTéError2 As Boolean = False
        Try
            If vTéError Then
                ' Second attempt, with the shared default password; it runs only if the empty
                ' password failed.
                CadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & xCamí & ";Jet OLEDB:Database Password=" & pbPWgenèric & ";"
                CadenaConnexióReadOnly = "Provider=Microsoft.Jet.OLEDB.4.0;Mode=Read;Data Source=" & xCamí & ";Jet OLEDB:Database Password=" & pbPWgenèric & ";"
                con = New System.Data.OleDb.OleDbConnection(CadenaConnexióReadOnly)
                con.Open()
                PasswordMDB = pbPWgenèric
            End If
        Catch ex As Exception
            vTéError2 = True
        End Try

        Try
            If vTéError2 Then
                Dim xPassword As String = ""
                ' A caller-supplied password is used only when it differs from the default, which
                ' has just failed; otherwise the user types it in the input box.
                If xPasswordMDB <> "" And xPasswordMDB <> pbPWgenèric Then
                    xPassword = xPasswordMDB
                Else
                    With pbClsEntradaBox
                        .Buidar()
                        .Longitud = 25
                        .Títol = "Password ACCESS "
                        .ÉsPassword = True
                        .Descripció = Trad("Contrasenya de la base de dades ACCESS{ES}Contraseña de la base de datos ACCESS", "", False) & " " & xCamí
                        .ShowDialog()
                        xPassword = .TextEntrat
                        ' The box is emptied again straight after reading, so the typed password
                        ' does not stay in the shared dialog object.
                        .Buidar()
                    End With
                End If
                CadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & xCamí & ";Jet OLEDB:Database Password=" & xPassword & ";"
                CadenaConnexióReadOnly = "Provider=Microsoft.Jet.OLEDB.4.0;Mode=Read;Data Source=" & xCamí & ";Jet OLEDB:Database Password=" & xPassword & ";"
                con = New System.Data.OleDb.OleDbConnection(CadenaConnexióReadOnly)
                con.Open()
                ' If this third open also fails, control jumps to the outer handler and the
                ' function returns False.
                PasswordMDB = xPassword
            End If

            'Carrega de la taula 'DadesGenerals'
            '------------------------------------------------------------------
            vtaulaActual = "DadesGenerals"
            ' The rows are read one key at a time, so the order matters only when a key repeats:
            ' for single-value keys the last row wins, while DadConsolidada rows are appended in
            ' this order.
            vSql = "Select * from " & vtaulaActual & " Order by DadClau, DadValor"
            vdaadp = New System.Data.OleDb.OleDbDataAdapter(vSql, con)
            vdt = New DataTable
            vdaadp.Fill(vdt)
            ' Buidar runs only after the table has been read without error, so a failed load does
            ' not reset the object's current state.
            Buidar()

            'Inicialització de propietats
            '----------------------------------------------------------------------------------------
            Camí = xCamí

            ' For a path such as C:\Data\Empresa.mdb, NomArxiu becomes Empresa.mdb and
            ' CarpetaUbicació becomes C:\Data.
            NomArxiu = System.IO.Path.GetFileName(xCamí)
            CarpetaUbicació = System.IO.Path.GetDirectoryName(xCamí)

            If vdt.Rows.Count > 0 Then
                For Each vdr In vdt.Rows
                    ' Both the stored key and the case label are upper-cased, so a key stored as
                    ' dadnif still matches DadNif. Keys with no Case branch are ignored.
                    Select Case UCase(vdr("DadClau") & "")
                        Case Is = UCase("DadAdreça")
                            Adreça = vdr("Dadvalor") & ""
                        Case Is = UCase("DadAnyInicial")
                            AnyInici = NullToZero(vdr("DadValor"))
                        Case Is = UCase("DadCentreCost")
                            CentreCostPredeterminat = vdr("DadValor") & ""
                        Case Is = UCase("DadCarCliCompteEfectesDescomptats")
                            CarCliCompteEfectesDescomptats = vdr("DadValor") & ""
                        Case Is = UCase("DadCarCliSèrieAgrupació")
                            CarCliSèrieAgrupació = vdr("DadValor") & ""
                        Case Is = UCase("DadCarCliSituació") : CarCliSituació = vdr("DadValor") & ""
                        Case Is = UCase("DadCodiPostal") : CodiPostal = vdr("Dadvalor") & ""
                        Case Is = UCase("DadPais") : Pais = vdr("Dadvalor") & ""
                        Case Is = UCase("DadColorFons") : ColorFons = NullToZero(vdr("Dadvalor"))
                        ' An empty or null value gives False; any other value is assigned as it
                        ' stands and is converted implicitly because Option Strict is Off.
                        Case Is = UCase("DadComprovarNif") : OpcióComprovarNif = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadConsolidació") : Consolidació = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadContacteEmail") : ContacteEmail = vdr("Dadvalor") & ""
                        Case Is = UCase("DadContactePerso") : ContactePerso = vdr("Dadvalor") & ""
                        Case Is = UCase("DadContacteTelef") : ContacteTelef = vdr("Dadvalor") & ""
                        ' A value that is not a valid date leaves DataBloqueig as it was.
                        Case Is = UCase("DadDataBloqueig") : If IsDate(vdr("DadValor") & "") Then DataBloqueig = CDate(vdr("DadValor") & "")
                        Case Is = UCase("DadDrowssapB") : PasswordB = vdr("DadValor") & ""
                        Case Is = UCase("DadDrowssapC") : PasswordC = vdr("DadValor") & ""
                        Case Is = UCase("DadDrowssapE") : PasswordE = vdr("DadValor") & ""
                        Case Is = UCase("DadDrowssapI") : PasswordI = vdr("DadValor") & ""
                        Case Is = UCase("DadEuro") : Euros = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadFtpPassword") : FtpPassword = vdr("DadValor") & ""
                        Case Is = UCase("DadFtpServidor") : FtpServidor = vdr("DadValor") & ""
                        Case Is = UCase("DadFtpUser") : FtpUser = vdr("DadValor") & ""
                        Case Is = UCase("DadIdioma") : Idioma = vdr("Dadvalor") & ""
                        Case Is = UCase("DadMesInicial") : MesInici = NullToZero(vdr("DadValor"))
                        Case Is = UCase("DadNif") : NIF = vdr("Dadvalor") & ""
                        ' Each level string is trimmed, because every character of it is later
                        ' read as a single digit.
                        Case Is = UCase("DadNivells") : vTaulaNivells = Trim(vdr("DadValor") & "")
                        Case Is = UCase("DadNivellsCostos") : vTaulaNivellsCostos = Trim(vdr("DadValor") & "")
                        Case Is = UCase("DadNomEmpresa") : Nom = vdr("Dadvalor") & ""
                        Case Is = UCase("DadNomFiscal") : NomFiscal = vdr("Dadvalor") & ""
                        Case Is = UCase("DadOficina") : Oficina = vdr("Dadvalor") & ""
                        Case Is = UCase("DadOpAmort") : OpcióAmort = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpCarCli") : OpcióCarCli = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpCost") : OpcióCostos = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpDivi") : OpcióDivisa = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpDona182") : OpcióDona182 = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpIrpf") : OpcióIrpf = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpIva") : OpcióIva = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpMultiDiari") : OpcióMultiDiari = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpNomésConsulta") : OpcióNomésConsulta = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpRecents") : OpcióRecents = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpSII") : OpcióSII = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpVenCli") : OpcióVencimCobr = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadOpVenPro") : OpcióVencimPaga = IIf(vdr("DadValor") & "" = "", False, vdr("DadValor"))
                        Case Is = UCase("DadPerdGuanyCompte") : PerdGuanyCompte = vdr("DadValor") & ""
                        Case Is = UCase("DadPGC") : PGC = vdr("DadValor") & ""
                        Case Is = UCase("DadPoblació") : Població = vdr("Dadvalor") & ""
                        Case Is = UCase("DadSIITipusEnviament_MT") : SIITipusEnviament_MT = vdr("DadValor") & ""
                        Case Is = UCase("DadVersió") : VersióMDB = vdr("DadValor") & ""
                        Case Is = UCase("DadVersióCarCli") : VersióMDBCarCli = vdr("DadValor") & ""
                        Case Is = UCase("DadConsolidada")
                            If vdr("DadValor") & "" <> "" Then
                                ' Only the text from the fourth character onward is kept, so a
                                ' value of xyzEmpresa adds Empresa.
                                Consolidades.Add(Mid(vdr("DadValor"), 4))
                            End If
                    End Select
                Next

                ' The client portfolio option overrides the client due-date option, so the two are
                ' never both on after loading.
                If OpcióCarCli Then OpcióVencimCobr = False

                ' An empty value falls back to account 431, and an empty series falls back to
                ' @AGRUP.
                If CarCliCompteEfectesDescomptats = "" Then CarCliCompteEfectesDescomptats = "431"
                If CarCliSèrieAgrupació = "" Then CarCliSèrieAgrupació = "@AGRUP"


                vtaulaActual = "Excepcionals"

                Dim daExc As New System.Data.OleDb.OleDbDataAdapter
                Dim dtExc As New DataTable
                Dim drExc As DataRow
                Dim vStr As String
                Dim vCompte As String

                ' Rows with an empty account code are filtered out in SQL.
                vStr = " Select * from Excepcionals where len(ExcCompte) > 0 Order By ExcCompte"

                daExc = New System.Data.OleDb.OleDbDataAdapter(vStr, con)
                dtExc = New DataTable
                daExc.Fill(dtExc)

                ' The lists are emptied first so that loading a second database does not add to
                ' the accounts of the first one.
                IVARepComptes.Clear()
                IVASupComptes.Clear()
                IRPFProComptes.Clear()
                IRPFCliComptes.Clear()
                CliIVAComptes.Clear()
                ProIVAComptes.Clear()
                CliEfectesComptes.Clear()
                ProEfectesComptes.Clear()
                DonaComptes.Clear()
                PIGComptes.Clear()

                For Each drExc In dtExc.Rows
                    vCompte = drExc("ExcCompte") & ""

                    ' The upper-cased type code picks the target list, and the account is trimmed
                    ' before it is added. Codes without a branch, including C, add nothing.
                    Select Case UCase(drExc("ExcTipus") & "")
                        Case Is = "IVR" : IVARepComptes.Add(Trim(vCompte))
                        Case Is = "IVS" : IVASupComptes.Add(Trim(vCompte))
                        Case Is = "CLR" : CliIVAComptes.Add(Trim(vCompte))
                        Case Is = "PRS" : ProIVAComptes.Add(Trim(vCompte))
                        Case Is = "CLV" : CliEfectesComptes.Add(Trim(vCompte))
                        Case Is = "PRW" : ProEfectesComptes.Add(Trim(vCompte))
                        Case Is = "IRP" : IRPFProComptes.Add(Trim(vCompte))
                        Case Is = "IRC" : IRPFCliComptes.Add(Trim(vCompte))
                        Case Is = "DON" : DonaComptes.Add(Trim(vCompte))
                        Case Is = "PIG" : PIGComptes.Add(Trim(vCompte))
                        Case Is = "C" ' No cal fer res, encara que n'hi ha una llista
                    End Select
                Next

                ' The table name is cleared so that errors in the checks below are not reported as
                ' a table read error.
                vtaulaActual = ""

                ' MesInici must be 1 to 12 for DateSerial and the period table below. The function
                ' returns False whichever button the user presses.
                If MesInici < 1 Or MesInici > 12 Then
                    MsgBox(Trad("La clau 'DadMesInicial' (1 - 12) de la taula 'DadesGenerals' d'aquesta comptabilitat és incorrecta:{ES}La clave 'DadMesInicial' (1 - 12) de la tabla 'DadesGenerals' de esta contabilidad, es incorrecta: ", "", False) & MesInici, MsgBoxStyle.OkCancel + MsgBoxStyle.Critical)
                    con.Close()
                    Carregar = False
                    Exit Function
                End If

                ' For MesInici = 9 and AnyInici = Y, DataInici is day 1 of month 9 of Y and DataFi
                ' is the day before day 1 of month 9 of Y+1, so the year covers twelve months.
                DataInici = DateSerial(AnyInici, MesInici, 1)
                DataFi = DateSerial(AnyInici + 1, MesInici, 1)
                DataFi = DataFi.AddDays(-1)

                pbPasswordErroni = ""
                If Not xObviarPassword Then
                    ' The access level asked for is C for read-only and EC otherwise. If the
                    ' dialog fails, the already open connection is closed before returning False.
                    If Not DemanarPassword(IIf(xNomésConsulta, "C", "EC"), Me) Then
                        con.Close()
                        Carregar = False
                        Exit Function
                    End If
                End If

                ' The user is in read-only mode when the password entered had read-only level, and
                ' the file's own DadOpNomésConsulta option also forces read-only mode.
                UsuariNomésConsulta = pbPasswordEntratEC = "C"
                ModeNomésConsulta = UsuariNomésConsulta Or OpcióNomésConsulta

                'Assigna la taula de Nivells
                NivellsQuants = Len(vTaulaNivells)
                ' Each character is one level length. For "345", Nivells becomes 3, 4, 5,
                ' NivellsText becomes "3, 4, 5", and NivellMaxLong ends as 5, the last digit. A
                ' non-digit character makes CByte throw, which ends in the outer handler.
                For vN = 1 To NivellsQuants
                    vNivell = CByte(Mid(vTaulaNivells, vN, 1))
                    Nivells(vN - 1) = vNivell
                    NivellsText = NivellsText & vNivell
                    NivellMaxLong = vNivell
                    If Not vN = NivellsQuants Then NivellsText = NivellsText & ", "
                Next

                'Assigna la taula de Nivells de costos
                If OpcióCostos Then
                    ' Example with "24" and general levels 3, 4, 5: the centre levels become 2 and
                    ' 4, and NivellsCostosComptesText so far is "2, 4, " with a trailing separator
                    ' for the account levels to follow.
                    NivellsCostosCentresQuants = CByte(Len(vTaulaNivellsCostos))  'Calcula el nombre de Nivells per als Centres de Cost
                    For vN = 1 To NivellsCostosCentresQuants
                        vNivell = CByte(Mid(vTaulaNivellsCostos, vN, 1))       'obté el valor contingut al char vN de la cadena de text
                        NivellsCostosComptes(vN - 1) = vNivell
                        NivellsCostosCentres(vN - 1) = vNivell
                        NivellsCostosComptesText = NivellsCostosComptesText & vNivell & ", "       'Converteix el contingut de vNivell als seus dígits i hi afegeix una coma per a que sigui un text separat per comes :xx, xx, xx, xx
                        NivellsCostosCentresText = NivellsCostosCentresText & vNivell
                        If Not vN = NivellsCostosCentresQuants Then NivellsCostosCentresText = NivellsCostosCentresText & ", "
                    Next
                    LongitudCentreCostOperatiu = vNivell    'vNivell es un Byte que un cop calculat, esdevé la màxim longitud del centre de cost
                    For vN = 1 To NivellsQuants
                        ' Each account level in cost mode is the last centre length plus the
                        ' general level. With the example above, 4 + 3, 4 + 5 gives 7, 8, 9, so
                        ' NivellsCostosComptes is 2, 4, 7, 8, 9 and its count is 5.
                        vNivell = NivellsCostosComptes(NivellsCostosCentresQuants - 1) + Nivells(vN - 1)  'Calcula la longitud màxima dels Nivells, mes la longitud màxima dels centres de cost
                        NivellsCostosComptes(NivellsCostosCentresQuants + vN - 1) = vNivell
                        NivellsCostosComptesText = NivellsCostosComptesText & vNivell
                        If Not vN = NivellsQuants Then NivellsCostosComptesText = NivellsCostosComptesText & ", "
                    Next
                    NivellsCostosComptesQuants = NivellsQuants + NivellsCostosCentresQuants
                Else
                    ' Without the cost option, any default cost centre read from the table is
                    ' discarded.
                    CentreCostPredeterminat = ""
                End If

                NumFormat = IIf(Euros, pbFormatEu, pbFormatPt)
                SímbolMoneda = IIf(Euros, "€", "Pt")

                ' CA and AN both use the Catalan month names. Any other code uses the Spanish
                ' names and is rewritten to ES.
                Select Case Idioma
                    Case Is = "CA", "AN"
                        For vMesN = 0 To 13
                            vTotsElsMesos(vMesN) = pbMesosCA(vMesN)
                        Next
                    Case Is = "EN"
                        For vMesN = 0 To 13
                            vTotsElsMesos(vMesN) = pbMesosEN(vMesN)
                        Next
                    Case Is = "FR"
                        For vMesN = 0 To 13
                            vTotsElsMesos(vMesN) = pbMesosFR(vMesN)
                        Next
                    Case Else
                        For vMesN = 0 To 13
                            vTotsElsMesos(vMesN) = pbMesosES(vMesN)
                        Next
                        Idioma = "ES"
                End Select

                ' Slot 0 takes name entry 12, belongs to the start year and ends on DataInici
                ' itself; slots 1 to 12 are the fiscal months.
                Periodes(0) = vTotsElsMesos(12)
                PeriodesAny(0) = AnyInici
                PeriodesDataFi(0) = DataInici
                For vMesN = 0 To 11
                    ' With MesInici in 1 to 12, vMes runs from 0 to 22. Values above 11 wrap to
                    ' the next calendar year.
                    vMes = CByte(MesInici + vMesN - 1)
                    If vMes > 11 Then
                        Periodes(vMesN + 1) = vTotsElsMesos(vMes - 12)
                        PeriodesAny(vMesN + 1) = AnyInici + 1
                    Else
                        Periodes(vMesN + 1) = vTotsElsMesos(vMes)
                        PeriodesAny(vMesN + 1) = AnyInici
                    End If
                    If vMes < 11 Then
                        ' The end of each month is day 1 of the following month, written as
                        ' day/month/year text and parsed by CDate, minus one day.
                        vData = CDate("01/" & vMes + 2 & "/" & AnyInici)
                        vData = vData.AddDays(-1)
                    Else
                        ' Example with MesInici = 9: at vMesN = 3, vMes is 11 and slot 4 ends the
                        ' day before day 1 of month 1 of Y+1. At vMesN = 4, vMes is 12, so slot 5
                        ' takes name 0 with year Y+1 and ends the day before day 1 of month 2 of
                        ' Y+1.
                        vData = CDate("01/" & (vMes - 11) + 1 & "/" & AnyInici + 1)
                        vData = vData.AddDays(-1)
                    End If
                    PeriodesDataFi(vMesN + 1) = vData
                Next
                ' Slot 13 takes name entry 13 and shares the year-end date and year of DataFi.
                Periodes(13) = vTotsElsMesos(13)

                PeriodesDataFi(13) = DataFi
                PeriodesAny(13) = Year(DataFi)

                ' A January start gives the label "Y". Any other start spans two calendar years
                ' and gives "Y - Y+1".
                If MesInici = 1 Then
                    ExerciciText = AnyInici.ToString
                Else
                    ExerciciText = AnyInici & " - " & AnyInici + 1
                End If

            End If

            'Carrega de les Excepcionals
            ExcepcionalsCarregar(con)

            ' The general data table is released only after ExcepcionalsCarregar has used the same
            ' open connection. That call runs even when DadesGenerals had no rows.
            vdt.Clear()
            vdt.Dispose()

            'Carrega de la taula Tecles
            '------------------------------------------------------------------
            vtaulaActual = "Tecles"
            vSql = "Select * from " & vtaulaActual & " Order by TeclCodi"
            vdaadp = New System.Data.OleDb.OleDbDataAdapter(vSql, con)
            vdt = New DataTable
            vdaadp.Fill(vdt)
            If vdt.Rows.Count > 0 Then
                ' The function-key texts are reset only when Tecles has rows; an empty table
                ' leaves the previous texts in place.
                For vN = 0 To 10
                    TeclesDeFunció(vN) = ""
                Next
                For Each vdr In vdt.Rows
                    ' Only codes 2 to 12 are used, mapped to indexes 0 to 10, so TeclCodi 2 goes
                    ' to index 0 and TeclCodi 12 goes to index 10.
                    If vdr("TeclCodi") > 1 And vdr("TeclCodi") <= 12 Then
                        TeclesDeFunció(vdr("TeclCodi") - 2) = vdr("TeclDescripció")
                    End If
                Next
            End If

            vdt.Clear()
            vdt.Dispose()
            vdaadp.Dispose()

            ' The connection is closed before the version check, so the update routine below does
            ' not run through this method's connection.
            con.Close()
            con.Dispose()

            If xComprovarVersio Then
                ' The version strings are first compared as text and then by Val. For example,
                ' 5.10 against 5.1 differ as text but Val gives equal values, so they take the
                ' refuse branch. Only an older file is offered an update.
                If VersióMDB <> pbDadVersió Then
                    vMissatge = Camí & fCR(2)
                    If Val(VersióMDB) < Val(pbDadVersió) Then
                        If pbIdiomaActual = "CA" Then
                            vMissatge = vMissatge & "La versió d'aquesta comptabilitat no es correspon amb la que esperava el programa." & fCR(1) & "Versió esperada: " & pbDadVersió & fCR(1) & "Versió de la comptabilitat oberta: " & VersióMDB & fCR(2) & "En aquestes condicions podria produir-se algun error, vols actualitzar aquesta comptabilitat."
                        Else
                            vMissatge = vMissatge & "La versión de la base de datos de esta contabilidad no se corresponde con la que esperaba el programa." & fCR(1) & "Versión esperada: " & pbDadVersió & fCR(1) & "Versión de la contabilidad abierta: " & VersióMDB & fCR(2) & "En estas condiciones podria producirse algún error, quiere actualizar esta contabilidad?"
                        End If
                        ' Whether or not the update is accepted, loading goes on and can still
                        ' return True.
                        If MsgBox(vMissatge, MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then LaActual.ActualitzarVersioGWmod()
                    Else
                        If pbIdiomaActual = "CA" Then
                            vMissatge = vMissatge & "La versió d'aquesta comptabilitat no es correspon amb la que esperava el programa." & fCR(1) & "Versió esperada: " & pbDadVersió & fCR(1) & "Versió de la comptabilitat: " & VersióMDB & fCR(2) & "En aquestes condicions no es pot obrir aquesta comptabilitat" & fCR(2) & Camí
                        Else
                            vMissatge = vMissatge & "La versión de la base de datos de esta contabilidad no se corresponde con la que esperaba el programa." & fCR(1) & "Versión esperada: " & pbDadVersió & fCR(1) & "Versión de la contabilidad: " & VersióMDB & fCR(2) & "En estas condiciones no se puede abrir esta contabilidad." & fCR(2) & Camí
                        End If
                        ' A file version that is newer, or numerically equal but written
                        ' differently, is refused.
                        MsgBox(vMissatge, MsgBoxStyle.Critical)
                        Carregar = False
                        Exit Function
                    End If
                End If
            End If

            ' From here on the result is already True, and only the cost check below can turn it
            ' back to False.
            Carregar = True

            If OpcióCostos Then
                ' With the cost option on, a missing Centres.rpt next to the executable refuses
                ' the load, unless the session is read-only.
                If Not System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "Centres.rpt")) And Not ModeNomésConsulta Then
                    vMissatge = Trad(111, "ATENCIÓ !!", False) & fCR(2) & Trad(26.002, "Aquesta comptabilitat té activada l'opció de costos", False) & fCR(1) & Trad(26.003, "i la vostra versió del programa no soporta aquesta opció.", False) & fCR(2) & Trad(3.002, "Procés cancelat", False)
                    MsgBox(vMissatge, MsgBoxStyle.Exclamation)
                    Carregar = False
                End If
            End If

            If OpcióCarCli Then
                ' For the client portfolio and fixed-asset options, a missing report file only
                ' shows a warning and the load still succeeds.
                If Not System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "ccCartera.rpt")) And Not ModeNomésConsulta Then
                    vMissatge = Trad(111, "ATENCIÓ !!", False) & fCR(2) & Trad("Aquesta comptabilitat té activada l'opció de Gestió de Cartera de Clients {ES}Esta contabilidad tiene activada la opción de Gestión de Cartera de Clientes ", "", False) & Trad("i la vostra versió del programa no soporta aquesta opció.{ES}y la versión de su programa no soporta esta opción.", "", False)
                    MsgBox(vMissatge, MsgBoxStyle.Exclamation)
                End If
            End If

            If OpcióAmort Then
                If Not System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "ImmobilitzatGeneral.rpt")) And Not ModeNomésConsulta Then
                    vMissatge = Trad(111, "ATENCIÓ !!", False) & fCR(2) & Trad("Aquesta comptabilitat té activada l'opció de Gestió d'Immobilitzat {ES}Esta contabilidad tiene activada la opción de Gestión de Inmobilizado ", "", False) & Trad("i la vostra versió del programa no soporta aquesta opció.{ES}y la versión de su programa no soporta esta opción.", "", False)
                    MsgBox(vMissatge, MsgBoxStyle.Exclamation)
                End If
            End If

        Catch ex As Exception
            ' An exception raised before the result is set to True leaves it at its default False.
            ' The message names the table being read when vtaulaActual is set, followed by the
            ' exception text.
            vMissatge = "clsGwComptabilitat_Carregar" & fCR(2)
            If vtaulaActual <> "" Then vMissatge = vMissatge + (IIf(pbIdiomaActual = "ES", "ERROR leyendo la tabla '", "ERROR llegint la taula '") & vtaulaActual & "' de " & fCR(1) & xCamí & fCR(2))
            con.Close()
            con.Dispose()
            MessageBox.Show(vMissatge & ex.Message)
        End Try

    End Function

End Class
