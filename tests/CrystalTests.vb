Imports System.Globalization
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading

<Collection("Programa")>
Public Class CrystalTests

    ' CrViewNet takes its command file from Command(). The test gives the running process that
    ' argument (the Mono runtime's own call), starts the viewer form as the program does, and puts
    ' the test host's arguments back.
    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, <MarshalAs(UnmanagedType.LPArray, ArraySubType:=UnmanagedType.LPStr)> ByVal argv As String()) As Integer
    End Function

    Private Function zCrViewNet(ParamArray xLinies() As String) As CrViewNet.frmCrViewer
        Dim xDir = Path.Combine(Path.GetTempPath(), "crviewnet-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(xDir)
        File.WriteAllText(Path.Combine(xDir, "Prova.rpt"), "")
        Dim xOrdre = Path.Combine(xDir, "ordre.txt")
        File.WriteAllLines(xOrdre, xLinies.Select(Function(l) l.Replace("{dir}", xDir)))
        Dim xArgs = Environment.GetCommandLineArgs()
        Dim xCultura = Thread.CurrentThread.CurrentCulture
        mono_runtime_set_main_args(2, {New Uri(GetType(CrViewNet.frmCrViewer).Assembly.CodeBase).LocalPath, xOrdre})
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Try
            MsgBoxes.Vigilar()
            Dim f = CrViewNet.My.Forms.frmCrViewer
            f.Show()
            Application.DoEvents()
            Return f
        Finally
            Thread.CurrentThread.CurrentCulture = xCultura
            mono_runtime_set_main_args(xArgs.Length, xArgs)
        End Try
    End Function

    Private Function zValor(ByVal xNom As String, Optional ByVal xRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing) As Object
        Dim xPar = If(xRpt, CrViewNet.pbCryRpt).DataDefinition.ParameterFields.Single(Function(p) p.Name = xNom)
        Return CType(xPar.CurrentValues.Single(), CrystalDecisions.Shared.ParameterDiscreteValue).Value
    End Function

    ' Each PAR line reaches the report converted to its type; an unknown type is skipped, and the
    ' value keeps the semicolons after the second one.
    <Fact>
    Public Sub CrViewNetPassaElsParametresAlVisor()
        Dim f = zCrViewNet("IDI:CA", "MDB:{dir}/Prova.mdb", "RPT:{dir}/Prova.rpt", "PWD:clau",
                           "PAR:pText;String; Hola; amb punt i coma ", "PAR:pSí;Boolean;True",
                           "PAR:pData;Date;2024-12-31", "PAR:pMoment;DateTime;2024-12-31 10:30:00",
                           "PAR:pHora;Time;10:30:00", "PAR:pImport;Number;1234.5", "PAR:pEnter;Integer;7")
        Try
            Assert.True(CrViewNet.pbContinuar)
            Assert.Empty(MsgBoxes.Vistos)
            Assert.Same(CrViewNet.pbCryRpt, f.CrystalReportViewer1.ReportSource)
            Assert.Equal("Prova.rpt", Path.GetFileName(CrViewNet.pbCryRpt.FileName))
            Assert.Equal("Hola; amb punt i coma", zValor("pText"))
            Assert.Equal(True, zValor("pSí"))
            Assert.Equal(#12/31/2024#, zValor("pData"))
            Assert.Equal(#12/31/2024 10:30:00 AM#, zValor("pMoment"))
            Assert.Equal(#10:30:00 AM#.TimeOfDay, CDate(zValor("pHora")).TimeOfDay)
            Assert.Equal(1234.5, zValor("pImport"))
            Assert.DoesNotContain(CrViewNet.pbCryRpt.DataDefinition.ParameterFields, Function(p) p.Name = "pEnter")
        Finally
            f.Close()
        End Try
    End Sub

    ' Without an RPT: line the program says so in the language of IDI: and shows no window.
    <Fact>
    Public Sub CrViewNetSenseRptAvisaINoMostraRes()
        Dim f = zCrViewNet("IDI:CA", "MDB:{dir}/Prova.mdb", "PAR:pText;String;x")
        Assert.False(CrViewNet.pbContinuar)
        Assert.Equal({"No s'especifica el nom del fitxer Crystal Reports .rpt"}, MsgBoxes.Vistos)
        Assert.False(f.Visible)
        f.Dispose()
    End Sub

    ' A PAR line without its semicolons ends the whole run with the error's message and no window.
    <Fact>
    Public Sub CrViewNetParMalFormatAturaLaCarrega()
        Dim f = zCrViewNet("MDB:{dir}/Prova.mdb", "RPT:{dir}/Prova.rpt", "PAR:pText String x")
        Assert.False(CrViewNet.pbContinuar)
        Assert.Equal(1, MsgBoxes.Vistos.Count)
        Assert.Null(f.CrystalReportViewer1.ReportSource)
        Assert.False(f.Visible)
        f.Dispose()
    End Sub

    ' The accounts list, opened modally as the accounts window's menu opens it: it takes the
    ' accounting's lowest and highest account code and its deepest level, and hands them with the chosen
    ' options to the viewer it opens on Comptes.rpt.
    <Fact>
    Public Sub PlaDeComptesObreElVisorAmbElsParametres()
        NovaComptabilitat()
        For Each xCodi In {"57", "572", "10", "572000001"}
            Dim xC As New clsGwCompte
            xC.Carregar(LaActual, xCodi)
            xC.ComCodi = xCodi
            xC.ComDescripció = "Compte " & xCodi
            Assert.True(xC.Crear())
        Next
        MsgBoxes.Vigilar()
        Dim xVisor As frmCrViewer = Nothing
        Dim xLlistat As New frmComptesLlistat
        AddHandler xLlistat.Shown, Sub() xLlistat.BeginInvoke(New MethodInvoker(
            Sub()
                xLlistat.optSenseSaldo.Checked = True
                xLlistat.optDescripció.Checked = True
                xLlistat.btnLlistar.PerformClick()
                xVisor = Application.OpenForms.OfType(Of frmCrViewer).SingleOrDefault()
                xLlistat.Close()
            End Sub))
        xLlistat.ShowDialog()
        xLlistat.Dispose()
        Assert.NotNull(xVisor)
        Try
            Assert.Empty(MsgBoxes.Vistos)
            Assert.Same(xVisor.mCryRpt, xVisor.CrystalReportViewer1.ReportSource)
            Assert.Equal("Comptes.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
            Assert.Equal("10", zValor("pCompteA", xVisor.mCryRpt))
            Assert.Equal("572000001", zValor("pCompteZ", xVisor.mCryRpt))
            Assert.Equal(9, zValor("pNivellMax", xVisor.mCryRpt))
            Assert.Equal("Fusteria Prova SL", zValor("pNomEmpresa", xVisor.mCryRpt))
            Assert.Equal("D", zValor("pOrdenació", xVisor.mCryRpt))
            Assert.Equal("N", zValor("pAmbSaldo", xVisor.mCryRpt))
            Assert.Equal(True, zValor("pNIF", xVisor.mCryRpt))
        Finally
            xVisor.Close()
        End Try
    End Sub

    ' A report given a new query (CanviarConsultaSQL) gets that query's rows as its data, read from
    ' the database its tables log on to.
    <Fact>
    Public Sub CanviarConsultaSQLDonaAlInformeLesFilesDeLaConsulta()
        NovaComptabilitat()
        CrearCompte("572000001")
        MsgBoxes.Vigilar()
        Using xRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            xRpt.Load(Application.StartupPath & "\Comptes.rpt")
            Dim xLogOn As New CrystalDecisions.Shared.TableLogOnInfo
            xLogOn.ConnectionInfo.DatabaseName = LaActual.Camí
            xLogOn.ConnectionInfo.Password = LaActual.PasswordMDB
            xRpt.Database.Tables("Comptes").ApplyLogOnInfo(xLogOn)
            modCrystalReports.CanviarConsultaSQL(xRpt, "Select ComCodi, ComDescripció From Comptes Where ComCodi = '572000001'")

            Assert.Empty(MsgBoxes.Vistos)
            Dim xDades = xRpt.GetType().GetField("mDataSource", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(xRpt)
            Assert.Equal({"572000001", "Compte 572000001"}, Assert.IsType(Of DataTable)(xDades).Rows.Cast(Of DataRow).Single().ItemArray)
        End Using
    End Sub

End Class
