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

    ' Utilitats > Corregir XML gives the invoice file Fact20230E230393.xml on the desk the tag structure of
    ' the file E230393.xml of the folder beside it, and saves it over the first. Its paths have a drive
    ' letter, which Mono reads below the current folder. The file saved is returned.
    Private Function zCorregirXml(xNou As String, xVell As String) As String
        Dim xCarpeta = CarpetaTemporal()
        Dim xEscriptori = Path.Combine(xCarpeta, "C:", "Users", "usuario", "Desktop")
        Directory.CreateDirectory(Path.Combine(xEscriptori, "New folder"))
        File.WriteAllText(Path.Combine(xEscriptori, "New folder", "E230393.xml"), xNou)
        File.WriteAllText(Path.Combine(xEscriptori, "Fact20230E230393.xml"), xVell)
        Dim xActual = Environment.CurrentDirectory
        Environment.CurrentDirectory = xCarpeta
        Try
            QuanSObri(Of frmCorregirXML)(Sub(f)
                                             f.btnCorregirXML.PerformClick()
                                             f.Close()
                                         End Sub)
            Clicar(mMenú.CorregirXMLToolStripMenuItem)
        Finally
            Environment.CurrentDirectory = xActual
        End Try
        Assert.Equal({"Els arxius XML ara compten amb la mateixa estructura a nivell d'etiquetes."}, MsgBoxes.Vistos)
        Return File.ReadAllText(Path.Combine(xEscriptori, "Fact20230E230393.xml"))
    End Function

    ' Corregir XML: the invoice lacking the tag Modality takes it, and keeps its own data.
    <Fact>
    Public Sub CorregirXmlConservaLesDadesDeLaFactura()
        Dim xDesat = zCorregirXml("<Facturae><FileHeader><SchemaVersion>3.2.1</SchemaVersion><Modality>I</Modality></FileHeader><Items><InvoiceLine><ItemDescription>Model A</ItemDescription></InvoiceLine><InvoiceLine><ItemDescription>Model B</ItemDescription></InvoiceLine></Items></Facturae>",
                                  "<Facturae><FileHeader><SchemaVersion>3.2</SchemaVersion></FileHeader><Items><InvoiceLine><ItemDescription>Cadira</ItemDescription></InvoiceLine><InvoiceLine><ItemDescription>Taula</ItemDescription></InvoiceLine></Items></Facturae>")

        Assert.Contains("<Modality", xDesat)
        Assert.Contains("<SchemaVersion>3.2</SchemaVersion>", xDesat)
        Assert.Contains("<ItemDescription>Cadira</ItemDescription>", xDesat)
        Assert.Contains("<ItemDescription>Taula</ItemDescription>", xDesat)
    End Sub

    ' Corregir XML: the invoice's root keeps its namespace prefix.
    <Fact>
    Public Sub CorregirXmlConservaElPrefixDeLArrel()
        Dim xDesat = zCorregirXml("<fe:Facturae xmlns:fe=""http://www.facturae.es/Facturae/2014/v3.2.1/Facturae""><FileHeader><SchemaVersion>3.2.1</SchemaVersion><Modality>I</Modality></FileHeader></fe:Facturae>",
                                  "<fe:Facturae xmlns:fe=""http://www.facturae.es/Facturae/2014/v3.2.1/Facturae""><FileHeader><SchemaVersion>3.2.1</SchemaVersion></FileHeader></fe:Facturae>")

        Assert.Contains("<fe:Facturae xmlns:fe=", xDesat)
    End Sub

End Class
