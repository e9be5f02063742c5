''' <summary>
''' The tax returns' registers: IRPF withholdings, donations (model 182) and model 347,
''' opened from the main menu on an accounting the program created with those modules.
''' </summary>
<Collection("Programa")>
Public Class ModelsTests
    Implements IDisposable
    Private ReadOnly mCultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New()
        MenúGeneral()
        NovaComptabilitat(xOpcions:=Sub(f)
                                        f.chkIRPF.Checked = True
                                        f.chkDona182.Checked = True
                                    End Sub)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ca-ES")
        MsgBoxes.Vigilar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = mCultura
    End Sub

    ' Fiscal data for a NIF, as its card saves it.
    Private Shared Sub zDadesFiscals(xNif As String, xNom As String, xCodiPostal As String)
        Dim xD As New clsGwDadesFiscals With {.DadFisNif = xNif, .DadFisNom = xNom, .DadFisCodiPostal = xCodiPostal, .DadFisPaís = "ES"}
        Assert.True(xD.Crear(LaActual))
    End Sub

    ' Shows xF modally as the entry editor does for a new record, saving it once shown.
    Private Shared Sub zAlta(xF As Form, xDesar As Button)
        AddHandler xF.Shown, Sub() xF.BeginInvoke(New MethodInvoker(
            Sub()
                xDesar.PerformClick()
                If xF.Visible Then xF.Close()
            End Sub))
        xF.ShowDialog()
        xF.Dispose()
    End Sub

    ' Arxius > Retencions IRPF: a professional's invoice with its withholding line makes the
    ' record (supplier, base and rate from the entry); the register's listing of one perceiver hands
    ' the viewer that NIF.
    <Fact>
    Public Sub RetencionsIRPFAltaILlistatPerPerceptor()
        zDadesFiscals("B12345678", "Assessoria Prova", "08001")
        CrearCompte("410000001", "Assessoria Prova", "B12345678")
        Dim xDets = Assentament(LaActual.DataInici.AddDays(20), {"623000001", "D", 1000.0, "H-1"},
                                {"410000001", "H", 850.0, "H-1"}, {"475100001", "H", 150.0, "H-1"})
        Dim xF As New frmRetenIRPFEdit With {.mAlta = True, .mClsAssentCap = xDets(2).clsAssentCap, .mClsAssentDet = xDets(2)}
        zAlta(xF, xF.btnDesar_i_Sortir)
        Assert.Equal(New String() {}, MsgBoxes.Vistos)
        Assert.Equal(1000.0, CDbl(ConsultaActual("Select RetBase From RetenIRPF Where RetAsdIdDet = ?", xDets(2).AsdIdDet)))
        Assert.Equal("B12345678", ConsultaActual("Select RetNif From RetenIRPF"))
        Assert.Equal("08", ConsultaActual("Select RetProvíncia From RetenIRPF"))
        Assert.Equal("I", ConsultaActual("Select AsdTipus From AssentDet Where AsdIdDet = ?", xDets(2).AsdIdDet))

        Dim xVisor As frmCrViewer = Nothing
        Modal(Of frmRetencionsIRPF)(Sub() pbfrmMenúGeneral.mnuArxiusRetenIRPF.PerformClick(),
            Sub(f)
                Assert.Equal(1, f.dgv1.Rows.Count)
                Modal(Of frmRetenIRPFLlistat)(Sub() f.mnuLlistats.PerformClick(),
                    Sub(l)
                        l.comboNif.SelectedIndex = 1
                        l.btnLlistar.PerformClick()
                        xVisor = Application.OpenForms.OfType(Of frmCrViewer).Single()
                        xVisor.Close()
                    End Sub)
            End Sub)
        Assert.Equal(New String() {}, MsgBoxes.Vistos)
        Assert.Equal("RetenLlistat.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
        Assert.Equal("B12345678", IvaTests.Paràmetre(xVisor, "pDNI"))
        Assert.Equal("Tots", IvaTests.Paràmetre(xVisor, "pClave"))
        Assert.Equal("1", IvaTests.Paràmetre(xVisor, "pNúmeroInicial"))
    End Sub

    ' A new withholding whose save failed on a base that is no number is saved once, as one record,
    ' when the base is put right and saved again.
    <Fact>
    Public Sub RetencionsIRPFAltaDesadaDesprésDUnError()
        Dim xDets = Assentament(LaActual.DataInici.AddDays(20), {"623000001", "D", 1000.0, "H-1"},
                                {"410000001", "H", 850.0, "H-1"}, {"475100001", "H", 150.0, "H-1"})
        Dim xF As New frmRetenIRPFEdit With {.mAlta = True, .mClsAssentCap = xDets(2).clsAssentCap, .mClsAssentDet = xDets(2)}
        AddHandler xF.Shown, Sub()
                                 xF.txtRetBase.Text = "mil"
                                 xF.btnDesar_i_Sortir.PerformClick()
                                 xF.txtRetBase.Text = "1000"
                             End Sub
        zAlta(xF, xF.btnDesar_i_Sortir)
        Assert.Single(MsgBoxes.Vistos)
        Assert.Equal(1, CInt(ConsultaActual("Select Count(*) From RetenIRPF")))
        Assert.Equal(1000.0, CDbl(ConsultaActual("Select RetBase From RetenIRPF")))
    End Sub

    ' Arxius > Donacions (model 182): a donation received makes its record with the donor's NIF,
    ' province and key as chosen; Llistats > Donacions summarises that donor on Dona182Resum.rpt.
    <Fact>
    Public Sub DonacionsAltaIResumPerDonant()
        Dim xDets = Assentament(LaActual.DataInici.AddDays(30), {"572000001", "D", 500.0, "D-1"}, {"722000001", "H", 500.0, "D-1"})
        Dim xF As New frmDonacióEdit With {.mAlta = True, .mClsAssentCap = xDets(1).clsAssentCap, .mClsAssentDet = xDets(1)}
        AddHandler xF.Shown, Sub()
                                 xF.txtD182Nif.Text = "12345678Z"
                                 xF.txtD182Nom.Text = "Donant Prova"
                                 xF.comboProvíncies.SelectedIndex = 8
                                 xF.comboClaves.SelectedIndex = 1
                             End Sub
        zAlta(xF, xF.btnDesar_i_Sortir)
        Assert.Equal(New String() {}, MsgBoxes.Vistos)
        Assert.Equal("12345678Z", ConsultaActual("Select D182Nif From Donacions182 Where D182AsdIdDet = ?", xDets(1).AsdIdDet))
        Assert.Equal("08", ConsultaActual("Select D182Província From Donacions182"))
        Assert.Equal("A", ConsultaActual("Select D182Clave From Donacions182"))
        Assert.Equal("D", ConsultaActual("Select AsdTipus From AssentDet Where AsdIdDet = ?", xDets(1).AsdIdDet))

        Modal(Of frmDonacions)(Sub() pbfrmMenúGeneral.mnuArxiusDonacions.PerformClick(),
                               Sub(f) Assert.Equal(1, f.dgv1.Rows.Count))
        pbfrmMenúGeneral.mnuLlistatsDonacions.PerformClick()
        Application.DoEvents()
        Dim xLlistat = ValteRen.My.MyProject.Forms.frmDonacionsLlistat
        xLlistat.optResumPerceptors.Checked = True
        xLlistat.comboNif.SelectedIndex = 1
        xLlistat.btnLlistar.PerformClick()
        Dim xVisor = Application.OpenForms.OfType(Of frmCrViewer).Single()
        xVisor.Close()
        xLlistat.Close()
        Assert.Equal(New String() {}, MsgBoxes.Vistos)
        Assert.Equal("Dona182Resum.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
        Assert.Equal("12345678Z", IvaTests.Paràmetre(xVisor, "pDNI"))
        Assert.Equal("1", IvaTests.Paràmetre(xVisor, "pNúmeroFinal"))
    End Sub

    ' Resum d'operacions amb tercers (model 347), from the VAT registers: two sales to one client
    ' sum up to one row over the minimum; the export writes its header and that client's record,
    ' and the letters go to Carta347Net.rpt for the ticked row.
    <Fact>
    Public Sub Model347CalculaExportaILlistaCartes()
        zDadesFiscals("B12345678", "Client Gran SL", "08001")
        CrearCompte("430000001", "Client Gran SL", "B12345678")
        IvaTests.zFacturaEmesa("F-1", 3000)
        IvaTests.zFacturaEmesa("F-2", 1000)
        Dim xFitxer = Path.Combine(LaActual.CarpetaUbicació, "Exp347.txt")
        Dim xVisor As frmCrViewer = Nothing
        Dim xFiles As Integer
        Modal(Of frmResum347)(Sub() pbfrmMenúGeneral.mnuResum347.PerformClick(),
            Sub(f)
                Activar(f)
                Assert.True(f.optIVA.Checked)
                f.btnContinuar.PerformClick()
                xFiles = f.dgv1.Rows.Count
                TriarFitxer(f.SaveFileDialog1, Path.Combine(LaActual.CarpetaUbicació, "Exp347.txt"))
                f.btnExportar.PerformClick()
                f.btnSelCartaTots.PerformClick()
                Modal(Of frmResum347EditCarta)(Sub() f.btnLlistarCarta.PerformClick(), Sub(c) c.btnDesar_i_Sortir.PerformClick())
                xVisor = Application.OpenForms.OfType(Of frmCrViewer).Single()
                xVisor.Close()
            End Sub)

        Assert.StartsWith("Procés finalitzat", MsgBoxes.Vistos.Single())
        Assert.Contains("Exp347.txt", MsgBoxes.Vistos.Single())
        Assert.Equal(1, xFiles)
        Dim xLínies = File.ReadAllLines(xFitxer)
        Assert.Equal(2, xLínies.Length)
        Assert.StartsWith("13472024", xLínies(0))
        Assert.StartsWith("23472024", xLínies(1))
        Assert.Contains("B12345678", xLínies(1))
        Assert.Contains("CLIENT GRAN SL", xLínies(1))
        Assert.Contains("000000000484000", xLínies(0))
        Assert.Equal("Carta347Net.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
        Assert.Equal("CA", Left(CStr(IvaTests.Paràmetre(xVisor, "pIdioma")), 2))
    End Sub

    ' The letters get their body, with the minimum amount and the year put in, and their farewell,
    ' and the Spanish one its Spanish greeting;
    ' the export's advice on a contact person typed here, which the accounting lacks, reads in full.
    <Fact>
    Public Sub Model347CartesAmbElTextIElComiat()
        zDadesFiscals("B12345678", "Client Gran SL", "08001")
        CrearCompte("430000001", "Client Gran SL", "B12345678")
        IvaTests.zFacturaEmesa("F-1", 4000)
        Dim xVisors As New List(Of frmCrViewer)
        Modal(Of frmResum347)(Sub() pbfrmMenúGeneral.mnuResum347.PerformClick(),
            Sub(f)
                Activar(f)
                f.btnContinuar.PerformClick()
                f.txtPersona.Text = "Anna Puig"
                TriarFitxer(f.SaveFileDialog1, Path.Combine(LaActual.CarpetaUbicació, "Exp347.txt"))
                f.btnExportar.PerformClick()
                f.btnSelCartaTots.PerformClick()
                For Each xIdioma In f.comboIdioma.Items.Cast(Of String).ToList()
                    f.comboIdioma.Text = xIdioma
                    Modal(Of frmResum347EditCarta)(Sub() f.btnLlistarCarta.PerformClick(),
                        Sub(c)
                            Activar(c)
                            c.btnDesar_i_Sortir.PerformClick()
                        End Sub)
                    xVisors.Add(Application.OpenForms.OfType(Of frmCrViewer).Single())
                    xVisors.Last().Close()
                Next
            End Sub)

        Dim xVisor = xVisors(0)
        Assert.Equal("Estimados Sres.", CStr(IvaTests.Paràmetre(xVisors(1), "pSalutació")))
        Assert.DoesNotContain(MsgBoxes.Vistos, Function(m) m.Contains("¿"))
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.Contains("la persona i el telèfon de contacte"))
        Assert.Contains("de l'any 2024 les operacions", CStr(IvaTests.Paràmetre(xVisor, "pText1")))
        Assert.Contains("3.005,06 euros", CStr(IvaTests.Paràmetre(xVisor, "pText1")))
        Assert.EndsWith("Atentament,", CStr(IvaTests.Paràmetre(xVisor, "pComiat")))
    End Sub

    ' A client under the minimum amount (3005,06) is computed and shown, but the export file holds
    ' only its header, with no parties and a zero total.
    <Fact>
    Public Sub Model347NoExportaElsImportsSotaElMínim()
        zDadesFiscals("B12345678", "Client Petit SL", "17001")
        CrearCompte("430000001", "Client Petit SL", "B12345678")
        IvaTests.zFacturaEmesa("F-1", 1000)
        Dim xFiles As Integer
        Modal(Of frmResum347)(Sub() pbfrmMenúGeneral.mnuResum347.PerformClick(),
            Sub(f)
                Activar(f)
                f.btnContinuar.PerformClick()
                xFiles = f.dgv1.Rows.Count
                TriarFitxer(f.SaveFileDialog1, Path.Combine(LaActual.CarpetaUbicació, "Exp347.txt"))
                f.btnExportar.PerformClick()
            End Sub)

        Assert.Equal(1, xFiles)
        Dim xLínies = File.ReadAllLines(Path.Combine(LaActual.CarpetaUbicació, "Exp347.txt"))
        Assert.Equal(1, xLínies.Length)
        Assert.Contains("000000000 000000000000000", xLínies(0))
    End Sub

    ' Editar > Ordenar: a withholding whose entry is gone, so it has no entry date, is renumbered
    ' with the others.
    <Fact>
    Public Sub RetencionsIRPFOrdenarUnaSenseAssentament()
        Dim xR As New clsGWRetenIRPF With {.RetNúmero = 7, .RetNif = "B12345678", .RetNom = "Assessoria Prova"}
        xR.RetId = xR.CrearNouRegistre(LaActual)
        Assert.True(xR.Desar(LaActual))
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Modal(Of frmRetencionsIRPF)(Sub() pbfrmMenúGeneral.mnuArxiusRetenIRPF.PerformClick(),
            Sub(f) Modal(Of frmRetenIRPFOrdenar)(Sub() f.mnuEditarOrdenar.PerformClick(),
                Sub(o)
                    o.txtNúmeroA.Text = "1"
                    o.btnAcceptar.PerformClick()
                End Sub))
        Assert.Equal(1, CInt(ConsultaActual("Select RetNúmero From RetenIRPF")))
    End Sub

    ' Llistats > Retencions IRPF with no withholding yet: the listing opens without an error and
    ' offers "Tots" for perceivers and keys.
    <Fact>
    Public Sub LlistatRetencionsIRPFAmbElRegistreBuit()
        pbfrmMenúGeneral.mnuLlistatsRetencionsIRPF.PerformClick()
        Application.DoEvents()
        Dim xLlistat = ValteRen.My.MyProject.Forms.frmRetenIRPFLlistat
        Dim xNifs = xLlistat.comboNif.Items.Count
        Dim xClaus = xLlistat.comboClaves.Items.Count
        xLlistat.Close()
        Assert.Equal(New String() {}, MsgBoxes.Vistos)
        Assert.Equal(1, xNifs)
        Assert.True(xClaus > 1)
    End Sub

End Class
