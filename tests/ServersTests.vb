Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports ICSharpCode.SharpZipLib.Zip
Imports MySql.Data.MySqlClient
Imports GWnetUpd

''' <summary>
''' The jobs that talk to the vendor's servers, against the loopback stand-ins that
''' stubs/servers/start.sh starts (MariaDB, the update web server, the FTP server).
''' </summary>
<Collection("Programa")>
Public Class ServersTests
    Implements IDisposable

    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, <MarshalAs(UnmanagedType.LPArray, ArraySubType:=UnmanagedType.LPStr)> ByVal argv As String()) As Integer
    End Function

    ' The program's settings: its code reads them under its own product name (under Mono, with no
    ' entry assembly here, Application.ProductName is the calling assembly's).
    Private Const mProducte As String = "ValteRen"

    ' The stand-ins' folder and the update web server's folder of zips, and the codes this test named
    ' its rows and zips with.
    Private Shared ReadOnly mServidors As String = If(Environment.GetEnvironmentVariable("GW_SERVERS_DIR"), "/tmp/gw-servers")
    Private Shared ReadOnly mZips As String = Path.Combine(mServidors, "www", "GW_Update")
    Private ReadOnly mCodis As New List(Of String)

    ' Runs xFer with the program's setting xClau set to xValor, then puts the old value back.
    Private Shared Sub zAmbSetting(ByVal xClau As String, ByVal xValor As String, ByVal xFer As Action)
        Dim xVell = GetSetting(mProducte, "Settings", xClau, "")
        SaveSetting(mProducte, "Settings", xClau, xValor)
        Try
            xFer()
        Finally
            SaveSetting(mProducte, "Settings", xClau, xVell)
        End Try
    End Sub

    Private Function zNou() As String
        mCodis.Add("T" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper)
        Return mCodis.Last
    End Function

    ' The test leaves the stand-in as it found it: the rows and zips named with its codes go.
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each xCodi In mCodis
            zSql("DELETE FROM empreses WHERE EmpCodi=@p0; DELETE FROM peticions WHERE CodiEmpresa=@p0; DELETE FROM actualitzacions WHERE ActEmpCodi=@p0; DELETE FROM versions WHERE VerZip=@p0", xCodi)
            File.Delete(Path.Combine(mZips, xCodi & ".zip"))
        Next
    End Sub

    ' Runs SQL on the server, with the program's own connection string; returns the first value.
    Private Shared Function zSql(ByVal xSql As String, ParamArray xValors() As Object) As Object
        Using xConn As New MySqlConnection(pbMySqlConnectionString)
            xConn.Open()
            Dim xCmd As New MySqlCommand(xSql, xConn)
            For i = 0 To xValors.Length - 1
                xCmd.Parameters.AddWithValue("@p" & i, xValors(i))
            Next
            Return xCmd.ExecuteScalar()
        End Using
    End Function

    ' Shows the form modally; once shown, xFer runs on it, then the form is closed if still open.
    Private Shared Sub zMostrar(ByVal xForm As Form, ByVal xFer As Action)
        AddHandler xForm.Shown, Sub() xForm.BeginInvoke(New MethodInvoker(
            Sub()
                xFer()
                If Not xForm.IsDisposed AndAlso xForm.Visible Then xForm.Close()
            End Sub))
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    ' "Copiar a carpeta FTP" uploads the accounting and saves the credentials in it; reopened, the
    ' comparison downloads that copy and loads it as the compared accounting.
    <Fact>
    Public Sub ComptabilitatPujadaAlFtpEsCarregaPerComparar()
        Dim xNom = "Ftp " & zNou()
        NovaComptabilitat(xNom)
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Dim xForm As New frmFtpPujarComptabilitat
        zMostrar(xForm, Sub()
                            xForm.txtFtpServidor.Text = "ftp://ftp.example"
                            xForm.txtFtpUser.Text = "gwftp"
                            xForm.txtFtpPassword.Text = "gwftp"
                            xForm.optMdb.Checked = True
                            xForm.chkDesarCredencials.Checked = True
                            xForm.btnContinuar.PerformClick()
                        End Sub)
        Dim xCamí = LaActual.Camí
        LaActual.Buidar()
        Assert.True(LaActual.Carregar(xCamí))

        Dim xFitxer = Path.Combine(Path.GetTempPath(), "FtpComparada-" & zNou() & ".mdb")
        Assert.True(DescarregarAuxiliarFTP(LaComparada, xFitxer))
        Assert.Equal(xNom, LaComparada.Nom)
        Assert.Equal(xFitxer, LaComparada.Camí)
        File.Delete(Path.Combine(mServidors, "ftp", Path.GetFileName(xCamí)))
    End Sub

    ' First start: the registration form sends the request, which waits on the server as pending.
    <Fact>
    Public Sub PeticióDeRegistreArribaAlServidor()
        IniciarPrograma()
        MsgBoxes.Vigilar()
        Dim xEmpresa = zNou()
        zSql("INSERT INTO empreses (EmpCodi, EmpNom) VALUES (@p0, 'Prova')", xEmpresa)
        Dim xForm As New frmValteRenRegistre
        zAmbSetting("CodiEmpresa", "", Sub() zMostrar(xForm, Sub()
                                                               xForm.txtEmpresa.Text = LCase(xEmpresa)
                                                               xForm.txtObservacions.Text = "Alta de prova"
                                                               xForm.btnEnviar.PerformClick()
                                                           End Sub))
        pbTancarSenseCondicions = False

        Assert.Contains("Petició registrada correctament", MsgBoxes.Vistos)
        Assert.Equal(Environment.UserName, zSql("SELECT UsuariWindows FROM peticions WHERE CodiEmpresa=@p0 and NomPC=@p1 and Programa='VALTEREN' and Estat=0 and Observacions='Alta de prova'", xEmpresa, Environment.MachineName))
    End Sub

    ' A company code the server does not know is refused, and no request is stored.
    <Fact>
    Public Sub EmpresaDesconegudaEsRebutja()
        IniciarPrograma()
        MsgBoxes.Vigilar()
        Dim xEmpresa = zNou()
        Using xConn As New MySqlConnection(pbMySqlConnectionString)
            xConn.Open()
            Call New frmValteRenRegistre().CrearNouRegistre(xConn, xEmpresa, Environment.UserName, "pc-prova", "")
        End Using
        Assert.Contains("Codi empresa '" & xEmpresa & "' no trobat", MsgBoxes.Vistos)
        Assert.Equal(0L, zSql("SELECT COUNT(*) FROM peticions WHERE CodiEmpresa=@p0", xEmpresa))
    End Sub

    ' GWnetUpd's Connectar without a licence: the window does not open up, and the failed
    ' identification is logged on the server.
    <Fact>
    Public Sub ConnectarSenseLlicènciaEsRebutja()
        IniciarPrograma()
        MsgBoxes.Vigilar()
        Dim xEmpresa = zNou()
        zSql("INSERT INTO empreses (EmpCodi, EmpNom) VALUES (@p0, 'Prova')", xEmpresa)
        Dim xAlçada As Integer
        Dim xForm As New frmGWnetUpdMain
        zMostrar(xForm, Sub()
                            xForm.txtLicEmpCodi.Text = xEmpresa
                            xForm.txtLicUsuari.Text = "usuari-prova"
                            ' Activated sets it, when a window manager activates the window.
                            GetType(frmGWnetUpdMain).GetField("mWinIdent", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(xForm, WindowsIdentity.GetCurrent())
                            xForm.btnConectar.PerformClick()
                            xAlçada = xForm.MaximumSize.Height
                        End Sub)
        Assert.Equal(260, xAlçada)
        Assert.Equal("EmpUsr0", zSql("SELECT ActResultat FROM actualitzacions WHERE ActEmpCodi=@p0 and ActObservacions LIKE 'IDENT.INCORRECTA%'", xEmpresa))
    End Sub

    ' Connectar offers each program's newest available version with that version's own zip, also
    ' when an older version's zip sorts after it.
    <Fact>
    Public Sub ConnectarOfereixElZipDeLaVersióMésNova()
        IniciarPrograma()
        MsgBoxes.Vigilar()
        Dim xZips = {zNou(), zNou()}.OrderBy(Function(z) z).ToArray()
        zSql("INSERT INTO versions (VerPrograma, VerVersio, VerZip, VerDisponible) VALUES ('GemWin', '99.98.00', @p1, 1), ('GemWin', '99.99.00', @p0, 1)", xZips(0), xZips(1))
        Dim xFila = ""
        QuanSObri(Of frmGWnetUpdComprova)(Sub(f) f.Close())
        Dim xForm As New frmGWnetUpdMain
        zMostrar(xForm, Sub()
                            xForm.txtLicEmpCodi.Text = xZips(0)
                            GetType(frmGWnetUpdMain).GetField("mWinIdent", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(xForm, WindowsIdentity.GetCurrent())
                            xForm.btnConectar.PerformClick()
                            Dim xGemWin = xForm.dgv1.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("VerPrograma").Value = "GemWin")
                            xFila = xGemWin.Cells("VerVersio").Value & "|" & xGemWin.Cells("VerZip").Value
                        End Sub)
        Oblidar()
        Assert.Equal("99.99.00|" & xZips(0), xFila)
    End Sub

    ' The update behind Connectar: the zip is downloaded over https (the server's certificate is
    ' checked) with the updater's credentials, its file replaces the program's, the old one stays in
    ' Download\BackUp, the report of a module the company lacks is dropped, and the result is logged
    ' on the server.
    <Fact>
    Public Sub ActualitzacióSubstitueixElProgramaIDesaElResultat()
        IniciarPrograma()
        MsgBoxes.Vigilar()
        Dim xApp = Path.Combine(Path.GetTempPath(), "gwnetupd-" & zNou())
        Directory.CreateDirectory(xApp)
        File.WriteAllText(Path.Combine(xApp, "ValteRen.exe"), "antiga")
        File.WriteAllText(Path.Combine(xApp, "Centres.rpt"), "costos")
        File.WriteAllText(Path.Combine(xApp, "ccCartera.rpt"), "cartera")
        Dim xZip = zNou() & ".zip"
        Using xZipStream As New ZipOutputStream(File.Create(Path.Combine(mZips, xZip)))
            xZipStream.PutNextEntry(New ZipEntry("ValteRen.exe"))
            Dim xBytes = Text.Encoding.ASCII.GetBytes("nova")
            xZipStream.Write(xBytes, 0, xBytes.Length)
        End Using

        Dim xEmpresa = zNou()
        Dim xForm As New frmGWnetUpdMain
        Dim xTipus = GetType(frmGWnetUpdMain)
        Dim xCamp = Function(n As String) xTipus.GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim xConn As New MySqlConnection(pbMySqlConnectionString)
        Dim xCertificatDe As String = ""
        mono_runtime_set_main_args(1, {Path.Combine(xApp, "GWnetUpd.exe")})
        Try
            Net.ServicePointManager.ServerCertificateValidationCallback =
                Function(s, c, ch, errors)
                    xCertificatDe = DirectCast(s, Net.HttpWebRequest).RequestUri.Host
                    Return errors = Net.Security.SslPolicyErrors.None
                End Function
            xConn.Open()
            modGWnetUpd.mEmpCostos = False
            modGWnetUpd.mEmpCartera = True
            modGWnetUpd.mEmpAmortitzacions = False
            xCamp("mMySqlConn").SetValue(xForm, xConn)
            xCamp("mPrograma").SetValue(xForm, "GemWin")
            xCamp("mVerZip").SetValue(xForm, xZip)
            xCamp("mVersióDisponible").SetValue(xForm, "25.01.02")
            Dim xActu As clsMySqlActualització = xCamp("mClsActualització").GetValue(xForm)
            xActu.Buidar()
            xActu.ActEmpCodi = xEmpresa
            xActu.ActPrograma = "GemWin"
            xActu.ActResultat = "PI"
            xCamp("mActId").SetValue(xForm, xActu.CrearNouRegistre(xConn))
            MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
            Assert.True(xTipus.GetMethod("zDescarregar", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(xForm, {"25.0.0"}))
            xTipus.GetMethod("zGestionarResultats", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(xForm, {"OK"})
        Finally
            Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
            xConn.Close()
            xForm.Dispose()
            IniciarPrograma()
        End Try

        Assert.Equal("updates.example", xCertificatDe)
        Assert.Equal("nova", File.ReadAllText(Path.Combine(xApp, "ValteRen.exe")))
        Assert.Equal("antiga", File.ReadAllText(Path.Combine(xApp, "Download", "BackUp", "ValteRen.exe")))
        Assert.False(File.Exists(Path.Combine(xApp, "Centres.rpt")))
        Assert.True(File.Exists(Path.Combine(xApp, "ccCartera.rpt")))
        Assert.Equal("OK", zSql("SELECT ActResultat FROM actualitzacions WHERE ActEmpCodi=@p0 and ActVersioDesc='25.01.02'", xEmpresa))
    End Sub

    ' Ctrl+F1 in the updater lists every version on offer, the withdrawn ones too, under the grid's
    ' headers; the refused identification is logged as after Connectar.
    <Fact>
    Public Sub ControlF1LlistaTotesLesVersions()
        IniciarPrograma()
        MsgBoxes.Vigilar()
        Dim xCodi = zNou()
        zSql("INSERT INTO versions (VerPrograma, VerVersio, VerZip, VerDisponible) VALUES ('GemWin', '97.01.00', @p0, 1), ('GemWin', '97.02.00', @p0, 0)", xCodi)
        Dim xVersions As New List(Of String), xCapçaleres As New List(Of String)
        ' An error window, should one show, is closed so that the test goes on to fail.
        QuanSObri(Of frmGWnetUpdComprova)(Sub(f) f.Close())
        Dim xForm As New frmGWnetUpdMain
        zMostrar(xForm, Sub()
                            GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(xForm, {EventArgs.Empty})
                            xForm.txtLicEmpCodi.Text = xCodi
                            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(xForm, {New KeyEventArgs(Keys.Control Or Keys.F1)})
                            xVersions = xForm.dgv1.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("VerZip").Value = xCodi).Select(Function(r) CStr(r.Cells("VerVersio").Value)).ToList()
                            xCapçaleres = xForm.dgv1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToList()
                        End Sub)
        Oblidar()
        Assert.Equal({"97.02.00", "97.01.00"}, xVersions)
        Assert.Equal({"Programa", "VersióWeb", "mVerZip", "VersióLocal"}, xCapçaleres)
        Assert.Equal("EmpUsr0", zSql("SELECT ActResultat FROM actualitzacions WHERE ActEmpCodi=@p0", xCodi))
    End Sub

    ' The periodic check finds the newest available version and tells the user.
    <Fact>
    Public Sub ConsultaDeVersionsTrobaLaMésNova()
        IniciarPrograma()
        MsgBoxes.Vigilar()
        zSql("INSERT INTO versions (VerPrograma, VerVersio, VerZip, VerDisponible) VALUES ('GemWin', '98.01.00', @p0, 1), ('GemWin', '98.02.00', @p0, 1), ('GemWin', '99.00.00', @p0, 0)", zNou())
        SaveSetting(mProducte, "Settings", "ConsultarActualitzacionsDies", "15")
        zAmbSetting("ConsultaActualitzacióÚltima", "", AddressOf pbfrmMenúGeneral.zConsultarVersionsDisponibles)
        Assert.Contains(MsgBoxes.Vistos, Function(x) x.Contains("98.02.00"))
    End Sub

    ' "Cercar actualitzacions" on a copy with no licence stops there, before starting the updater.
    <Fact>
    Public Sub CercarActualitzacionsDemanaLaLlicència()
        IniciarPrograma()
        MsgBoxes.Vigilar()
        zAmbSetting("GemWin", "0", AddressOf pbfrmMenúGeneral.mnuUtilitatsCercarActualitzacions.PerformClick)
        Assert.Contains(MsgBoxes.Vistos, Function(x) x.Contains("no està registrat"))
    End Sub

End Class
