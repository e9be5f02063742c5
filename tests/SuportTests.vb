Imports MySql.Data.MySqlClient

''' <summary>
''' The main menu's support jobs that reach the vendor's hosts, against the
''' loopback stand-ins of stubs/servers/start.sh.
''' </summary>
<Collection("Programa")>
Public Class SuportTests

    Private ReadOnly mMenú As frmValteRenMenúGeneral

    Public Sub New()
        mMenú = MenúGeneral()
        MsgBoxes.Vigilar()
    End Sub

    ' Assistència Remota > Descarregar: the vendor's remote-assistance program is saved beside the
    ' program, under the name the "Obrir" item runs.
    <Fact>
    Public Sub AssistènciaRemotaEsDescarregaAlCostatDelPrograma()
        Dim xFitxer = Path.Combine(Application.StartupPath, pbAssistentRemot)
        Try
            Clicar(mMenú.mnuAssistènciaRemotaDescarregar)

            Assert.Contains(Trad(1087.204, "Descàrrega completa"), MsgBoxes.Vistos)
            Assert.Equal("Placeholder for the vendor's TeamGestSoft.exe", File.ReadAllText(xFitxer).Trim())
        Finally
            File.Delete(xFitxer)
        End Try
    End Sub

    ' Utilitats > Altres > IP Pública shows the address the public-IP service sees the program come
    ' from: the stand-in answers each client with its own address.
    <Fact>
    Public Sub IPPúblicaEsLaQueVeuElServei()
        Clicar(mMenú.mnuIPPublica)

        Assert.Equal({"La IP pública és: 127.0.0.1"}, MsgBoxes.Vistos)
    End Sub

    ' The periodic version check asks the server only once its interval has passed since the last
    ' check: checked today, a newer version on the server is not announced.
    <Fact>
    Public Sub VersionsNoEsConsultenAbansDelTermini()
        Using xConn As New MySqlConnection(pbMySqlConnectionString)
            xConn.Open()
            Call New MySqlCommand("DELETE FROM versions WHERE VerPrograma='GemWin'; INSERT INTO versions (VerPrograma, VerVersio, VerZip, VerDisponible) VALUES ('GemWin', '99.01.00', 'a.zip', 1)", xConn).ExecuteNonQuery()
        End Using
        Dim xÚltima = GetSetting("ValteRen", "Settings", "ConsultaActualitzacióÚltima", "")
        SaveSetting("ValteRen", "Settings", "ConsultarActualitzacionsDies", "15")
        SaveSetting("ValteRen", "Settings", "ConsultaActualitzacióÚltima", Today & "")
        Try
            mMenú.zConsultarVersionsDisponibles()

            Assert.Empty(MsgBoxes.Vistos)
            Assert.Equal(Today & "", GetSetting("ValteRen", "Settings", "ConsultaActualitzacióÚltima", ""))
        Finally
            SaveSetting("ValteRen", "Settings", "ConsultaActualitzacióÚltima", xÚltima)
            MySqlHelper.ExecuteNonQuery(pbMySqlConnectionString, "DELETE FROM versions WHERE VerVersio='99.01.00' and VerZip='a.zip'")
        End Try
    End Sub

End Class
