''' <summary>
''' The program's own jobs under Utilitats: its options, the system information and the help
''' listings, opened from the main menu as the user opens them.
''' </summary>
<Collection("Programa")>
Public Class ProgramaTests

    Public Sub New()
        MenúGeneral()
        NovaComptabilitat()
        MsgBoxes.Vigilar()
    End Sub

    ' The options keep the start-up language and the days between update checks for the next start.
    <Fact>
    Public Sub OpcionsDesenIdiomaIDiesDeConsulta()
        Try
            QuanSObri(Of frmOpcionsPrograma)(
                Sub(f)
                    f.ComboIdioma.SelectedIndex = f.ComboIdioma.FindString("ES")
                    f.txtDies.Text = "30"
                    f.btnSortir.PerformClick()
                End Sub)
            Clicar(pbfrmMenúGeneral.mnuOpcionsPrograma)
            Assert.Equal("ES", GetSetting("ValteRen", "Settings", "IdiomaInicial", ""))
            Assert.Equal("30", GetSetting("ValteRen", "Settings", "ConsultarActualitzacionsDies", ""))
        Finally
            SaveSetting("ValteRen", "Settings", "IdiomaInicial", "CA")
        End Try
    End Sub

    ' A number of days that is not whole is rounded in the box and the window stays open to show it.
    <Fact>
    Public Sub OpcionsNoEsTanquenAmbDiesNoEnters()
        Dim xObert As Boolean, xText As String = ""
        QuanSObri(Of frmOpcionsPrograma)(
            Sub(f)
                f.txtDies.Text = "2.5"
                f.btnSortir.PerformClick()
                xObert = f.Visible
                xText = f.txtDies.Text
            End Sub)
        Clicar(pbfrmMenúGeneral.mnuOpcionsPrograma)
        Assert.True(xObert)
        Assert.Equal("2", xText)
    End Sub

    ' The system information shows where the program runs and the work database it uses.
    <Fact>
    Public Sub InformacioDelSistema()
        Dim xCamí As String = "", xTmp As String = ""
        QuanSObri(Of frmInformacioSistema)(
            Sub(f)
                xCamí = f.txtCamíPrograma.Text
                xTmp = f.txtDirTmp.Text
            End Sub)
        Clicar(pbfrmMenúGeneral.mnuInformacióSistema)
        Assert.EndsWith(".exe", xCamí)
        Assert.Equal(Path.GetTempPath(), xTmp)
    End Sub

    ' The version notes and the help open their reports on the messages database, in the language
    ' of the program and of the accounting.
    <Fact>
    Public Sub VersionsIAjudaObrenElSeuLlistat()
        Clicar(pbfrmMenúGeneral.mnuVersions)
        Clicar(pbfrmMenúGeneral.mnuTutorial)
        Dim xVisors = Application.OpenForms.OfType(Of frmCrViewer).ToList()
        Try
            Assert.Empty(MsgBoxes.Vistos)
            Dim xVersions = xVisors.Single(Function(v) Path.GetFileName(v.mCryRpt.FileName) = "Versions.rpt")
            Dim xAjuda = xVisors.Single(Function(v) Path.GetFileName(v.mCryRpt.FileName) = "Tutorial.rpt")
            Assert.Equal("CA", zValor(xVersions, "pIdioma"))
            Assert.Equal(0, CInt(zValor(xAjuda, "pApartat")))
        Finally
            xVisors.ForEach(Sub(v) v.Close())
        End Try
    End Sub

    ' The news of the new versions open in the browser, in the program's language: xdg-open hands the
    ' URL to the browser that BROWSER names, here a script that writes it down.
    <Fact>
    Public Sub NovetatsSObrenAlNavegador()
        Dim xUrl = Path.Combine(CarpetaTemporal(), "url")
        File.WriteAllText(xUrl & ".sh", "echo ""$1"" > " & xUrl & ".tmp && mv " & xUrl & ".tmp " & xUrl & vbLf)
        Dim xIdioma = pbIdiomaActual, xNavegador = Environment.GetEnvironmentVariable("BROWSER")
        Environment.SetEnvironmentVariable("BROWSER", "sh " & xUrl & ".sh")
        pbIdiomaActual = "ES"
        Try
            Clicar(pbfrmMenúGeneral.mnuConsultarNovetats)
            For i = 1 To 100
                If File.Exists(xUrl) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("http://www.calvanor.example/downloads/NovedadesGW.pdf", File.ReadAllText(xUrl).Trim())
        Finally
            pbIdiomaActual = xIdioma
            Environment.SetEnvironmentVariable("BROWSER", xNavegador)
        End Try
    End Sub

    Private Shared Function zValor(ByVal xVisor As frmCrViewer, ByVal xNom As String) As Object
        Return CType(xVisor.mCryRpt.DataDefinition.ParameterFields(xNom).CurrentValues(0), CrystalDecisions.Shared.ParameterDiscreteValue).Value
    End Function

End Class
