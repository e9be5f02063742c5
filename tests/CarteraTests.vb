''' <summary>
''' The client portfolio ("Gestió cartera de clients"), opened from the main menu of an accounting
''' that has the portfolio option, as a user opens its jobs.
''' </summary>
<Collection("Programa")>
Public Class CarteraTests
    Implements IDisposable

    Private ReadOnly mMenú As frmValteRenMenúGeneral
    Private ReadOnly mDialegs As New Dialegs

    Public Sub New()
        mMenú = MenúGeneral()
        NovaComptabilitat()
        LaActual.DesarClau("DadOpCarCli", "True")
        Assert.True(LaActual.Carregar(LaActual.Camí))
        mMenú.zActivarMenú(True)
        CrearCompte("430000001")
        CrearCompte("572000001")
        MsgBoxes.Vigilar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mDialegs.Dispose()
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.MdiParent Is mMenú).ToArray()
            f.Close()
        Next
    End Sub

    ' Factures i efectes > Nou: the new invoice gets one effect for its total, and its card opens;
    ' there the effect is cut to 1000 and a second one of 210 is added.
    <Fact>
    Public Sub FacturaNovaAmbDosEfectes()
        mDialegs.EnObrir(Of frmCCFacturaAlta)(
            Sub(f)
                f.txtFacSerie.Text = "A"
                f.txtFacNúmero.Text = "7"
                f.txtFacClient.Text = "430000001"
                f.txtFacImportTotal.Text = "1210"
                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                f.btnAcceptar.PerformClick()
            End Sub)
        Dim xImports As New Queue(Of String)({"1000", "210"})
        mDialegs.EnObrir(Of frmCCEfecte)(
            Sub(f)
                f.txtCarImport.Text = xImports.Dequeue()
                f.btnDesar_i_Sortir.PerformClick()
            End Sub)
        mDialegs.EnObrir(Of frmCCFacturaFitxa)(
            Sub(f)
                f.btnModificarEfecte.PerformClick()
                f.btnNouEfecte.PerformClick()
                f.btnDesar_i_Sortir.PerformClick()
            End Sub)
        mMenú.mnuCCFacturesIEfectesACobrar.PerformClick()
        Dim xTria = ValteRen.My.MyProject.Forms.frmCCCarteraTria
        Assert.Same(mMenú, xTria.MdiParent)
        xTria.tsbtnNou.PerformClick()

        Assert.Empty(MsgBoxes.Vistos.Where(Function(m) Not m.Contains("sèrie  A  és nova")))
        Assert.Equal(1210.0, CDbl(ConsultaActual("Select FacImportTotal From ccFactures Where FacSerie = ? And FacNúmero = ? And FacClient = ?", "A", 7, "430000001")))
        Assert.Equal("1000|210", String.Join("|", {1, 2}.Select(Function(n) ConsultaActual("Select CarImport From ccCartera Where CarFacturaEfecte = ?", n))))
        Assert.Equal(2, xTria.dgv1.Rows.Count)
    End Sub

    ' Importar els efectes existents: each old VencimCobr row becomes an invoice of series "@"
    ' numbered after the last one, with one effect that keeps the first letter of its situation and
    ' its observations split at 60 characters; the old table is then emptied and the item hidden.
    <Fact>
    Public Sub EfectesAnticsPassenALaCartera()
        Dim xObs = New String("x"c, 60) & "resta"
        For Each xSit In {"cobrat", ""}
            Dim xV As New clsGwVencimCobr
            xV.Buidar()
            xV.VenCobId = xV.CrearNouRegistre(LaActual)
            xV.VenCobData = LaActual.DataInici
            xV.VenCobVenciment = LaActual.DataInici.AddMonths(1)
            xV.VenCobClient = "430000001"
            xV.VenCobImport = 100
            xV.VenCobSituació = xSit
            xV.VenCobObservacions = xObs
            Assert.True(xV.Desar(LaActual))
        Next
        mMenú.zActivarMenú(True)
        Assert.True(mMenú.mnuCCHeretarVencimCobr.Available)
        For Each xResposta In {DialogResult.Yes, DialogResult.OK, DialogResult.OK}
            MsgBoxes.Respostes.Enqueue(xResposta)
        Next
        mMenú.mnuCCHeretarVencimCobr.PerformClick()

        Assert.Contains("S'han traspassat 2 efectes de l'antiga a la nova cartera.", MsgBoxes.Vistos)
        Assert.Equal("1|2", String.Join("|", {1, 2}.Select(Function(n) ConsultaActual("Select FacNúmero From ccFactures Where FacSerie = '@' And FacId = ?", n))))
        Assert.Equal("C", ConsultaActual("Select CarSituació From ccCartera Where CarFactura = 1"))
        Assert.Equal("resta", ConsultaActual("Select CarObservacions2 From ccCartera Where CarFactura = 2"))
        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From VencimCobr")))
        Assert.False(mMenú.mnuCCHeretarVencimCobr.Available)
    End Sub

    Private Shared Sub zBanc()
        CrearCompte("572000001")
        Dim xB As New clsGwBanc With {.BanCodi = "B1", .BanNom = "Banc Prova", .BanCompte = "572000001", .BanCCEntitat = "2100",
            .BanCCOficina = "0418", .BanCCControl = "45", .BanCCCompte = "0200051332", .BanIbanPrefix = "ES91", .BanBIC = "CAIXESBBXXX",
            .BanSufix = "000", .BanIdentificadorSEPA = "ES12000B12345678", .BanDescompte = "520800001", .BanDiposit = "", .BanRiscMaxim = 10000}
        Assert.True(xB.Crear(LaActual))
    End Sub

    ' Xecs > Nou records a cheque of the client, which its listing hands to ccXecs.rpt; Ingrés de xecs
    ' > Nou takes it, picked from the cheques, into a deposit at the bank, whose posting credits the
    ' cheque's cash account, debits the bank's account and marks the cheque collected.
    <Fact>
    Public Sub XecIngressatAlBanc()
        zBanc()
        CrearCompte("570000001")
        Dim xData = LaActual.DataInici.AddDays(40)
        mDialegs.EnObrir(Of frmCCXec)(
            Sub(f)
                f.txtXecClient.Text = "430000001"
                f.txtXecNúmero.Text = "123"
                f.txtXecBanc.Text = "Banc del client"
                f.txtXecImport.Text = "500"
                f.txtXecCaixa.Text = "570000001"
                f.dtpXecDataValor.Value = xData
                f.btnSortir.PerformClick()
            End Sub)
        Dim xVisor As frmCrViewer = Nothing
        mDialegs.EnObrir(Of frmCCXecs)(
            Sub(f)
                If f.mModeTria Then
                    f.dgv1.Rows(0).Selected = True
                    f.btnAcceptar.PerformClick()
                    Return
                End If
                f.btnNou.PerformClick()
                f.btnLlistats.PerformClick()
                xVisor = Application.OpenForms.OfType(Of frmCrViewer).SingleOrDefault()
            End Sub)
        mMenú.mnuCCXecs.PerformClick()
        Assert.Equal(500.0, CDbl(ConsultaActual("Select XecImport From ccXecs Where XecClient = ? And XecNúmero = 123", "430000001")))
        Assert.NotNull(xVisor)
        Assert.Equal("ccXecs.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
        xVisor.Close()

        mDialegs.EnObrir(Of frmBancsTria)(Sub(f) f.btnAcceptar.PerformClick())
        mDialegs.EnObrir(Of frmCCXecsIngressosFitxa)(
            Sub(f)
                f.btnTriaBanc.PerformClick()
                f.dtpIngrCapData.Value = xData
                f.txtIngrCapImport.Text = "500"
                f.btnNouXec.PerformClick()
                f.btnComptabilitzar.PerformClick()
                f.btnDesar_i_Sortir.PerformClick()
            End Sub)
        mDialegs.EnObrir(Of frmCCXecsIngressos)(Sub(f) f.tsbtnNou.PerformClick())
        mMenú.mnuCCXecsIngrés.PerformClick()

        Assert.Contains("Procés finalitzat", MsgBoxes.Vistos)
        Dim xAsc = ConsultaActual("Select IngrCapAscIdCap From ccIngrCap")
        Assert.Equal("570000001 H 500|572000001 D 500", String.Join("|", {1, 2}.Select(Function(n) ConsultaActual(
            "Select AsdCompte & ' ' & AsdDH & ' ' & AsdImport From AssentDet Where AsdIdCap = ? And AsdLínia = ?", xAsc, n))))
        Assert.Equal("C", ConsultaActual("Select XecSituació From ccXecs"))
    End Sub

    ' A cheque taken out of a deposit leaves the stored deposit amount at the cheques that remain.
    <Fact>
    Public Sub XecTretDeLIngresBaixaLImport()
        Dim xIngrés As New clsGwCCXecIngrCap
        xIngrés.Carregar(LaActual, xIngrés.CrearNouRegistre(LaActual))
        Dim xXecs As New Collection
        For Each xImport In {500, 200}
            Dim xXec As New clsGwCCXec With {.XecClient = "430000001", .XecImport = xImport}
            xXec.XecId = xXec.CrearNouRegistre(LaActual)
            Assert.True(xXec.Desar(LaActual))
            xXecs.Add(xXec.XecId)
        Next
        Assert.Equal(2, xIngrés.AfegirXecs(LaActual, xXecs))
        xIngrés.IngrCapImport = 700
        Assert.True(xIngrés.Desar(LaActual))
        mDialegs.EnObrir(Of frmCCXecsIngressosFitxa)(
            Sub(f)
                f.dgv1.CurrentCell = f.dgv1.Rows(1).Cells("IngrDetXec")
                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                f.btnEliminarXec.PerformClick()
            End Sub)
        mDialegs.EnObrir(Of frmCCXecsIngressos)(Sub(f) f.tsbtnEditar.PerformClick())
        mMenú.mnuCCXecsIngrés.PerformClick()

        Assert.Equal(CStr(xXecs(1)), CStr(ConsultaActual("Select Group_Concat(IngrDetXec) From ccIngrDet")))
        Assert.Equal(500.0, CDbl(ConsultaActual("Select IngrCapImport From ccIngrCap")))
    End Sub

    ' An invoice of series "A" of the client with one effect; returns the effect's CarId.
    Private Shared Function zEfecte(xNúmero As Long, xImport As Double, xSituació As String, Optional xDescompte As String = "") As Long
        Dim xF As New clsGwCCFactura
        xF.Buidar()
        xF.ClsComptabilitat = LaActual
        xF.FacSerie = "A" : xF.FacNúmero = xNúmero : xF.FacData = LaActual.DataInici.AddDays(9)
        xF.FacClient = "430000001" : xF.FacImportTotal = xImport : xF.FacAsdIdDet = -1 : xF.FacDescompte = xDescompte
        Assert.True(xF.CrearNovaFactura(LaActual))
        Dim xE As New clsGwCCEfecte
        xE.Buidar()
        xE.ClsFactura = xF
        xE.CarFactura = xF.FacId : xE.CarFacturaEfecte = 1 : xE.CarImport = xImport
        xE.CarVenciment = LaActual.DataInici.AddMonths(2) : xE.CarDataSituació = xE.CarVenciment
        xE.CarSituació = xSituació
        Assert.True(xE.CrearNouEfecte())
        Return xE.CarId
    End Function

    ' Notificació d'impagats: a collected effect, picked among the client's, is marked returned (Z) and
    ' renewed as effect 51 of its invoice, pending again; the entry charges the client back against
    ' the bank.
    <Fact>
    Public Sub EfecteCobratRetornatIRenovat()
        Dim xCarId = zEfecte(7, 300, "C")
        mDialegs.EnObrir(Of frmCCTriaEfecteImpagat)(Sub(f) f.btnAcceptar.PerformClick())
        mDialegs.EnObrir(Of frmCCImpagats)(
            Sub(f)
                f.txtClient.Text = "430000001"
                f.btnTriaEfecte.PerformClick()
                f.txtCaixa.Text = "572000001"
                f.dtpData.Value = LaActual.DataInici.AddMonths(3)
                f.btnAcceptar.PerformClick()
            End Sub)
        mMenú.mnuCCImpagats.PerformClick()

        Assert.Equal({"Ha quedat creat el nou efecte 7 / 51"}, MsgBoxes.Vistos)
        Assert.Equal("Z -1", ConsultaActual("Select CarSituació & ' ' & CarImpagat From ccCartera Where CarId = ?", xCarId))
        Assert.Equal("300 ", ConsultaActual("Select CarImport & ' ' & CarSituació From ccCartera Where CarFacturaEfecte = 51"))
        Assert.Equal("572000001 H 300|430000001 H -300", String.Join("|", {1, 2}.Select(Function(n) ConsultaActual(
            "Select AsdCompte & ' ' & AsdDH & ' ' & AsdImport From AssentDet Where AsdLínia = ?", n))))
    End Sub

    ' An effect in another currency returned the same way: the client line negates the currency
    ' amount as it does the amount, so the entry balances in the currency too.
    <Fact>
    Public Sub EfecteEnDivisaRetornatQuadraEnDivisa()
        Dim xE As New clsGwCCEfecte
        xE.Carregar(LaActual, zEfecte(7, 300, "C"))
        xE.CarImportDivisa = 330
        Assert.True(xE.Desar(LaActual))
        mDialegs.EnObrir(Of frmCCTriaEfecteImpagat)(Sub(f) f.btnAcceptar.PerformClick())
        mDialegs.EnObrir(Of frmCCImpagats)(
            Sub(f)
                f.txtClient.Text = "430000001"
                f.btnTriaEfecte.PerformClick()
                f.txtCaixa.Text = "572000001"
                f.dtpData.Value = LaActual.DataInici.AddMonths(3)
                f.btnAcceptar.PerformClick()
            End Sub)
        mMenú.mnuCCImpagats.PerformClick()

        Assert.Equal("300 330|-300 -330", String.Join("|", {1, 2}.Select(Function(n) ConsultaActual(
            "Select AsdImport & ' ' & AsdImportDivisa From AssentDet Where AsdLínia = ?", n))))
    End Sub

    ' Remeses > Nou at the bank: the remittance takes the portfolio's first effect, exports it as SEPA
    ' 19.14 (CORE) with receipts described by series and number, and is posted if asked; returns the file.
    Private Function zRemesaSepa19(xComptabilitzar As Boolean) As String
        Dim xFitxer = Path.Combine(CarpetaTemporal(), "Remesa.xml")
        mDialegs.EnObrir(Of frmBancsTria)(Sub(f) f.btnAcceptar.PerformClick())
        mDialegs.EnObrir(Of frmCCCarteraTria)(
            Sub(f)
                f.dgv1.Rows(0).Selected = True
                f.btnAcceptar.PerformClick()
            End Sub)
        mDialegs.EnObrir(Of frmCCRemesaDescripcioRebutXml)(
            Sub(f)
                f.opt0.Checked = True
                f.btnAcceptar.PerformClick()
            End Sub)
        ' The save dialog opens in the folder of the last file exported.
        SaveSetting("ValteRen", "Settings", "N19Camí", xFitxer)
        mDialegs.TriarFitxer(xFitxer)
        mDialegs.EnObrir(Of frmCCRemesa)(
            Sub(f)
                f.btnTriaBanc.PerformClick()
                f.dtpRemCapData.Value = LaActual.DataInici.AddMonths(2)
                f.btnNouEfecte.PerformClick()
                f.optSepa19_14XML.Checked = True
                MsgBoxes.Respostes.Enqueue(DialogResult.OK)
                f.btnExportarSepa.PerformClick()
                If xComptabilitzar Then
                    MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                    f.btnComptabilitzar.PerformClick()
                End If
                f.btnDesar_i_Sortir.PerformClick()
            End Sub)
        mDialegs.EnObrir(Of frmCCRemeses)(Sub(f) f.tsbtnNou.PerformClick())
        mMenú.mnuCCRemesesRebutsCobrament.PerformClick()
        Return xFitxer
    End Function

    ' Remeses > Nou: a remittance at the bank takes a pending effect picked from the portfolio and
    ' exports it as a SEPA 19.14 (CORE) XML direct debit; posting it collects the effect.
    <Fact>
    Public Sub RemesaExportadaASepa19()
        zBanc()
        Dim xCarId = zEfecte(7, 300, "")
        Dim xE As New clsGwCCEfecte
        xE.Carregar(LaActual, xCarId)
        xE.CarCCBanc = "21000418450200051332" : xE.CarIbanPrefix = "ES91" : xE.CarBic = "CAIXESBBXXX"
        Assert.True(xE.Desar(LaActual))

        Dim xXml = File.ReadAllText(zRemesaSepa19(True))
        Assert.Equal(2, Split(xXml, "<IBAN>ES9121000418450200051332</IBAN>").Length - 1)
        Assert.Contains("<InstdAmt Ccy=""EUR"">300.00</InstdAmt>", xXml)
        Assert.Contains("<LclInstrm>" & vbCrLf & "          <Cd>CORE</Cd>", xXml)
        Assert.Contains("<ReqdColltnDt>2024-03-01</ReqdColltnDt>", xXml)
        Assert.Contains("<BIC>CAIXESBBXXX</BIC>" & vbCrLf & "          </FinInstnId>" & vbCrLf & "        </DbtrAgt>", xXml)
        Assert.Contains("<Ustrd>FACTURA NUM. A 7 / 1</Ustrd>", xXml)
        Assert.Equal("C", ConsultaActual("Select CarSituació From ccCartera Where CarId = ?", xCarId))
        Assert.NotEqual(0, CInt(ConsultaActual("Select RemCapAscIdCap From ccRemCap")))
    End Sub

    ' Exportar SEPA of a remittance whose effect's invoice has a null series (as older files hold it),
    ' described by series and number, stops with an error box; the file it was writing is released.
    <Fact>
    Public Sub RemesaSepaFallidaAlliberaElFitxer()
        zBanc()
        Dim xE As New clsGwCCEfecte
        xE.Carregar(LaActual, zEfecte(7, 300, ""))
        xE.CarCCBanc = "21000418450200051332" : xE.CarIbanPrefix = "ES91"
        Assert.True(xE.Desar(LaActual))
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexió), Common.DbConnection), xCmd = xConn.CreateCommand()
            xConn.Open()
            xCmd.CommandText = "Update ccFactures Set FacSerie = Null"
            xCmd.ExecuteNonQuery()
        End Using
        Dim xFitxer = zRemesaSepa19(False)

        Assert.Contains(MsgBoxes.Vistos, Function(m) m.Contains("btnExportarSepa_Click"))
        File.Open(xFitxer, FileMode.Open).Dispose()
    End Sub

    ' An effect picked again for the remittance that already holds it is not added a second time.
    <Fact>
    Public Sub EfecteJaRemesatNoEsTornaAAfegir()
        Dim xCarId = zEfecte(7, 300, "")
        mDialegs.EnObrir(Of frmCCCarteraTria)(
            Sub(f)
                f.dgv1.Rows(0).Selected = True
                f.btnAcceptar.PerformClick()
            End Sub)
        mDialegs.EnObrir(Of frmCCRemesa)(
            Sub(f)
                f.dtpRemCapData.Value = LaActual.DataInici.AddMonths(2)
                f.btnNouEfecte.PerformClick()
                f.btnNouEfecte.PerformClick()
                f.btnDesar_i_Sortir.PerformClick()
            End Sub)
        mDialegs.EnObrir(Of frmCCRemeses)(Sub(f) f.tsbtnNou.PerformClick())
        mMenú.mnuCCRemesesRebutsCobrament.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(CStr(xCarId), CStr(ConsultaActual("Select Group_Concat(RemDetEfecte) From ccRemDet")))
        Assert.Equal(300.0, CDbl(ConsultaActual("Select RemCapImport From ccRemCap")))
    End Sub

    ' A remittance whose description is changed on its card, closed without saving: the close warns
    ' of the pending change, and Yes saves it.
    <Fact>
    Public Sub RemesaAmbCanvisPendentsAvisaEnTancar()
        Dim xRem As New clsGWCCRemesa
        xRem.Carregar(LaActual, xRem.CrearNouRegistre(LaActual))
        xRem.RemCapData = LaActual.DataInici.AddMonths(2)
        Assert.True(xRem.Desar(LaActual))
        mDialegs.EnObrir(Of frmCCRemesa)(
            Sub(f)
                f.txtRemCapDescripció.Text = "Rebuts de març"
                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                f.Close()
            End Sub)
        mDialegs.EnObrir(Of frmCCRemeses)(Sub(f) f.tsbtnEditar.PerformClick())
        mMenú.mnuCCRemesesRebutsCobrament.PerformClick()

        Assert.Contains(MsgBoxes.Vistos, Function(m) m.Contains("Rebuts de març"))
        Assert.Equal("Rebuts de març", ConsultaActual("Select RemCapDescripció From ccRemCap"))
    End Sub

    ' An accounting with cost centres whose bank account asks for one: the default centre typed in
    ' its settings, 99, is not among its centres, so the bank line of a posting fails. The remittance
    ' at the bank holds two effects due a month apart; its card opens from the list and xFer acts on
    ' it after the first posting, which the user cancels.
    Private Sub zRemesaCancelada(xFer As Action(Of frmCCRemesa))
        NovaComptabilitat(xOpcions:=AddressOf AmbCostos)
        LaActual.DesarClau("DadOpCarCli", "True")
        LaActual.DesarClau("DadCentreCost", "99")
        Assert.True(LaActual.Carregar(LaActual.Camí))
        mMenú.zActivarMenú(True)
        CrearCompte("430000001")
        zBanc()
        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, "572000001")
        xC.ComCostos = True
        Assert.True(xC.Desar(xC.ComCodi))
        Dim xE As New clsGwCCEfecte
        xE.Carregar(LaActual, zEfecte(8, 50, ""))
        xE.CarVenciment = LaActual.DataInici.AddMonths(3)
        Assert.True(xE.Desar(LaActual))
        Dim xRem As New clsGWCCRemesa
        xRem.Carregar(LaActual, xRem.CrearNouRegistre(LaActual))
        xRem.RemCapBanc = "B1" : xRem.RemCapCaixa = "572000001" : xRem.RemCapData = LaActual.DataInici.AddMonths(2)
        Assert.True(xRem.Desar(LaActual))
        Assert.Equal(2, xRem.AfegirEfectes(LaActual, New Collection From {zEfecte(7, 300, ""), xE.CarId}))
        mDialegs.EnObrir(Of frmCCRemesa)(
            Sub(f)
                ' The centre's notice, Yes to the two entries, the error of the bank line, and Yes
                ' to cancelling.
                For i = 1 To 4
                    MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                Next
                f.btnComptabilitzar.PerformClick()
                xFer(f)
            End Sub)
        mDialegs.EnObrir(Of frmCCRemeses)(Sub(f) f.tsbtnEditar.PerformClick())
        mMenú.mnuCCRemesesRebutsCobrament.PerformClick()
    End Sub

    ' Cancelled at the first due date, the posting makes no entry for the later one.
    <Fact>
    Public Sub RemesaCanceladaNoFaAssentamentsDeLesDatesSeguents()
        zRemesaCancelada(Sub(f)
                         End Sub)

        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From AssentDet Where AsdControl = ?", "A/8")))
        Assert.Equal(0.0, CDbl(ConsultaActual("Select RemCapAscIdCap From ccRemCap")))
    End Sub

    ' Cancelled at the first due date, the entry begun for it (its client line, added into the chart)
    ' is undone and its effect stays pending, as the unposted remittance says.
    <Fact>
    Public Sub RemesaCanceladaNoDeixaAssentamentAMigFer()
        zRemesaCancelada(Sub(f)
                         End Sub)

        Assert.Equal("0 0", ConsultaActual("Select (Select Count(*) From AssentCap) & ' ' & (Select Count(*) From AssentDet)"))
        Assert.Equal("0 0", ConsultaActual("Select ComHaver13 & ' ' & ComDeure13 From Comptes Where ComCodi = ?", "430000001"))
        Assert.Equal("0 0", ConsultaActual("Select ComHaver13 & ' ' & ComDeure13 From Comptes Where ComCodi = ?", "572000001"))
        Assert.Equal("|", String.Join("|", {7, 8}.Select(Function(n) ConsultaActual("Select CarSituació From ccCartera Inner Join ccFactures On CarFactura = FacId Where FacNúmero = ?", n) & "")))
    End Sub

    ' Cancelled once, the posting is run again on the same card once the centre exists: both due
    ' dates are posted with their bank lines and the remittance is marked posted.
    <Fact>
    Public Sub RemesaComptabilitzadaDespresDUnCancelament()
        zRemesaCancelada(Sub(f)
                             Assert.True(New clsGwCentreCost With {.ClsComptabilitat = LaActual, .CenCodi = "99", .CenDescripció = "General"}.Crear())
                             For i = 1 To 2
                                 MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                             Next
                             f.btnComptabilitzar.PerformClick()
                         End Sub)

        Assert.Equal("Procés finalitzat", MsgBoxes.Vistos.Last())
        Assert.NotEqual(0.0, CDbl(ConsultaActual("Select RemCapAscIdCap From ccRemCap")))
        Assert.Equal("572000001 D 300|572000001 D 50", ConsultaActual("Select Group_Concat(AsdCompte & ' ' & AsdDH & ' ' & AsdImport, '|') From AssentDet Where AsdCompte = ?", "572000001"))
        Assert.Equal("C|C", String.Join("|", {7, 8}.Select(Function(n) ConsultaActual("Select CarSituació From ccCartera Inner Join ccFactures On CarFactura = FacId Where FacNúmero = ?", n))))
    End Sub

    ' Llistat de remeses al cobrament: the list offers the remittances' number range and banks, and
    ' hands the chosen ones to ccRemeses.rpt.
    <Fact>
    Public Sub LlistatDeRemesesObreElVisor()
        zBanc()
        For i = 1 To 2
            Dim xRem As New clsGWCCRemesa
            xRem.Carregar(LaActual, xRem.CrearNouRegistre(LaActual))
            xRem.RemCapBanc = "B1"
            Assert.True(xRem.Desar(LaActual))
        Next
        mMenú.mnuLlistatsccLlistatRemeses.PerformClick()
        Dim xLlistat = ValteRen.My.MyProject.Forms.frmCCLlistatRemeses
        Assert.Equal("1|2", xLlistat.txtRemA.Text & "|" & xLlistat.txtRemZ.Text)
        xLlistat.comboBanc.SelectedIndex = 1
        xLlistat.btnLlistar.PerformClick()
        Dim xVisor = Application.OpenForms.OfType(Of frmCrViewer).Single()
        Try
            Assert.Empty(MsgBoxes.Vistos)
            Assert.Equal("ccRemeses.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
            Assert.Equal("B1|1|2", String.Join("|", {"pBanc", "pRemesaA", "pRemesaZ"}.Select(Function(p) CType(xVisor.mCryRpt.DataDefinition.ParameterFields.Single(Function(x) x.Name = p).CurrentValues(0), CrystalDecisions.Shared.ParameterDiscreteValue).Value)))
        Finally
            xVisor.Close()
        End Try
    End Sub

    ' Llistats > the filtered listing, from the portfolio: the series and observations that filter the
    ' grid narrow ccCartera.rpt too, through its selection formula.
    <Fact>
    Public Sub LlistatDeCarteraFiltratPerSèrieIObservacions()
        zEfecte(7, 100, "")
        mMenú.mnuCCFacturesIEfectesACobrar.PerformClick()
        Dim xTria = ValteRen.My.MyProject.Forms.frmCCCarteraTria
        xTria.comboSèrie.SelectedIndex = 1
        xTria.txtObservacionsFiltre.Text = "urgent"
        xTria.mnuLlistats1.PerformClick()
        Dim xVisor = Application.OpenForms.OfType(Of frmCrViewer).Single()
        Try
            Assert.Empty(MsgBoxes.Vistos)
            Assert.Equal("ccCartera.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
            Assert.Equal("({ccFactures.FacSerie} = ""A"") And {ccCartera.CarObservacions} like ""*urgent*""", xVisor.mCryRpt.DataDefinition.RecordSelectionFormula)
        Finally
            xVisor.Close()
        End Try
    End Sub

    ' Quadre de la cartera, from the portfolio's Llistats menu: a discounted effect whose invoice names
    ' no discount account has no balance to match, and the check still reaches ccQuadreCartera.rpt.
    <Fact>
    Public Sub QuadreDeCarteraAmbDescomptatSenseCompte()
        zEfecte(8, 50, "D")
        Dim xVisor As frmCrViewer = Nothing
        mDialegs.EnObrir(Of frmCCQuadreCartera)(
            Sub(f)
                f.btnLlistar.PerformClick()
                xVisor = Application.OpenForms.OfType(Of frmCrViewer).SingleOrDefault()
            End Sub)
        mMenú.mnuCCFacturesIEfectesACobrar.PerformClick()
        ValteRen.My.MyProject.Forms.frmCCCarteraTria.mnuLlistats4.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.NotNull(xVisor)
        Assert.Equal("ccQuadreCartera.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
        xVisor.Close()
    End Sub

    ' Baixa per cobrament d'efectes descomptats: discounted effects due by the date are listed; the one
    ' whose invoice names no discount account is skipped with a warning, the other is posted against
    ' the remittance's discount account and marked collected.
    <Fact>
    Public Sub EfecteDescomptatDonatDeBaixa()
        CrearCompte("431100001")
        CrearCompte("520800001")
        Dim xBo = zEfecte(7, 300, "D", "431100001")
        Dim xSense = zEfecte(8, 50, "D")
        Dim xRem As New clsGwCCDescompte
        xRem.Carregar(LaActual, xRem.CrearNouRegistre(LaActual))
        xRem.DescCapDescompte = "520800001"
        Assert.True(xRem.Desar(LaActual))
        Dim xCol As New Collection From {xBo, xSense}
        Assert.Equal(2, xRem.AfegirEfectes(LaActual, xCol))
        mDialegs.EnObrir(Of frmCCBaixaCobramentDescomptats)(
            Sub(f)
                f.dtpData.Value = LaActual.DataInici.AddMonths(3)
                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                MsgBoxes.Respostes.Enqueue(DialogResult.OK)
                f.btnCobrar.PerformClick()
            End Sub)
        mMenú.mnuCCBaixaCobramentDescomptats.PerformClick()

        Assert.Contains(MsgBoxes.Vistos, Function(m) m.StartsWith("A la factura A/8, no hi figura o és incorrecte el compte de Descompte"))
        Assert.Equal("431100001 H 300|520800001 D 300", String.Join("|", {1, 2}.Select(Function(n) ConsultaActual(
            "Select AsdCompte & ' ' & AsdDH & ' ' & AsdImport From AssentDet Where AsdLínia = ?", n))))
        Assert.Equal("C|D", ConsultaActual("Select CarSituació From ccCartera Where CarId = ?", xBo) & "|" & ConsultaActual("Select CarSituació From ccCartera Where CarId = ?", xSense))
    End Sub

    ' A discounted effect that is in no remittance is skipped with a warning, and the run goes on
    ' to the next one.
    <Fact>
    Public Sub EfecteDescomptatSenseRemesaNoAturaLaBaixa()
        CrearCompte("431100001")
        CrearCompte("520800001")
        Dim xSense = zEfecte(7, 50, "D", "431100001")
        Dim xBo = zEfecte(8, 300, "D", "431100001")
        Dim xRem As New clsGwCCDescompte
        xRem.Carregar(LaActual, xRem.CrearNouRegistre(LaActual))
        xRem.DescCapDescompte = "520800001"
        Assert.True(xRem.Desar(LaActual))
        Assert.Equal(1, xRem.AfegirEfectes(LaActual, New Collection From {xBo}))
        mDialegs.EnObrir(Of frmCCBaixaCobramentDescomptats)(
            Sub(f)
                f.dtpData.Value = LaActual.DataInici.AddMonths(3)
                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                MsgBoxes.Respostes.Enqueue(DialogResult.OK)
                f.btnCobrar.PerformClick()
            End Sub)
        mMenú.mnuCCBaixaCobramentDescomptats.PerformClick()

        Assert.Contains(MsgBoxes.Vistos, Function(m) m.StartsWith("A l'efecte A/7, no hi figura o és incorrecte el compte de Descompte"))
        Assert.Equal("D|C", ConsultaActual("Select CarSituació From ccCartera Where CarId = ?", xSense) & "|" & ConsultaActual("Select CarSituació From ccCartera Where CarId = ?", xBo))
    End Sub

    ' Eliminació d'elements antics: an invoice before the date whose effects were all settled before
    ' it goes; one with a pending effect stays.
    <Fact>
    Public Sub FacturesAntiguesEliminades()
        zEfecte(7, 300, "C")
        zEfecte(8, 50, "")
        Dim xData = LaActual.DataInici.AddMonths(4)
        mDialegs.EnObrir(Of frmCCEliminacióAntics)(
            Sub(f)
                f.dtpDataEliminació.Value = xData
                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                f.btnAcceptar.PerformClick()
            End Sub)
        mMenú.mnuCCEliminacióAntics.PerformClick()

        Assert.Equal("Procés finalitzat", MsgBoxes.Vistos.Last())
        Assert.Equal("8", CStr(ConsultaActual("Select Group_Concat(FacNúmero) From ccFactures")))
    End Sub

    ' An invoice whose effect was grouped (@) on the date itself is kept.
    <Fact>
    Public Sub FacturaAmbEfecteAgrupatALaDataEsQueda()
        zEfecte(7, 300, "@")
        mDialegs.EnObrir(Of frmCCEliminacióAntics)(
            Sub(f)
                f.dtpDataEliminació.Value = LaActual.DataInici.AddMonths(2)
                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                f.btnAcceptar.PerformClick()
            End Sub)
        mMenú.mnuCCEliminacióAntics.PerformClick()

        Assert.Equal("Procés finalitzat", MsgBoxes.Vistos.Last())
        Assert.Equal(1, CInt(ConsultaActual("Select Count(*) From ccFactures")))
    End Sub

    ' Exportació d'efectes de cartera: the effects of the chosen situation go to a workbook, one row
    ' each under the headings.
    <Fact>
    Public Sub EfectesExportatsAExcel()
        zEfecte(7, 300, "C")
        zEfecte(8, 50, "")
        Dim xFitxer = Path.Combine(CarpetaTemporal(), "Efectes.xls")
        mDialegs.TriarFitxer(xFitxer)
        mDialegs.EnObrir(Of frmCCExportarEfectesCartera)(
            Sub(f)
                f.comboSituació.SelectedIndex = f.comboSituació.Items.IndexOf(f.comboSituació.Items.Cast(Of String).First(Function(x) x.StartsWith("C ")))
                f.SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(xFitxer)
                MsgBoxes.Respostes.Enqueue(DialogResult.No)
                f.btnGenerarExcel.PerformClick()
            End Sub)
        mMenú.mnuCCExportacióEfectes.PerformClick()

        Assert.Equal({"Voleu visualitzar el document excel creat ?"}, MsgBoxes.Vistos)
        Using xLlibre As New ClosedXML.Excel.XLWorkbook(New MemoryStream(File.ReadAllBytes(xFitxer)))
            Dim xFull = xLlibre.Worksheet(1)
            Assert.Equal("Fusteria Prova SL", xFull.Cell(1, 7).GetString())
            Assert.Equal("Serie", xFull.Cell(2, 1).GetString())
            Assert.Equal("A|7|300|C", String.Join("|", {1, 2, 8, 9}.Select(Function(c) xFull.Cell(3, c).GetString())))
            Assert.True(xFull.Cell(4, 1).IsEmpty())
        End Using
    End Sub

    ' Traspassar la cartera a un nou exercici: the portfolio goes to the next year's accounting, which
    ' awaits it (P), and the current one is marked transferred (T); from then on its portfolio menu
    ' asks once before letting the user in.
    <Fact>
    Public Sub CarteraTraspassadaAlNouExercici()
        zBanc()
        zEfecte(7, 300, "")
        Dim xActual = LaActual.Camí
        Dim xNova = NovaComptabilitat(xAny:=2025)
        LaActual.DesarClau("DadOpCarCli", "True")
        LaActual.DesarClau("DadCarCliSituació", "P")
        Assert.True(LaActual.Carregar(xActual))
        mMenú.zActivarMenú(True)
        mDialegs.TriarFitxer(xNova)
        mDialegs.EnObrir(Of frmCCTraspassarCarteraExercici)(
            Sub(f)
                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                f.btnExplorar.PerformClick()
            End Sub)
        mDialegs.EnObrir(Of frmCCAgents)(Sub(f) f.btnSortir.PerformClick())
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        mMenú.mnuCCTraspassarCarteraExercici.PerformClick()

        Assert.Equal("Procés finalitzat", MsgBoxes.Vistos.Last())
        Assert.Equal("T", LaActual.CarCliSituació)
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        mMenú.mnuCCAgentsComercials.PerformClick()
        mMenú.mnuCCAgentsComercials.PerformClick()
        Assert.Equal({"La Cartera d'aquesta comptabilitat ja ha estat TANCADA." & vbCrLf & "Segur que hi voleu accedir ?"}, MsgBoxes.Vistos)
        Assert.True(LaActual.Carregar(xNova))
        Assert.Equal("", LaActual.CarCliSituació)
        Assert.Equal("A 7 300", ConsultaActual("Select FacSerie & ' ' & FacNúmero & ' ' & CarImport From ccFactures Inner Join ccCartera On CarFactura = FacId"))
        Assert.Equal("Banc Prova", ConsultaActual("Select BanNom From ccBancs"))
    End Sub

End Class
