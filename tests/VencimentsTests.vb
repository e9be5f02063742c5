''' <summary>
''' Due dates and payments: receivables, payables and SEPA transfers, opened from the
''' main menu on an accounting the program created with both due-date modules.
''' </summary>
<Collection("Programa")>
Public Class VencimentsTests
    Implements IDisposable
    ''' <summary>
    ''' Saved when the instance is built so that Dispose can put back whatever culture the thread
    ''' had before the constructor switched it to ca-ES.
    ''' </summary>
    Private ReadOnly mCultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    ''' <summary>
    ''' Each test gets a fresh instance and so a fresh accounting; every test below relies on the
    ''' client and supplier due-date modules that the options set here switch on.
    ''' </summary>
    Public Sub New()
        MenúGeneral()
        NovaComptabilitat(xOpcions:=Sub(f)
                                        f.chkVenCli.Checked = True
                                        f.chkVenPro.Checked = True
                                    End Sub)
        ' Dates typed as text below, such as "15/03/2024", parse as day/month only under a
        ' day-first culture like this one. Amounts are also shown with comma decimals, as in
        ' "1.234,56 €" and "110,00".
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ca-ES")
        MsgBoxes.Vigilar()
    End Sub

    ''' <summary>
    ''' Restores the culture captured in mCultura, so ca-ES does not leak into tests of other
    ''' classes run on the same thread.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = mCultura
    End Sub

    ' Arxius > Efectes a Cobrar: a new effect of a client, filled in on its card, is split in two
    ' due dates; the listing (relation) hands the viewer the client and the date range.
    <Fact>
    Public Sub EfectesACobrarNouFraccionatILlistat()
        CrearCompte("430000001", "Client Prova")
        ' Assigned inside the listing callback and read after every form has closed, so the report
        ' file name and parameters can be checked once the viewer is gone.
        Dim xVisor As frmCrViewer = Nothing
        Modal(Of frmVencimCobr)(Sub() pbfrmMenúGeneral.mnuArxiusVencimCobr.PerformClick(),
            Sub(f)
                ' Fills in the client code before the card is opened, so the new effect belongs to
                ' 430000001.
                f.txtCodi.Text = "430000001"
                Modal(Of frmVencimCobrFitxa)(Sub() f.mnuEditarNou.PerformClick(),
                    Sub(c)
                        c.txtVenCobImport.Text = "1000"
                        c.txtVenCobVenciment.Text = "15/03/2024"
                        c.txtVenCobControl.Text = "F-10"
                        c.btnSortir.PerformClick()
                    End Sub)
                ' After the card closes the list holds exactly the one new effect, which is the
                ' row that Fraccionar then splits.
                Assert.Equal(1, f.dgv1.Rows.Count)
                Modal(Of frmVencimCobrFraccionar)(Sub() f.mnuFraccionar.PerformClick(),
                    Sub(c)
                        ' The parts add up to the effect's amount, 600 + 400 = 1000, so the split
                        ' is accepted.
                        c.txtImport1.Text = "600" : c.txtVenciment1.Text = "15/03/2024"
                        c.txtImport2.Text = "400" : c.txtVenciment2.Text = "15/04/2024"
                        c.btnAcceptar.PerformClick()
                    End Sub)
                Assert.Equal(2, f.dgv1.Rows.Count)
                Modal(Of frmVencimCobrLlistat)(Sub() f.mnuLlistats.PerformClick(),
                    Sub(l)
                        l.optRelació.Checked = True
                        l.btnLlistar.PerformClick()
                        ' Single() fails the test unless exactly one viewer is open. It is closed
                        ' at once so that it does not remain among the open forms for later tests.
                        xVisor = Application.OpenForms.OfType(Of frmCrViewer).Single()
                        xVisor.Close()
                    End Sub)
            End Sub)

        Assert.Equal({"Procés finalitzat"}, MsgBoxes.Vistos)
        ' VB date literals are month/day/year, so #3/15/2024# is the "15/03/2024" typed above.
        Assert.Equal(600.0, CDbl(ConsultaActual("Select VenCobImport From VencimCobr Where VenCobVenciment = ?", #3/15/2024#)))
        Assert.Equal(400.0, CDbl(ConsultaActual("Select VenCobImport From VencimCobr Where VenCobVenciment = ?", #4/15/2024#)))
        ' Both parts keep the client and the control reference of the effect they were split from.
        Assert.Equal(2, CInt(ConsultaActual("Select Count(*) From VencimCobr Where VenCobClient = ? And VenCobControl = ?", "430000001", "F-10")))
        Assert.Equal("CobrRelac.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
        Assert.Equal("430000001", IvaTests.Paràmetre(xVisor, "pCompte"))
        Assert.Equal("*TOTS*", IvaTests.Paràmetre(xVisor, "pBanc"))
    End Sub

    ' Fraccionar refuses parts that do not add up to the effect's amount, and changes nothing.
    <Fact>
    Public Sub EfecteACobrarNoEsFraccionaSiLesPartsNoSumen()
        CrearCompte("430000001", "Client Prova")
        ' Builds the effect directly rather than through the card. CrearNouRegistre supplies the
        ' id that Desar then writes the field values under.
        Dim xV As New clsGwVencimCobr
        xV.Buidar()
        xV.VenCobId = xV.CrearNouRegistre(LaActual)
        xV.VenCobClient = "430000001" : xV.VenCobImport = 1000 : xV.VenCobVenciment = #3/15/2024# : xV.VenCobData = #1/15/2024#
        xV.Desar(LaActual)
        Modal(Of frmVencimCobr)(Sub() pbfrmMenúGeneral.mnuArxiusVencimCobr.PerformClick(),
            Sub(f)
                ' Makes the only row current, so Fraccionar acts on the effect just stored.
                f.dgv1.CurrentCell = f.dgv1.Rows(0).Cells("VenCobId")
                Modal(Of frmVencimCobrFraccionar)(Sub() f.mnuFraccionar.PerformClick(),
                    Sub(c)
                        c.txtImport1.Text = "600" : c.txtVenciment1.Text = "15/03/2024"
                        ' The parts make 600 + 300 = 900, which falls short of the 1000 of the
                        ' effect, so the check refuses them.
                        c.txtImport2.Text = "300" : c.txtVenciment2.Text = "15/04/2024"
                        c.btnAcceptar.PerformClick()
                    End Sub)
            End Sub)

        Assert.StartsWith("Els imports fraccionats no sumen com l'import original:", MsgBoxes.Vistos.Single())
        ' One row still holding 1000 shows that nothing was written or removed after the refusal.
        Assert.Equal(1, CInt(ConsultaActual("Select Count(*) From VencimCobr")))
        Assert.Equal(1000.0, CDbl(ConsultaActual("Select VenCobImport From VencimCobr")))
    End Sub

    ' Part 1 left at zero with no due date: parts 2 and 3 take the whole amount, which is then
    ' counted once.
    <Fact>
    Public Sub EfecteACobrarFraccionatSenseLaPrimeraPart()
        CrearCompte("430000001", "Client Prova")
        Dim xV As New clsGwVencimCobr
        xV.Buidar()
        xV.VenCobId = xV.CrearNouRegistre(LaActual)
        xV.VenCobClient = "430000001" : xV.VenCobImport = 1000 : xV.VenCobVenciment = #3/15/2024# : xV.VenCobData = #1/15/2024#
        xV.Desar(LaActual)
        Modal(Of frmVencimCobr)(Sub() pbfrmMenúGeneral.mnuArxiusVencimCobr.PerformClick(),
            Sub(f)
                f.dgv1.CurrentCell = f.dgv1.Rows(0).Cells("VenCobId")
                Modal(Of frmVencimCobrFraccionar)(Sub() f.mnuFraccionar.PerformClick(),
                    Sub(c)
                        ' The first part is left empty, with zero and no date. The parts that are
                        ' filled in, 600 + 400, still make the original 1000.
                        c.txtImport1.Text = "0" : c.txtVenciment1.Text = ""
                        c.txtImport2.Text = "600" : c.txtVenciment2.Text = "15/04/2024"
                        c.txtImport3.Text = "400" : c.txtVenciment3.Text = "15/05/2024"
                        c.btnAcceptar.PerformClick()
                    End Sub)
            End Sub)

        Assert.Equal({"Procés finalitzat"}, MsgBoxes.Vistos)
        ' A sum of 1000 rather than 2000 shows that the two parts replace the original effect
        ' instead of sitting beside it.
        Assert.Equal(1000.0, CDbl(ConsultaActual("Select Sum(VenCobImport) From VencimCobr")))
    End Sub

    ' Llistats > Comprovació de saldos: a bill whose client has no account is still listed.
    <Fact>
    Public Sub ComprovacióDeSaldosAmbUnClientSenseCompte()
        Dim xV As New clsGwVencimCobr
        xV.Buidar()
        xV.VenCobId = xV.CrearNouRegistre(LaActual)
        ' No CrearCompte call is made in this test, so client 430000009 has no account in the
        ' chart.
        xV.VenCobClient = "430000009" : xV.VenCobImport = 100 : xV.VenCobVenciment = #3/15/2024# : xV.VenCobData = #1/15/2024#
        xV.Desar(LaActual)
        Dim xVisor As frmCrViewer = Nothing
        Modal(Of frmVencimCobr)(Sub() pbfrmMenúGeneral.mnuArxiusVencimCobr.PerformClick(),
            Sub(f)
                Modal(Of frmVencimCobrLlistat)(Sub() f.mnuLlistats.PerformClick(),
                    Sub(l)
                        l.optComprovacióSaldos.Checked = True
                        Modal(Of frmVencimCobrQuadre)(Sub() l.btnLlistar.PerformClick(),
                            Sub(q)
                                q.btnLlistar.PerformClick()
                                ' SingleOrDefault is used because a viewer that failed to open
                                ' would leave xVisor as Nothing. The file name check at the end
                                ' then fails there instead of failing here.
                                xVisor = Application.OpenForms.OfType(Of frmCrViewer).SingleOrDefault()
                                xVisor?.Close()
                            End Sub)
                    End Sub)
            End Sub)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("ccQuadreCartera.rpt", Path.GetFileName(xVisor?.mCryRpt.FileName))
    End Sub

    ' Arxius > Efectes a Pagar > Manteniment: a supplier's effect made on its card is paid from the
    ' bank (frmVencimPagaPaga2: one entry, effect left as 'PG', the card's direct debit chosen as
    ' the kind of payment); the listing goes to PagaRelac.rpt.
    <Fact>
    Public Sub EfectesAPagarNouPagatILlistat()
        CrearCompte("400000001", "Proveïdor Prova")
        CrearCompte("572000001", "Banc Prova")
        ' Program-wide last payment date, set to the effect's due date. The entry checked at the
        ' end carries 20/02/2024.
        pbUltimaDataPagament = "20/02/2024"
        Dim xVisor As frmCrViewer = Nothing
        Modal(Of frmVencimPaga)(Sub() pbfrmMenúGeneral.mnuArxiusVencimPagaManteniment.PerformClick(),
            Sub(f)
                f.txtCodi.Text = "400000001"
                Modal(Of frmVencimPagaFitxa)(Sub() f.mnuEditarNou.PerformClick(),
                    Sub(c)
                        c.txtVenPagImport.Text = "242"
                        c.txtVenPagVenciment.Text = "20/02/2024"
                        c.txtVenPagControl.Text = "P-1"
                        ' The first kind of payment on the list is the one stored as 'GI' by the
                        ' VenPagFormaPaga check below.
                        c.comboForPag.SelectedIndex = 0
                        c.btnSortir.PerformClick()
                    End Sub)
                ' Selects the new effect so that Pagament pays it.
                f.dgv1.Rows(0).Selected = True
                ' The payment dialog opens only after the bank account has been picked in
                ' frmComptesTria. The last argument is a condition on the dialog, here that its
                ' bank field has been filled.
                Modal(Of frmVencimPagaPaga2)(
                    Sub() Modal(Of frmComptesTria)(Sub() f.mnuPagament.PerformClick(),
                        Sub(t)
                            t.TreeView1.SelectedNode = t.TreeView1.Nodes.Find("572000001", True).Single()
                            t.btnAcceptar.PerformClick()
                        End Sub),
                    Sub(p)
                        Assert.True(p.optRebut.Checked)
                        ' Queued before Acceptar so that the confirmation message asserted at the
                        ' end is answered Yes.
                        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                        p.btnAcceptar.PerformClick()
                    End Sub,
                    Function(p) p.txtBanc.Text <> "")
                Modal(Of frmVencimPagaLlistat)(Sub() f.mnuLlistats.PerformClick(),
                    Sub(l)
                        l.optRelació.Checked = True
                        l.btnLlistar.PerformClick()
                        xVisor = Application.OpenForms.OfType(Of frmCrViewer).Single()
                        xVisor.Close()
                    End Sub)
            End Sub)

        Assert.Equal({"Voleu generar l'assentament i deixar l'efecte a pagar en situació 'PG' ? "}, MsgBoxes.Vistos)
        Assert.Equal("PG", ConsultaActual("Select VenPagSituació From VencimPaga Where VenPagControl = ?", "P-1"))
        Assert.Equal("GI", ConsultaActual("Select VenPagFormaPaga From VencimPaga"))
        ' The debit of 242 to the supplier and the credit of 242 to the bank below it balance the
        ' single entry.
        Assert.Equal(242.0, CDbl(ConsultaActual("Select Sum(AsdImport) From AssentDet Where AsdCompte = ? And AsdDH = 'D'", "400000001")))
        Assert.Equal(242.0, CDbl(ConsultaActual("Select Sum(AsdImport) From AssentDet Where AsdCompte = ? And AsdDH = 'H'", "572000001")))
        Assert.Equal(#2/20/2024#, CDate(ConsultaActual("Select AscData From AssentCap")))
        Assert.Equal("PagaRelac.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
    End Sub

    ' A payment whose entry lines the accounting's file refuses to write (as a full disk would):
    ' the effect is not left as paid.
    <Fact>
    Public Sub EfecteAPagarNoEsMarcaPagatSiLesLíniesNoEsDesen()
        CrearCompte("400000001", "Proveïdor Prova")
        CrearCompte("572000001", "Banc Prova")
        pbUltimaDataPagament = "20/02/2024"
        Dim xV As New clsGwVencimPaga
        xV.Buidar()
        xV.VenPagId = xV.CrearNouRegistre(LaActual)
        xV.VenPagProveidor = "400000001" : xV.VenPagImport = 242 : xV.VenPagControl = "P-1"
        xV.VenPagData = #2/1/2024# : xV.VenPagVenciment = #2/20/2024#
        xV.Desar(LaActual)
        ' A separate connection of the same class as the program's is opened on the accounting's
        ' own connection string. Through it, an SQLite trigger is added that aborts every insert
        ' into AssentDet with the message 'disc ple'.
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexió), Common.DbConnection), xCmd = xConn.CreateCommand()
            xConn.Open()
            xCmd.CommandText = "CREATE TRIGGER zDiscPle BEFORE INSERT ON AssentDet BEGIN SELECT RAISE(ABORT, 'disc ple'); END"
            xCmd.ExecuteNonQuery()
        End Using
        Modal(Of frmVencimPaga)(Sub() pbfrmMenúGeneral.mnuArxiusVencimPagaManteniment.PerformClick(),
            Sub(f)
                f.txtCodi.Text = "400000001"
                f.dgv1.Rows(0).Selected = True
                Modal(Of frmVencimPagaPaga2)(
                    Sub() Modal(Of frmComptesTria)(Sub() f.mnuPagament.PerformClick(),
                        Sub(t)
                            t.TreeView1.SelectedNode = t.TreeView1.Nodes.Find("572000001", True).Single()
                            t.btnAcceptar.PerformClick()
                        End Sub),
                    Sub(p)
                        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                        p.btnAcceptar.PerformClick()
                    End Sub,
                    Function(p) p.txtBanc.Text <> "")
            End Sub)

        Assert.Contains(MsgBoxes.Vistos, Function(m) m.Contains("Error creant el detall de l'assentament"))
        ' No detail lines at all means the trigger stopped each insert.
        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From AssentDet")))
        ' Appending "" turns a null situation into an empty string, so an effect left with no
        ' situation compares equal to "".
        Assert.Equal("", ConsultaActual("Select VenPagSituació From VencimPaga Where VenPagControl = ?", "P-1") & "")
    End Sub

    ' Modificar an effect and leave its card: the reference is saved, and no connection to the
    ' accounting is left open (SQLite then removes its -wal file).
    <Fact>
    Public Sub EfecteAPagarDesatTancaLaConnexió()
        CrearCompte("400000001", "Proveïdor Prova")
        Dim xV As New clsGwVencimPaga
        xV.Buidar()
        xV.VenPagId = xV.CrearNouRegistre(LaActual)
        xV.VenPagProveidor = "400000001" : xV.VenPagImport = 242 : xV.VenPagControl = "P-1"
        xV.VenPagData = #2/1/2024# : xV.VenPagVenciment = #2/20/2024#
        xV.Desar(LaActual)
        ' Starts as True, so the assertion fails if the callback never reaches the check.
        Dim xOberta As Boolean = True
        Modal(Of frmVencimPaga)(Sub() pbfrmMenúGeneral.mnuArxiusVencimPagaManteniment.PerformClick(),
            Sub(f)
                f.txtCodi.Text = "400000001"
                Modal(Of frmVencimPagaFitxa)(Sub() f.mnuEditarModificar.PerformClick(),
                    Sub(c)
                        c.txtRefDocument.Text = "R-7"
                        c.btnSortir.PerformClick()
                    End Sub)
                ' Checked while the list is still open but after the card has closed, so it
                ' reflects only connections that the card left behind.
                xOberta = File.Exists(LaActual.Camí & "-wal")
            End Sub)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("R-7", ConsultaActual("Select VenPagRefDocument From VencimPaga"))
        Assert.False(xOberta)
    End Sub

    ' Cancel·lar answered No keeps the payment dialog open and working: Acceptar then still posts.
    <Fact>
    Public Sub EfecteAPagarEsPagaDesprésDeNoCancellar()
        CrearCompte("400000001", "Proveïdor Prova")
        CrearCompte("572000001", "Banc Prova")
        pbUltimaDataPagament = "20/02/2024"
        Dim xV As New clsGwVencimPaga
        xV.Buidar()
        xV.VenPagId = xV.CrearNouRegistre(LaActual)
        xV.VenPagProveidor = "400000001" : xV.VenPagImport = 242 : xV.VenPagControl = "P-1"
        xV.VenPagData = #2/1/2024# : xV.VenPagVenciment = #2/20/2024#
        xV.Desar(LaActual)
        Modal(Of frmVencimPaga)(Sub() pbfrmMenúGeneral.mnuArxiusVencimPagaManteniment.PerformClick(),
            Sub(f)
                f.txtCodi.Text = "400000001"
                f.dgv1.Rows(0).Selected = True
                Modal(Of frmVencimPagaPaga2)(
                    Sub() Modal(Of frmComptesTria)(Sub() f.mnuPagament.PerformClick(),
                        Sub(t)
                            t.TreeView1.SelectedNode = t.TreeView1.Nodes.Find("572000001", True).Single()
                            t.btnAcceptar.PerformClick()
                        End Sub),
                    Sub(p)
                        ' Answers are used in order: No to the "Voleu cancel·lar?" question, then
                        ' Yes to the confirmation that Acceptar raises.
                        MsgBoxes.Respostes.Enqueue(DialogResult.No)
                        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                        p.btnCancelar.PerformClick()
                        ' The dialog is still shown after the No, which is what lets Acceptar on
                        ' the next line run in the same dialog.
                        Assert.True(p.Visible)
                        p.btnAcceptar.PerformClick()
                    End Sub,
                    Function(p) p.txtBanc.Text <> "")
            End Sub)

        Assert.Equal({"Voleu cancel·lar?", "Voleu generar l'assentament i deixar l'efecte a pagar en situació 'PG' ? "}, MsgBoxes.Vistos)
        Assert.Equal("PG", ConsultaActual("Select VenPagSituació From VencimPaga Where VenPagControl = ?", "P-1"))
        Assert.Equal(242.0, CDbl(ConsultaActual("Select Sum(AsdImport) From AssentDet Where AsdCompte = ? And AsdDH = 'H'", "572000001")))
    End Sub

    ' Efectes a Pagar > Transferències (SEPA34-14): a new transfer from the company's bank takes a
    ' supplier's effect (picked in frmVencimPaga) with the IBAN of the supplier's fiscal data, and
    ' is exported in the chosen format to the file the program proposes; returns that file.
    Private Shared Function zTransferència(xXml As Boolean, Optional xProveïdor As String = "Proveïdor Prova SL") As String
        ' Company NIF and fiscal name are written to the general data, which the export puts in
        ' its header. Carregar reloads the accounting so that LaActual sees them.
        EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNif", "B99999999", LaActual, False)
        EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNomFiscal", "Fusteria Prova SL", LaActual, False)
        Assert.True(LaActual.Carregar(LaActual.Camí))
        CrearCompte("572000001", "Banc Prova")
        ' The bank's IBAN is put together from its parts. ES91 + 2100 + 0418 + 45 + 0200051332
        ' gives ES9121000418450200051332, the value the TXT and XML checks look for.
        Dim xBanc As New clsGwBanc With {.BanCodi = "BP", .BanNom = "Banc Prova", .BanCompte = "572000001", .BanCCEntitat = "2100",
            .BanCCOficina = "0418", .BanCCControl = "45", .BanCCCompte = "0200051332", .BanIbanPrefix = "ES91", .BanSufix = "000", .BanBIC = "CAIXESBBXXX"}
        Assert.True(xBanc.Crear(LaActual))
        Dim xDF As New clsGwDadesFiscals With {.DadFisNif = "B12345678", .DadFisNom = xProveïdor, .DadFisPaís = "ES"}
        Assert.True(xDF.Crear(LaActual))
        ' IBAN and BIC are set after Crear and stored by the Desar that follows.
        xDF.DAN_iban = "ES7620770024003102575766"
        xDF.DAN_bic = "CVALESVVXXX"
        Assert.True(xDF.Desar(LaActual))
        ' The supplier's account carries NIF B12345678, which links the effect to the fiscal data
        ' holding the beneficiary's IBAN and name.
        CrearCompte("400000001", "Proveïdor Prova", "B12345678")
        Dim xV As New clsGwVencimPaga
        xV.Buidar()
        xV.VenPagId = xV.CrearNouRegistre(LaActual)
        ' 1234.56 is the amount that appears as 1.234,56 € in the message, as 123456 in the TXT
        ' totals and as CtrlSum in the XML.
        xV.VenPagProveidor = "400000001" : xV.VenPagImport = 1234.56 : xV.VenPagRefDocument = "P-9"
        xV.VenPagData = #2/1/2024# : xV.VenPagVenciment = #2/28/2024#
        xV.Desar(LaActual)
        Dim xFitxer = Path.Combine(CarpetaTemporal(), If(xXml, "Sepa34.xml", "Sepa34-14.txt"))
        ' The path is stored under both names, so the program finds it whether it reads its
        ' settings as ValteRen or under the running product name.
        For Each xProducte In {"ValteRen", Application.ProductName}
            SaveSetting(xProducte, "Settings", If(xXml, "N34-14XMLCamí", "N34-14TXTCamí"), xFitxer)
        Next

        Modal(Of frmTransferenciesBancaries)(Sub() pbfrmMenúGeneral.mnuArxiusVencimPagaTransferencies.PerformClick(),
            Sub(f)
                Modal(Of frmTransferenciaBancaria)(Sub() f.mnuEditarNou.PerformClick(),
                    Sub(t)
                        Activar(t)
                        t.txtTrBnCapBanCodi.Text = "BP"
                        Modal(Of frmVencimPaga)(Sub() t.btnNouEfecte.PerformClick(),
                            Sub(p)
                                p.dgv1.Rows(0).Selected = True
                                p.btnAcceptar.PerformClick()
                            End Sub)
                        Assert.Equal(1, t.dgvDet.Rows.Count)
                        ' Both options are set explicitly, so only the chosen format is selected.
                        t.optSepa34_14TXT.Checked = Not xXml
                        t.optSepa34_14XML.Checked = xXml
                        ' Answers Yes to the summary message that opens with the count and total
                        ' of the transfers.
                        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                        TriarFitxer(t.SaveFileDialog1, xFitxer)
                        t.btnExportarSepa.PerformClick()
                    End Sub)
            End Sub)

        ' Exactly two messages appear: the summary answered above and the closing message.
        Assert.Equal(2, MsgBoxes.Vistos.Count)
        Assert.StartsWith("1 Transferències per un total de 1.234,56 €.", MsgBoxes.Vistos(0))
        Assert.Equal("Procés finalitzat.", MsgBoxes.Vistos(1))
        Assert.Equal(1234.56, CDbl(ConsultaActual("Select TrBnDetImport From TransferBancDet")))
        Return xFitxer
    End Function

    ' Efectes a Pagar > Transferències > Llistats: the transfer of the current row goes to
    ' Transferencia.rpt, as from its card.
    <Fact>
    Public Sub TransferènciaLlistadaDesDeLaLlista()
        ' An empty transfer header is enough to list. Its id is expected back as the report's
        ' pTransferencia parameter.
        Dim xId = New clsGWTransferBancCap().CrearNouRegistre(LaActual)
        Dim xVisor As frmCrViewer = Nothing
        Modal(Of frmTransferenciesBancaries)(Sub() pbfrmMenúGeneral.mnuArxiusVencimPagaTransferencies.PerformClick(),
            Sub(f)
                Activar(f)
                f.mnuLlistats.PerformClick()
                xVisor = Application.OpenForms.OfType(Of frmCrViewer).SingleOrDefault()
                xVisor?.Close()
            End Sub)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("Transferencia.rpt", Path.GetFileName(xVisor?.mCryRpt.FileName))
        Assert.Equal(xId, CLng(IvaTests.Paràmetre(xVisor, "pTransferencia")))
    End Sub

    ' Transferències > Modificar efecte, with the currency option on: the card of a transfer's
    ' effect shows the effect's currency amount beside its amount.
    <Fact>
    Public Sub EfecteDeTransferènciaMostraLImportEnDivisa()
        ' The currency option is set on the accounting itself, before any form reads it.
        LaActual.OpcióDivisa = True
        CrearCompte("400000001", "Proveïdor Prova")
        Dim xV As New clsGwVencimPaga
        xV.Buidar()
        xV.VenPagId = xV.CrearNouRegistre(LaActual)
        xV.VenPagProveidor = "400000001" : xV.VenPagImport = 100 : xV.VenPagDivisa = "USD" : xV.VenPagImportDivisa = 110
        xV.VenPagData = #2/1/2024# : xV.VenPagVenciment = #2/28/2024#
        xV.Desar(LaActual)
        Dim xCap As New clsGWTransferBancCap
        xCap.TrBnCapId = xCap.CrearNouRegistre(LaActual)
        ' AfegirEfectes reports how many effects it added; here that is the single effect stored
        ' above.
        Assert.Equal(1, xCap.AfegirEfectes(LaActual, New Collection From {xV.VenPagId}))
        Dim xDivisa As String = ""
        Modal(Of frmTransferenciesBancaries)(Sub() pbfrmMenúGeneral.mnuArxiusVencimPagaTransferencies.PerformClick(),
            Sub(f)
                Activar(f)
                Modal(Of frmTransferenciaBancaria)(Sub() f.mnuEditarModificar.PerformClick(),
                    Sub(t)
                        Activar(t)
                        Modal(Of frmTransferenciaBancariaDet)(Sub() t.btnModificarEfecte.PerformClick(),
                            Sub(d) xDivisa = d.txtVenPagImportDivisa.Text)
                    End Sub)
            End Sub)

        Assert.Empty(MsgBoxes.Vistos)
        ' The amount 110 is shown with two decimals and the comma of ca-ES.
        Assert.Equal("110,00", xDivisa)
    End Sub

    ' The SEPA 34-14 TXT file: header with the company's NIF and IBAN, the beneficiary's record,
    ' totals.
    <Fact>
    Public Sub TransferènciaSepa3414Txt()
        Dim xLínies = File.ReadAllLines(zTransferència(False))
        Assert.Equal(5, xLínies.Length)
        Assert.StartsWith("01", xLínies(0))
        ' The company NIF B99999999 is followed by the bank's suffix 000.
        Assert.Contains("B99999999000", xLínies(0))
        Assert.Contains("ES9121000418450200051332", xLínies(0))
        Assert.Contains("ES7620770024003102575766", xLínies(2))
        Assert.Contains("Proveïdor Prova SL", xLínies(2))
        Assert.Contains("Pagament S/Fra. P-9", xLínies(2))
        ' The total 1234.56 is written as 123456, without a decimal separator.
        Assert.Contains("123456", xLínies(3))
    End Sub

    ' The XML choice writes the ISO 20022 credit transfer instead: a well-formed document with the
    ' debtor's and the creditor's IBAN and the amount.
    <Fact>
    Public Sub TransferènciaSepa34Xml()
        Dim xXml = Xml.Linq.XDocument.Load(zTransferència(True))
        ' Each leaf element becomes a "LocalName=value" string, so the checks do not depend on the
        ' namespace or on where the element sits in the tree.
        Dim xValors = xXml.Descendants().Where(Function(e) Not e.HasElements).Select(Function(e) e.Name.LocalName & "=" & e.Value).ToList()
        Assert.Contains("IBAN=ES9121000418450200051332", xValors)
        Assert.Contains("IBAN=ES7620770024003102575766", xValors)
        ' Unlike the message and the TXT file, the XML amount uses a point as its decimal
        ' separator.
        Assert.Contains("CtrlSum=1234.56", xValors)
        Assert.Contains("NbOfTxs=1", xValors)
    End Sub

    ' A supplier whose name holds an ampersand still gets a well-formed document, with the name as
    ' typed.
    <Fact>
    Public Sub TransferènciaSepa34XmlAmbAmpersand()
        ' XDocument.Load throws on a bare ampersand, so loading is itself the well-formedness
        ' check. Value turns &amp; back into &.
        Dim xXml = Xml.Linq.XDocument.Load(zTransferència(True, "Ferros & Fills SL"))
        ' The supplier's name is looked for among the Nm elements, where it must appear exactly as
        ' it was typed.
        Assert.Contains("Ferros & Fills SL", xXml.Descendants().Where(Function(e) e.Name.LocalName = "Nm").Select(Function(e) e.Value))
    End Sub

End Class
