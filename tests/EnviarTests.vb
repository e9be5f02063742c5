Imports ICSharpCode.SharpZipLib.Zip

''' <summary>
''' Backing up and sending the accounting, opened from the main menu's Utilitats actual:
''' a zipped copy attached to a new mail (the Outlook stand-in writes it as an .eml), and an upload
''' to the loopback FTP server that stubs/servers/start.sh runs.
''' </summary>
<Collection("Programa")>
Public Class EnviarTests

    Private ReadOnly mMenú As frmValteRenMenúGeneral

    Public Sub New()
        mMenú = MenúGeneral()
        NovaComptabilitat()
        mMenú.zActivarMenú(True)
        MsgBoxes.Vigilar()
    End Sub

    ' The only entry of the zip xZip, which must be the current accounting, byte for byte.
    Private Shared Sub zÉsLaComptabilitat(xZip As Stream)
        Using xZipFile As New ZipFile(xZip)
            Dim xEntrada As ZipEntry = Assert.Single(xZipFile.Cast(Of ZipEntry))
            Assert.Equal(LaActual.NomArxiu, xEntrada.Name)
            Using xDades As New MemoryStream
                xZipFile.GetInputStream(xEntrada).CopyTo(xDades)
                Assert.Equal(File.ReadAllBytes(LaActual.Camí), xDades.ToArray())
            End Using
        End Using
    End Sub

    ' Copiar, enzipar i enviar: the zip is written where the user saves it, and a new mail holds it
    ' as its attachment.
    <Fact>
    Public Sub CòpiaEnZipAdjuntaAUnCorreu()
        Dim xCorreu = CarpetaTemporal()
        Dim xVella = GetSetting("ValteRen", "Outlook", "CarpetaCorreu", "")
        SaveSetting("ValteRen", "Outlook", "CarpetaCorreu", xCorreu)
        Dim xZip = Path.Combine(CarpetaTemporal(), "Còpia.zip")

        QuanSObri(Of frmCopiarEnziparEnviar)(Sub(f)
                                                 f.optZIP.Checked = True
                                                 f.chkOutlook.Checked = True
                                                 f.SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(xZip)
                                                 TriarFitxer(f.SaveFileDialog1, xZip)
                                                 f.btnAcceptar.PerformClick()
                                             End Sub)
        Try
            Clicar(mMenú.mnuUtilsActualCopiarEnziparEnviar)
        Finally
            If xVella = "" Then DeleteSetting("ValteRen", "Outlook", "CarpetaCorreu") Else SaveSetting("ValteRen", "Outlook", "CarpetaCorreu", xVella)
        End Try

        Assert.Contains("S'ha creat el fitxer " & xZip & ".", MsgBoxes.Vistos)
        Using xFitxer = File.OpenRead(xZip)
            zÉsLaComptabilitat(xFitxer)
        End Using
        Dim xEml = File.ReadAllText(Assert.Single(Directory.GetFiles(xCorreu, "*.eml")))
        Dim xAdjunt = xEml.Substring(xEml.IndexOf("filename=""Còpia.zip""", StringComparison.Ordinal))
        xAdjunt = xAdjunt.Substring(xAdjunt.IndexOf(vbCrLf & vbCrLf, StringComparison.Ordinal))
        xAdjunt = xAdjunt.Substring(0, xAdjunt.IndexOf("--", StringComparison.Ordinal))
        zÉsLaComptabilitat(New MemoryStream(Convert.FromBase64String(xAdjunt)))
    End Sub

    ' The copy may not be saved over the accounting's own file: the user is told and nothing is
    ' written.
    <Fact>
    Public Sub CòpiaSobreLaMateixaComptabilitatEsRefusa()
        Dim xAbans = File.GetLastWriteTimeUtc(LaActual.Camí)
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)

        QuanSObri(Of frmCopiarEnziparEnviar)(Sub(f)
                                                 f.optNoCompr.Checked = True
                                                 f.chkOutlook.Checked = False
                                                 f.SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(LaActual.Camí)
                                                 TriarFitxer(f.SaveFileDialog1, LaActual.Camí)
                                                 f.btnAcceptar.PerformClick()
                                             End Sub)
        Clicar(mMenú.mnuUtilsActualCopiarEnziparEnviar)

        Assert.Contains(MsgBoxes.Vistos, Function(m) m.StartsWith("No podeu copiar el fitxer de la comptabilitat actual sobre ell mateix"))
        Assert.Equal(xAbans, File.GetLastWriteTimeUtc(LaActual.Camí))
    End Sub

    ' Copiar a carpeta FTP: the form starts from the credentials saved in the accounting and
    ' uploads it zipped into the FTP user's folder.
    <Fact>
    Public Sub PujadaAlFtpAmbLesCredencialsDeLaComptabilitat()
        LaActual.DesarClau("DadFtpServidor", "ftp://ftp.example")
        LaActual.DesarClau("DadFtpUser", "gwftp")
        LaActual.DesarClau("DadFtpPassword", "gwftp")
        Dim xCamí = LaActual.Camí
        LaActual.Buidar()
        Assert.True(LaActual.Carregar(xCamí))
        Dim xRemot = Path.Combine(If(Environment.GetEnvironmentVariable("GW_SERVERS_DIR"), "/tmp/gw-servers"), "ftp", "Prova.zip")
        If File.Exists(xRemot) Then File.Delete(xRemot)
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)

        QuanSObri(Of frmFtpPujarComptabilitat)(Sub(f)
                                                   Assert.Equal("ftp://ftp.example gwftp", f.txtFtpServidor.Text & " " & f.txtFtpUser.Text)
                                                   f.optZip.Checked = True
                                                   f.btnContinuar.PerformClick()
                                               End Sub)
        Clicar(mMenú.mnuFtpPujarActual)

        Assert.Contains(Trad("Pujada finalitzada{ES}Subida finalizada", ""), MsgBoxes.Vistos)
        Using xFitxer = File.OpenRead(xRemot)
            zÉsLaComptabilitat(xFitxer)
        End Using
    End Sub

    ' A password the FTP server refuses stops the upload: no end message, and the credentials are not
    ' saved in the accounting.
    <Fact>
    Public Sub PujadaAlFtpRefusadaNoDesaLesCredencials()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)

        QuanSObri(Of frmFtpPujarComptabilitat)(Sub(f)
                                                   f.txtFtpServidor.Text = "ftp://ftp.example"
                                                   f.txtFtpUser.Text = "gwftp"
                                                   f.txtFtpPassword.Text = "errada"
                                                   f.optMdb.Checked = True
                                                   f.chkDesarCredencials.Checked = True
                                                   f.btnContinuar.PerformClick()
                                               End Sub)
        Clicar(mMenú.mnuFtpPujarActual)

        Assert.DoesNotContain(Trad("Pujada finalitzada{ES}Subida finalizada", ""), MsgBoxes.Vistos)
        Assert.Equal(0L, CLng(ConsultaActual("Select Count(*) From DadesGenerals Where DadClau = ? And DadValor = ?", "DadFtpPassword", "errada")))
    End Sub

End Class
