''' <summary>
''' The chart of accounts, cost centres, cheques and zips, through clsGwCompte, clsGwCentreCost,
''' clsGwCCXec and clsZipUtil, on an accounting the program created and loaded as the menu does.
''' </summary>
<Collection("Programa")>
Public Class CompteTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts on a freshly created
    ''' accounting from NovaComptabilitat.
    ''' </summary>
    Public Sub New()
        NovaComptabilitat()
    End Sub

    ' The account and each missing account above it, as the chart's "new account" job leaves them.
    Private Shared Function zCrear(xCodi As String) As clsGwCompte
        CrearCompte(xCodi)
        Dim xC As New clsGwCompte
        ' The account is reloaded from the accounting after CrearCompte, so the test sees the
        ' stored values rather than anything held in memory.
        xC.Carregar(LaActual, xCodi)
        Return xC
    End Function

    ' One debit line of xImport on xCompte (and centre xCentre) in a new entry of this year.
    Private Shared Function zApunt(xCompte As String, xImport As Double, Optional xCentre As String = "") As clsGwAssentDet
        Dim xCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        xCap.BuscarNouAscNúmero("")
        xCap.AscData = LaActual.DataInici
        xCap.AscDescripció = "Prova"
        Assert.True(xCap.CrearNouAssentCap())
        ' AsdIdCap is read from the header only after CrearNouAssentCap has succeeded, so the line
        ' is tied to the header that was just written.
        Dim xDet As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = 1,
            .AsdCompte = xCompte, .AsdCentreCost = xCentre, .AsdDH = "D", .AsdImport = xImport, .AsdDescripció = "Prova"}
        Assert.True(xDet.CrearNouAssentDet())
        Return xDet
    End Function

    ' A full-length code under xArrel ending in xFinal: with levels 2, 3, 4, 9, "572" and "11" give "572000011".
    Private Shared Function zFulla(xFinal As String, Optional xArrel As String = "572") As String
        ' The root is padded so the result is always NivellMaxLong characters long, whatever the
        ' length of the suffix.
        Return xArrel.PadRight(LaActual.NivellMaxLong - Len(xFinal), "0"c) & xFinal
    End Function

    <Fact>
    Public Sub CompteCreatCarregatIReanomenatAmbElsSeusApunts()
        Dim xVell As String = zFulla("11")
        Dim xNou As String = zFulla("12")
        Dim xC As clsGwCompte = zCrear(xVell)
        Assert.Equal(xVell, xC.ComCodi)
        Assert.True(xC.ComÉsOperatiu)
        zApunt(xVell, 100)

        ' The posting made under the old code must follow the account, as the count of 1 under the
        ' new code shows further down.
        Assert.True(xC.CanviCodi(LaActual, xVell, xNou))

        ' Loading a code that does not exist leaves ComCodi empty, and that is how these tests
        ' check that an account is gone.
        xC.Carregar(LaActual, xVell)
        Assert.Equal("", xC.ComCodi)
        xC.Carregar(LaActual, xNou)
        ' The description keeps the old code it got at creation, so a rename does not rebuild it.
        Assert.Equal("Compte " & xVell, xC.ComDescripció)
        Assert.Equal(1L, xC.ComptarAssentaments())
    End Sub

    <Fact>
    Public Sub CanviCodiRefusaUnCodiDAltraLlargada()
        Dim xVell As String = zFulla("21")
        zCrear(xVell)
        ' One extra digit is enough for the rename to be refused, and the refusal shows up as a
        ' message in MsgBoxes.Vistos.
        Assert.False(New clsGwCompte().CanviCodi(LaActual, xVell, xVell & "0"))
        Assert.Contains(MsgBoxes.Vistos, Function(x) x.Contains("mateix nombre de dígits"))
    End Sub

    <Fact>
    Public Sub UnCodiDeLlargadaSenseNivellEsRefusa()
        ' Appending one digit makes the code one character longer than the deepest level, so it
        ' matches no level, and the error text names the defined levels.
        Assert.False(zComprovarCompte(zFulla("31") & "9", False, False))
        Assert.Contains(LaActual.NivellsText, pbErrorText)
    End Sub

    <Fact>
    Public Sub UnCompteAmbSubcomptesNoEsOperatiu()
        Dim xFulla As String = zFulla("41")
        zCrear(xFulla)
        ' The parent is the prefix whose length is that of the level just above the leaf's level,
        ' found through QuinNivellÉs.
        Dim xPare As String = Left(xFulla, LaActual.Nivells(LaActual.QuinNivellÉs(xFulla) - 1))
        Assert.False(zComprovarCompte(xPare, False, False))
        Assert.Contains(MsgBoxes.Vistos, Function(x) x.Contains("subcomptes"))
        ' The leaf itself has no subaccounts, so it passes the same check that its parent fails.
        Assert.True(zComprovarCompte(xFulla, False, False))
    End Sub

    <Fact>
    Public Sub EliminarUnCompteEsborraElsSeusSubcomptes()
        Dim xFulla As String = zFulla("51", "430")
        Dim xPare As New clsGwCompte
        zCrear(xFulla)
        xPare.Carregar(LaActual, Left(xFulla, LaActual.Nivells(LaActual.QuinNivellÉs(xFulla) - 1)))
        Assert.True(xPare.Eliminar())
        ' The leaf is looked up through the same object after the parent's deletion, and an empty
        ' ComCodi shows it was removed too.
        xPare.Carregar(LaActual, xFulla)
        Assert.Equal("", xPare.ComCodi)
    End Sub

    ''' <summary>
    ''' This test replaces the accounting made by the constructor with one that has the cost option,
    ''' which the later assertion on LaActual.OpcióCostos confirms.
    ''' </summary>
    <Fact>
    Public Sub UnApuntAmbCentreAcumulaAlCentreIAlCompteDeCostos()
        ' An accounting made with the cost option, centres of 2 characters.
        Dim xCarpeta = Path.Combine(Path.GetTempPath(), "valteren-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(xCarpeta)
        CrearBuida(Sub(f)
                       f.txtNomEmpresa.Text = "Costos Prova SL"
                       f.txtAnyInicial.Text = "2024"
                       f.comboMesos.Text = pbMesosCA(0)
                       f.txtQuantsNivells.Text = "4"
                       f.txtNivells1.Text = "2" : f.txtNivells2.Text = "3" : f.txtNivells3.Text = "4" : f.txtNivells4.Text = "9"
                       AmbCostos(f)
                       f.chkRecents.Checked = False
                       f.txtNovaCarpeta.Text = xCarpeta
                       f.txtNouFitxer.Text = "Costos.mdb"
                   End Sub)
        Assert.True(LaActual.OpcióCostos)
        Dim xFulla As String = zFulla("61")
        Dim xC As clsGwCompte = zCrear(xFulla)
        ' The account must be marked for costs and saved before a subcentre can be made for it.
        xC.ComCostos = True
        Assert.True(xC.Desar(xC.ComCodi))
        Dim xCentre As New clsGwCentreCost With {.ClsComptabilitat = LaActual, .CenCodi = "A1", .CenDescripció = "Taller"}
        Assert.True(xCentre.Crear())
        xCentre.Carregar(LaActual, "A1")

        Dim xDet As clsGwAssentDet = zApunt(xFulla, 250, "A1")
        ' FerSubCost creates a centre whose code is the centre code followed by the account code,
        ' here "A1" plus xFulla.
        Assert.True(xCentre.FerSubCost(xFulla))
        Assert.True(xDet.AcumularAssentament(1))

        Dim xSubCost As New clsGwCentreCost
        xSubCost.Carregar(LaActual, "A1" & xFulla)
        Assert.Equal("Compte " & xFulla, xSubCost.CenDescripció)
        Assert.Equal(250.0, xSubCost.CenSaldoFinal)
        ' The centre is reloaded because the object was loaded before the posting was accumulated
        ' and still holds the old balance.
        xCentre.Carregar(LaActual, "A1")
        Assert.Equal(250.0, xCentre.CenSaldoFinal)
        Assert.Equal(1L, xCentre.ComptarAssentaments())
    End Sub

    <Fact>
    Public Sub UnXecDesatEsTornaACarregar()
        Dim xXec As New clsGwCCXec
        ' CrearNouRegistre returns the new record's id, and a zero id would mean nothing was
        ' created.
        xXec.XecId = xXec.CrearNouRegistre(LaActual)
        Assert.NotEqual(0L, xXec.XecId)
        xXec.XecClient = zFulla("71")
        xXec.XecNúmero = "10042"
        xXec.XecImport = 123.45
        xXec.XecDataValor = LaActual.DataInici.AddDays(10)
        Assert.True(xXec.Desar(LaActual))

        Dim xLlegit As New clsGwCCXec
        xLlegit.Carregar(LaActual, xXec.XecId)
        Assert.Equal("10042", xLlegit.XecNúmero)
        Assert.Equal(123.45, xLlegit.XecImport)
        Assert.Equal(xXec.XecDataValor, xLlegit.XecDataValor)
        ' A date that was never set reads back as pbDataBuida.
        Assert.Equal(pbDataBuida, xLlegit.XecDataSituació)
        Assert.Equal(0L, xLlegit.CercarUltimCobrament(LaActual))
    End Sub

    <Fact>
    Public Sub UnaCarpetaComprimidaIDescomprimidaDonaElsMateixosFitxers()
        Dim xCarpeta As String = Path.Combine(Path.GetTempPath(), "zip-" & Guid.NewGuid.ToString("N"))
        Dim xDestí As String = xCarpeta & "-fora"
        Directory.CreateDirectory(xCarpeta)
        Directory.CreateDirectory(xDestí)
        ' One file is text and the other cycles bytes 0 to 255, so both repeated characters and
        ' every byte value go through the round trip.
        File.WriteAllText(Path.Combine(xCarpeta, "Conta.mdb"), New String("x"c, 5000))
        File.WriteAllBytes(Path.Combine(xCarpeta, "dades.bin"), Enumerable.Range(0, 3000).Select(Function(i) CByte(i Mod 256)).ToArray)
        Dim xZip As String = xCarpeta & ".zip"

        Call New clsZipUtil().Comprimir(xCarpeta, "", xZip, False)
        Descomprimir(xDestí, xZip)

        ' Each original file is compared byte for byte with the file of the same name in the
        ' destination.
        For Each xNom In Directory.GetFiles(xCarpeta)
            Assert.Equal(File.ReadAllBytes(xNom), File.ReadAllBytes(Path.Combine(xDestí, Path.GetFileName(xNom))))
        Next
        ' Exactly two files, so extraction adds nothing beyond the originals.
        Assert.Equal(2, Directory.GetFiles(xDestí).Length)
    End Sub

End Class
