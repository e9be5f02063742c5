' Holds one accounting company's settings in public fields and provides two helpers: one that
' reads a journal's last entry number and that entry's highest line from the company's
' Access-style database, and one that resets the settings. AssentamentÚltim opens its own OleDb
' connection from CadenaConnexióReadOnly and runs two queries in sequence: the second needs the
' header id found by the first. Buidar sets the descriptive fields, options, passwords, periods
' and account collections back to empty values, including members Camí and Idioma declared
' elsewhere in the partial class.
Imports System.Collections.ObjectModel
Imports ValteRen.modFuncions
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class clsGwComptabilitat

    ''' <summary>
    ''' Connection string that AssentamentÚltim uses for each OleDb connection it opens.
    ''' </summary>
    Public CadenaConnexióReadOnly As String
    Public Adreça As String
    Public ContactePerso As String
    Public ContacteTelef As String
    Public ContacteEmail As String
    Public Nom As String
    Public CarpetaUbicació As String
    Public NomArxiu As String
    Public NomArxiuExerciciAnterior As String
    Public Oficina As String
    Public NomFiscal As String
    Public NIF As String
    Public Població As String
    Public CodiPostal As String
    Public Pais As String
    Public Euros As Boolean
    Public DataInici As Date
    Public DataFi As Date
    ''' <summary>
    ''' Declared as Object rather than Date, so it can hold whatever Buidar assigns from
    ''' pbDataBuida.
    ''' </summary>
    Public DataBloqueig As Object
    Public AnyInici As Integer
    Public MesInici As Integer
    ''' <summary>
    ''' These three arrays are parallel: the same index describes one period's text, year and end
    ''' date.
    ''' </summary>
    Public Periodes(14) As String
    Public PeriodesAny(14) As Integer
    Public PeriodesDataFi(14) As Date
    Public ExerciciText As String
    Public PGC As String
    Public Nivells(6) As Integer
    Public NivellsQuants As Integer
    Public NivellsText As String
    Public OpcióCarCli As Boolean
    Public OpcióCostos As Boolean
    Public OpcióDivisa As Boolean
    Public OpcióDona182 As Boolean
    Public OpcióIrpf As Boolean
    Public OpcióIva As Boolean
    Public OpcióSII As Boolean
    Public SIITipusEnviament_MT As String
    Public OpcióMultiDiari As Boolean
    Public OpcióRecents As Boolean
    Public OpcióVencimCobr As Boolean
    Public OpcióVencimPaga As Boolean
    Public OpcióAmort As Boolean
    Public IVARepComptes As New Collection
    Public IVASupComptes As New Collection
    Public IRPFProComptes As New Collection
    Public IRPFCliComptes As New Collection
    Public CliIVAComptes As New Collection
    Public ProIVAComptes As New Collection
    Public CliEfectesComptes As New Collection
    Public ProEfectesComptes As New Collection
    Public DonaComptes As New Collection
    Public PIGComptes As New Collection
    Public NivellsCostosCentres(6) As Byte
    Public NivellsCostosCentresQuants As Byte
    Public NivellsCostosCentresText As String
    Public NivellsCostosComptes(12) As Byte
    Public NivellsCostosComptesQuants As Byte
    Public NivellsCostosComptesText As String
    Public NivellMaxLong As Integer
    Public LongitudCentreCostOperatiu As Integer
    Public CentreCostPredeterminat As String
    Public CodisCentresAlfanumèrics As Boolean
    Public Excepcionals(100) As String
    Public VersióMDB As String
    Public VersióMDBCarCli As String
    Public Consolidació As Boolean
    Public Consolidades As New Collection
    Public PerdGuanyCompte As String
    Public PasswordMDB As String
    Public PasswordE As String
    Public PasswordEEntrat As Boolean
    Public PasswordC As String
    Public PasswordCEntrat As Boolean
    Public PasswordI As String
    Public PasswordIEntrat As Boolean
    Public PasswordB As String
    Public PasswordBEntrat As Boolean
    Public OpcióNomésConsulta As Boolean
    Public UsuariNomésConsulta As Boolean
    Public ModeNomésConsulta As Boolean
    Public CarCliSituació As String
    Public CarCliCompteEfectesDescomptats As String
    Public CarCliSèrieAgrupació As String
    Public NumFormat As String
    Public SímbolMoneda As String
    ''' <summary>
    ''' Buidar stores an ARGB integer here, taken from Color.ToArgb.
    ''' </summary>
    Public ColorFons As Long
    Public OpcióComprovarNif As Boolean
    Public TeclesDeFunció(10) As String
    Public FtpPassword As String
    Public FtpServidor As String
    Public FtpUser As String
    Public xPermísAccésCarteraTancada As Boolean = False
    Public DiariActiuId As String
    Public DiariActiuDescripció As String

    ''' <summary>
    ''' Returns a two-element array: the highest entry number in the given journal, then the highest
    ''' line number among that entry's detail rows; {0, 0} means no numbered entry was found.
    ''' </summary>
    Public Function AssentamentÚltim(xDiari As String) As Long()
        ' Retorna matriu amb 2 posicions d'enters: primera amb l'últim número i la segona amb la seva màxima línea
        Dim Resultat As Long() = New Long() {0, 0}
        ' The return value points at the same array that is filled below, so if the second query
        ' throws, the caller still receives the entry number already written, for example {57, 0}.
        AssentamentÚltim = Resultat
        Dim Conn As OleDbConnection = Nothing
        Try
            Dim F As DataRow
            Dim SQL As String
            Dim DA As OleDbDataAdapter
            Dim DT As DataTable
            ' busquem últim número
            Conn = New OleDbConnection(Me.CadenaConnexióReadOnly) : Conn.Open()
            ' Concatenating with an empty string makes a Null journal compare as "", so passing
            ' Nothing or "" matches entries with no journal. Descending order puts the highest
            ' number in the first row.
            SQL = "SELECT AscNúmero, AscIdCap FROM AssentCap WHERE AscDiari & '' = ? ORDER BY AssentCap.AscNúmero DESC"
            DA = New OleDbDataAdapter(SQL, Conn)
            ' OleDb binds parameters by position to the ?, so the name given here is not used for
            ' matching.
            DA.SelectCommand.Parameters.AddWithValue("@Diari", If(xDiari, ""))
            DT = New DataTable
            DA.Fill(DT)
            If DT.Rows.Count > 0 Then
                F = DT.Rows(0)
                ' A first row with a Null number leaves both results at 0, and the line search is
                ' skipped.
                If Not IsDBNull(F("AscNúmero")) Then
                    Resultat(0) = CLng(F("AscNúmero"))
                    ' ara busquem màxima línea
                    Dim xIdCap = CLng(F("AscIdCap"))
                    ' The id comes from CLng, so the concatenated text is always a number. If the
                    ' entry has no detail rows, MAX still returns one row, but its value is Null.
                    SQL = "SELECT max(AsdLínia) as xMaxLín FROM AssentDet Where AsdIdCap = " & CStr(xIdCap)
                    DA = New OleDbDataAdapter(SQL, Conn)
                    DT = New DataTable
                    DA.Fill(DT)
                    If DT.Rows.Count > 0 Then
                        F = DT.Rows(0)
                        If Not IsDBNull(F("xMaxLín")) Then
                            Resultat(1) = CLng(F("xMaxLín"))
                        End If
                    End If
                End If
            End If
            DT.Dispose()
            DA.Dispose()
            Conn.Close()
            Conn.Dispose()
            AssentamentÚltim = Resultat
        Catch ex As Exception
            ' On any error the user sees the journal, the company path and the message, and the
            ' method returns whatever the result array holds at that point.
            MessageBox.Show("ERROR buscant l'últim número d'assentament del diari " & xDiari & fCR(1) & Me.Camí & fCR(2) & ex.Message)
        Finally
            ' Disposes the connection on both the success and error paths; it was already disposed
            ' on success, and disposing again is harmless.
            If Conn IsNot Nothing Then Conn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Resets the company settings so the object can be loaded again; the cleared collections are
    ''' the same instances, so outside references to them see the emptied state.
    ''' </summary>
    Public Sub Buidar()

        Adreça = ""
        AnyInici = 0
        Camí = ""
        CarpetaUbicació = ""
        CentreCostPredeterminat = ""
        ' The background colour falls back to a fixed grey instead of zero.
        ColorFons = Color.LightSlateGray.ToArgb
        CodiPostal = ""
        Pais = ""
        CodisCentresAlfanumèrics = False
        Consolidació = False
        ContacteEmail = ""
        ContactePerso = ""
        ContacteTelef = ""
        ' The three dates are reset to the shared empty-date value pbDataBuida, not to Date's
        ' default.
        DataBloqueig = pbDataBuida
        DataFi = pbDataBuida
        DataInici = pbDataBuida
        For i As Byte = 0 To 99 : Excepcionals(i) = "" : Next
        ExerciciText = ""
        FtpPassword = ""
        FtpServidor = ""
        FtpUser = ""
        LongitudCentreCostOperatiu = 0
        MesInici = 0
        NIF = ""
        NivellsText = ""
        NivellsCostosCentresText = ""
        NivellsCostosComptesText = ""
        NivellMaxLong = 0
        For i As Byte = 0 To 5 : Nivells(i) = 0 : NivellsCostosCentres(i) = 0 : Next
        For i As Byte = 0 To 11 : NivellsCostosComptes(i) = 0 : Next
        Nom = ""
        NomArxiu = ""
        NomArxiuExerciciAnterior = ""
        NomFiscal = ""
        Oficina = ""
        OpcióAmort = False
        OpcióCostos = False
        OpcióDivisa = False
        OpcióDona182 = False
        OpcióIrpf = False
        OpcióNomésConsulta = False
        OpcióRecents = False
        OpcióCarCli = False
        PasswordB = "" : PasswordC = "" : PasswordE = "" : PasswordI = ""
        PerdGuanyCompte = ""
        PGC = ""
        Població = ""
        Euros = False
        Idioma = ""
        For i As Byte = 0 To 13 : Periodes(i) = "" : PeriodesAny(i) = 0 : PeriodesDataFi(i) = pbDataBuida : Next
        DiariActiuId = ""
        DiariActiuDescripció = ""

        ' Clearing keeps the collection objects created with New at declaration instead of
        ' replacing them.
        Consolidades.Clear()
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
    End Sub
End Class
