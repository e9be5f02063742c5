''' <summary>
''' Master data: the official chart (PGC) consulted from Utilitats, the tax
''' identification records, and the banks, currencies and usual VAT rates of the Arxius menu; each
''' opened from the main menu as the user opens it.
''' </summary>
<Collection("Programa")>
Public Class MestresTests

    Private ReadOnly mMenú As frmValteRenMenúGeneral

    Public Sub New()
        mMenú = MenúGeneral()
        Oblidar()
    End Sub

    ' The report viewer the last step opened, not one of xAbans.
    Private Shared Function zVisorNou(ByVal xAbans As IEnumerable(Of frmCrViewer)) As frmCrViewer
        Return Application.OpenForms.OfType(Of frmCrViewer).Except(xAbans.ToArray()).Single()
    End Function

    ' Pla de comptes oficial: the model picker offers the accounting's own PGC; the one chosen goes
    ' to ComptesOficial.rpt, which reads GwMis.GW.
    <Fact>
    Public Sub PlaOficialObreElVisorAmbElModelTriat()
        NovaComptabilitat(xPGC:="2008")
        Dim xAbans = Application.OpenForms.OfType(Of frmCrViewer).ToArray()
        Dim xProposat = ""
        MsgBoxes.Vigilar()
        QuanSObri(Of frmPGCTria)(Sub(f)
                                     xProposat = f.comboPGC.Text
                                     f.comboPGC.Text = "2008PYME"
                                     f.btnAcceptar.PerformClick()
                                 End Sub)
        Clicar(mMenú.mnuPlaOficial)

        Dim xVisor = zVisorNou(xAbans)
        Try
            Assert.Empty(MsgBoxes.Vistos)
            Assert.Equal("2008", xProposat)
            Assert.Equal("ComptesOficial.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
            Assert.Equal("2008PYME", Paràmetre(xVisor.mCryRpt, "pPGC"))
            Assert.Equal("CA", Paràmetre(xVisor.mCryRpt, "pIdioma"))
        Finally
            xVisor.Close()
        End Try
    End Sub

    ' Cancelling the model picker of Models de comptes anuals opens no report.
    <Fact>
    Public Sub ModelsDeComptesAnualsCancellatsNoObrenRes()
        NovaComptabilitat()
        Dim xAbans = Application.OpenForms.OfType(Of frmCrViewer).Count()
        QuanSObri(Of frmPGCTria)(Sub(f) f.btnCancelar.PerformClick())
        Clicar(mMenú.mnuBalOficialPlantilla)

        Assert.Equal(xAbans, Application.OpenForms.OfType(Of frmCrViewer).Count())
    End Sub

    ' Dades d'identificació fiscal, Nou: the NIF typed is cleaned (upper case, no spaces or dashes)
    ' and its record, filled in its form, is saved.
    <Fact>
    Public Sub DadesFiscalsNovaFitxaDesada()
        NovaComptabilitat()
        Dim xFitxa = ""
        MsgBoxes.Vigilar()
        QuanSObri(Of frmDadesFiscals)(
            Sub(f)
                QuanSObri(Of frmEntraCodi)(Sub(c)
                                               c.txtCodi.Text = "b-1234567 4"
                                               c.btnAcceptar.PerformClick()
                                           End Sub)
                QuanSObri(Of frmDadesFiscalsFitxa)(Sub(d)
                                                       xFitxa = d.txtDadFisNif.Text & "|" & d.txtDadFisPaís.Text
                                                       d.txtDadFisNom.Text = "Fusteria Client SL"
                                                       d.txtDadFisPoblació.Text = "Vic"
                                                       d.txtDadFisCodiPostal.Text = "08500"
                                                       d.btnSortir.PerformClick()
                                                   End Sub)
                f.mnuEditarNou.PerformClick()
            End Sub)
        Clicar(mMenú.mnuArxiusDadesFiscals)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("B12345674|ES", xFitxa)
        Assert.Equal("Fusteria Client SL|Vic|08500", ConsultaActual("Select DadFisNom || '|' || DadFisPoblació || '|' || DadFisCodiPostal From DadesFiscals Where DadFisNif = 'B12345674'"))
    End Sub

    ' A tax record made through the program's class, as the record form saves it.
    Private Shared Sub zDadesFiscals(ByVal xNif As String, ByVal xNom As String)
        Dim xD As New clsGwDadesFiscals With {.DadFisNif = xNif, .DadFisNom = xNom, .DadFisPaís = "ES"}
        Assert.True(xD.Crear(LaActual))
    End Sub

    ' Importar les dades d'una altra comptabilitat: every record of the other accounting is brought
    ' in, replacing the one of the same NIF; the records only this accounting has stay.
    <Fact>
    Public Sub DadesFiscalsCopiadesDUnaAltraComptabilitat()
        Dim xAltra = NovaComptabilitat("Altra SL")
        zDadesFiscals("B12345674", "Client Nou SL")
        zDadesFiscals("A58818501", "Proveïdor SA")
        NovaComptabilitat()
        zDadesFiscals("B12345674", "Client Vell SL")
        zDadesFiscals("X1234567L", "Client Local")
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        QuanSObri(Of frmDadesFiscals)(Sub(f)
                                          TriarFitxer(f.OpenFileDialog1, xAltra)
                                          f.mnuImportarDadesAltraComptabilitat.PerformClick()
                                      End Sub)
        Clicar(mMenú.mnuArxiusDadesFiscals)

        Assert.Equal({"Voleu iniciar el procés d'importació de la comptabilitat " & xAltra, "Procés finalitzat"}, MsgBoxes.Vistos)
        Assert.Equal("A58818501 Proveïdor SA|B12345674 Client Nou SL|X1234567L Client Local",
                     ConsultaActual("Select Group_Concat(DadFisNif || ' ' || DadFisNom, '|') From (Select * From DadesFiscals Order By DadFisNif)"))
    End Sub

    ' Pla de comptes, Comprovació NIF: a CIF whose control character is wrong stays not valid; a
    ' right CIF and an NIE pass.
    <Fact>
    Public Sub ComprovacióNIFDeixaUnCIFErrat()
        NovaComptabilitat()
        CrearCompte("430000001", "Client A", "B12345678")
        CrearCompte("430000002", "Client B", "B12345674")
        CrearCompte("430000003", "Client C", "X1234567L")
        MsgBoxes.Vigilar()
        Clicar(mMenú.mnuArxiusPlaDeComptes)
        Dim xPla = ValteRen.My.MyProject.Forms.frmComptes
        Clicar(xPla.mnuComprovacióNIF)
        xPla.Close()
        Assert.Equal({"S'han corregit 0 registres del Pla de Comptes." & vbCrLf & vbCrLf & "Queden encara 1 registres que no s'han pogut validar."}, MsgBoxes.Vistos)
    End Sub

    ' Bancs i Comptes bancaris, Nou: a bank with a right account code (entity, office, control digits,
    ' account), its IBAN prefix, BIC and ledger account is saved and listed.
    <Fact>
    Public Sub BancNouDesatILlistat()
        NovaComptabilitat()
        CrearCompte("572000001", "Banc Prova c/c")
        Dim xLlista As String() = Nothing
        MsgBoxes.Vigilar()
        QuanSObri(Of frmBancs)(
            Sub(f)
                QuanSObri(Of frmEntraCodi)(Sub(c)
                                               c.txtCodi.Text = "BP01"
                                               c.btnAcceptar.PerformClick()
                                           End Sub)
                QuanSObri(Of frmBanc)(Sub(b)
                                          b.txtBanNom.Text = "Banc Prova"
                                          b.txtBanIbanPrefix.Text = "ES91"
                                          b.txtBanCCEntitat.Text = "2100"
                                          b.txtBanCCOficina.Text = "0418"
                                          b.txtBanCCControl.Text = "45"
                                          b.txtBanCCCompte.Text = "0200051332"
                                          b.txtBanBic.Text = "CAIXESBBXXX"
                                          b.txtBanCompte.Text = "572000001"
                                          b.btnSortir.PerformClick()
                                      End Sub)
                f.btnNou.PerformClick()
                xLlista = f.dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("BanCodi").Value & " " & r.Cells("xCC").Value & " " & r.Cells("BanCompte").Value)).ToArray()
            End Sub)
        Clicar(mMenú.mnuArxiusComptesBancaris)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal({"BP01 2100 - 0418 - 45 - 0200051332 572000001"}, xLlista)
        Assert.Equal("Banc Prova|ES91|CAIXESBBXXX", ConsultaActual("Select BanNom || '|' || BanIbanPrefix || '|' || BanBic From ccBancs Where BanCodi = 'BP01'"))
    End Sub

    ' A bank account code whose control digits do not match is questioned on leaving; answering No
    ' keeps the form open and the code unsaved.
    <Fact>
    Public Sub BancAmbDígitsDeControlErronisNoEsDesaSenseConfirmar()
        NovaComptabilitat()
        Dim xBanc As New clsGwBanc With {.BanCodi = "BP02", .BanNom = "Banc Dos", .BanIbanPrefix = "", .BanCCEntitat = "", .BanCCOficina = "",
            .BanCCControl = "", .BanCCCompte = "", .BanBIC = "", .BanCompte = "", .BanDescompte = "", .BanDiposit = "", .BanSufix = "", .BanIdentificadorSEPA = ""}
        Assert.True(xBanc.Crear(LaActual))
        Dim xObert = False
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.No)
        QuanSObri(Of frmBancs)(
            Sub(f)
                QuanSObri(Of frmBanc)(Sub(b)
                                          b.txtBanCCEntitat.Text = "2100"
                                          b.txtBanCCOficina.Text = "0418"
                                          b.txtBanCCControl.Text = "99"
                                          b.txtBanCCCompte.Text = "0200051332"
                                          b.btnSortir.PerformClick()
                                          xObert = b.Visible
                                          MsgBoxes.Respostes.Enqueue(DialogResult.No)
                                      End Sub)
                f.btnModificar.PerformClick()
            End Sub)
        Clicar(mMenú.mnuArxiusComptesBancaris)

        Assert.True(xObert)
        Assert.StartsWith("El codi bancari no sembla correcte,", MsgBoxes.Vistos(0))
        Assert.Equal("", ConsultaActual("Select BanCCControl From ccBancs Where BanCodi = 'BP02'"))
    End Sub

    ' Divises, Nou: a currency and its exchange rate go into GwDad.GW, shared by every accounting
    ' (here a copy of the program folder's), and are listed; it is then deleted once confirmed.
    <Fact>
    Public Sub DivisaNovaDesadaIEliminada()
        NovaComptabilitat()
        Dim xGwDad = pbGwDadCamí
        pbGwDadCamí = Path.Combine(CarpetaTemporal(), "GwDad.GW")
        File.Copy(xGwDad, pbGwDadCamí)
        Dim xLlistada = ""
        Dim xQueden = -1
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        QuanSObri(Of frmDivises)(
            Sub(f)
                QuanSObri(Of frmEntraCodi)(Sub(c)
                                               c.txtCodi.Text = "xts"
                                               c.btnAcceptar.PerformClick()
                                           End Sub)
                QuanSObri(Of frmDivisa)(Sub(d)
                                            d.txtDivDescripció.Text = "Divisa de prova"
                                            d.txtDivCanvi.Text = "1,25"
                                            PerdreFocus(d.txtDivCanvi)
                                            d.btnSortir.PerformClick()
                                        End Sub)
                f.btnNou.PerformClick()
                Dim xFila = f.dgv1.CurrentRow
                xLlistada = CStr(xFila.Cells("DivCodi").Value & " " & xFila.Cells("DivDescripció").Value & " " & xFila.Cells("ExprCanvi1Div").Value)
                f.btnEliminar.PerformClick()
                xQueden = f.dgv1.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells("DivCodi").Value) = "XTS")
            End Sub)
        Try
            Clicar(mMenú.mnuArxiusDivises)
        Finally
            pbGwDadCamí = xGwDad
        End Try

        Assert.Equal("XTS Divisa de prova 0,800000 €", xLlistada)
        Assert.Single(MsgBoxes.Vistos)
        Assert.Equal(0, xQueden)
    End Sub

    ' Taula de tipus d'IVA habituals: the current rates are offered unticked; a new rate typed is
    ' ticked for both VAT books and saved with them on leaving.
    <Fact>
    Public Sub TipusDIvaHabitualNouDesat()
        NovaComptabilitat()
        Dim xOferts As String() = Nothing
        MsgBoxes.Vigilar()
        QuanSObri(Of frmIvaTipusHabituals)(Sub(f)
                                               xOferts = f.dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("TpIPercent").Value & ":" & r.Cells("Rep").Value & ":" & r.Cells("Sup").Value)).ToArray()
                                               RespondreInputBox("7,5")
                                               f.btnNou.PerformClick()
                                               f.btnSortir.PerformClick()
                                           End Sub)
        Clicar(mMenú.mnuArxiusIvaHabituals)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Contains("21:False:False", xOferts)
        Assert.Equal("R 7.5|S 7.5", ConsultaActual("Select Group_Concat(TpIRS || ' ' || TpIPercent, '|') From (Select * From TipusIva Order By TpIRS)"))
    End Sub

End Class
