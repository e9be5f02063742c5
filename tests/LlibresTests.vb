Imports System.Reflection

''' <summary>
''' The journal and the ledger: the journal listing and its monthly
''' summary, and an account's statement on screen and printed; each opened from the main menu, on an
''' accounting with three entries posted and added into the chart's balances.
''' </summary>
<Collection("Programa")>
Public Class LlibresTests
    Implements IDisposable

    Private ReadOnly mMenú As frmValteRenMenúGeneral

    Public Sub New()
        mMenú = MenúGeneral()
        Oblidar()
        NovaComptabilitat("Empresa A SL")
        CrearAssentament(#3/5/2024#, "Compra", {"629000001", "D", 100.0}, {"572000001", "H", 100.0})
        CrearAssentament(#4/5/2024#, "Venda", {"572000001", "D", 30.0}, {"700000001", "H", 30.0})
        CrearAssentament(#5/5/2024#, "Venda", {"572000001", "D", 5.5}, {"700000001", "H", 5.5})
        MsgBoxes.Vigilar()
    End Sub

    ' The windows a test opened (listings, viewers) are closed, which clears their menu checks.
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is frmCrViewer OrElse x.MdiParent IsNot Nothing).ToArray()
            If f IsNot pbfrmlogo Then f.Close()
        Next
    End Sub

    Private Shared Function zObert(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Single()
    End Function

    ' Diari d'Assentaments: the window opens inside the menu on the whole journal (1 to the last
    ' entry); listed from entry 2 with the previous sums, Diari.rpt gets the range and the debit and
    ' credit of entry 1.
    <Fact>
    Public Sub DiariLlistatDesDeLEntrada2AmbLesSumesAnteriors()
        Clicar(mMenú.mnuLlistatsDiariAssentaments)
        Dim f = zObert(Of frmDiariLlistat)()
        Assert.Same(mMenú, f.MdiParent)
        Assert.True(mMenú.mnuLlistatsDiariAssentaments.Checked)
        Assert.Equal("1|3", f.txtNúmeroA.Text & "|" & f.txtNúmeroZ.Text)

        f.txtNúmeroA.Text = "2"
        f.chkSumesAnteriors.Checked = True
        f.btnLlistar.PerformClick()

        Dim xVisor = zObert(Of frmCrViewer)()
        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("Diari.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
        Assert.Equal(2L, Paràmetre(xVisor.mCryRpt, "pNúmeroA"))
        Assert.Equal(3L, Paràmetre(xVisor.mCryRpt, "pNúmeroZ"))
        Assert.Equal(100.0, Paràmetre(xVisor.mCryRpt, "pSumaInicialD"))
        Assert.Equal(100.0, Paràmetre(xVisor.mCryRpt, "pSumaInicialH"))
        Assert.Equal("Empresa A SL", Paràmetre(xVisor.mCryRpt, "pNomEmpresa"))
    End Sub

    ' Diari d'Assentaments: the user empties the first page's box and types 5; Diari.rpt starts at
    ' page 5.
    <Fact>
    Public Sub DiariLlistatPrimeraPàginaTeclejada()
        Clicar(mMenú.mnuLlistatsDiariAssentaments)
        Dim f = zObert(Of frmDiariLlistat)()
        f.txtNum1aPag.Text = ""
        f.txtNum1aPag.SelectedText = "5"
        f.btnLlistar.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(5L, Paràmetre(zObert(Of frmCrViewer)().mCryRpt, "pPrimeraPàgina"))
    End Sub

    ' Diari resumit mensual a 3 dígits: the summary is built in the temporary database and shown
    ' with DiariResum3.rpt.
    <Fact>
    Public Sub DiariResumMensualObreElVisor()
        Clicar(mMenú.mnuLlistatsDiariResum3)
        Dim f = zObert(Of frmDiariResum3)()
        f.txtNum1aPag.Text = "7"
        f.btnLlistar.PerformClick()

        Dim xVisor = zObert(Of frmCrViewer)()
        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("DiariResum3.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
        Assert.Equal(7L, Paràmetre(xVisor.mCryRpt, "pPrimeraPàgina"))
        Assert.Equal("Empresa A SL", Paràmetre(xVisor.mCryRpt, "pNomEmpresa"))
    End Sub

    ' Types an account into the statement window and leaves the box, as the user does.
    Private Shared Sub zCompte(ByVal f As frmExtracteFitxa, ByVal xCompte As String)
        f.txtCompte.Text = xCompte
        GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.txtCompte, {EventArgs.Empty})
    End Sub

    ' Extracte individual per pantalla: an account's lines in date order with their running balance
    ' and the totals.
    <Fact>
    Public Sub ExtracteAmbSaldoAcumulat()
        Clicar(mMenú.mnuLlistatsExtractesDeCompteExtracteIndividual)
        Dim f = zObert(Of frmExtracteFitxa)()
        zCompte(f, "572000001")

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("Compte 572000001", f.lblCompteDescripció.Text)
        Assert.Equal({"H 100 -100", "D 30 -70", "D 5.5 -64.5"},
                     f.dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Extr_AsdDH").Value & " " & CDbl(r.Cells("Extr_AsdImport").Value).ToString(Globalization.CultureInfo.InvariantCulture) & " " & CDbl(r.Cells("Extr_Saldo").Value).ToString(Globalization.CultureInfo.InvariantCulture))).ToArray())
        Assert.Equal(Format(-64.5, LaActual.NumFormat), f.lblTotalSaldo.Text)
    End Sub

    ' Extracte individual of an account whose lines have no currency amount (null, as older files
    ' hold them): the lines are listed with their running balance.
    <Fact>
    Public Sub ExtracteDeLíniesSenseImportEnDivisa()
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexió), Common.DbConnection), xCmd = xConn.CreateCommand()
            xConn.Open()
            xCmd.CommandText = "UPDATE AssentDet SET AsdIdDivisa = Null, AsdImportDivisa = Null"
            xCmd.ExecuteNonQuery()
        End Using
        Clicar(mMenú.mnuLlistatsExtractesDeCompteExtracteIndividual)
        Dim f = zObert(Of frmExtracteFitxa)()
        zCompte(f, "572000001")

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal({-100.0, -70.0, -64.5}, f.dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDbl(r.Cells("Extr_Saldo").Value)).ToArray())
        Assert.Equal(Cursors.Default, f.Cursor)
    End Sub

    ' The statement checks its lines against the balance the chart of accounts holds: a line never
    ' added into the chart is reported, with the advice to re-accumulate the entries.
    <Fact>
    Public Sub ExtracteQueNoQuadraAmbElPlaDeComptesAvisa()
        Dim xCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        xCap.BuscarNouAscNúmero("")
        xCap.AscData = #6/5/2024#
        xCap.AscDescripció = "Sense acumular"
        Assert.True(xCap.CrearNouAssentCap())
        Assert.True(New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = 1,
            .AsdCompte = "572000001", .AsdDH = "D", .AsdImport = 9.0, .AsdDescripció = "Sense acumular"}.CrearNouAssentDet())

        Clicar(mMenú.mnuLlistatsExtractesDeCompteExtracteIndividual)
        zCompte(zObert(Of frmExtracteFitxa)(), "572000001")

        Assert.StartsWith("ERROR en els valors acumulats al Pla de Comptes", MsgBoxes.Vistos.Single())
        Assert.Contains("Reacumular els assentaments", MsgBoxes.Vistos.Single())
    End Sub

    ' A double-click of the user on the note of the statement's line xFila. The current cell is put on
    ' the line's date: Mono's grid fails to repaint the reloaded statement with it on a later column.
    Private Shared Sub zDobleClicNota(ByVal f As frmExtracteFitxa, ByVal xFila As Integer)
        f.dgv1.CurrentCell = f.dgv1.Rows(xFila).Cells("Extr_AscData")
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(f.dgv1, {New DataGridViewCellEventArgs(f.dgv1.Columns("Extr_Nota").Index, xFila)})
    End Sub

    ' Extracte individual: a line's note longer than the 200 characters the grid shows, opened in the
    ' note editor and left as it was, stays whole.
    <Fact>
    Public Sub NotaLlargaObertaALExtracteEsConserva()
        Dim xNota = "Pagada en efectiu: " & New String("x"c, 250)
        Dim xL As New clsGwAssentDet
        xL.clsAssentCap.ClsComptabilitat = LaActual
        xL.Carregar(CLng(ConsultaActual("Select AsdIdDet From AssentDet Where AsdCompte = ? And AsdImport = 100", "572000001")))
        xL.AsdnNota = xNota
        xL.Desar()
        Clicar(mMenú.mnuLlistatsExtractesDeCompteExtracteIndividual)
        Dim f = zObert(Of frmExtracteFitxa)()
        zCompte(f, "572000001")
        QuanSObri(Of frmAssentamentEditNota)(Sub(n) n.btnSortir.PerformClick())
        zDobleClicNota(f, 0)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(xNota, ConsultaActual("Select AsdnNota From AssentDetNotes"))
    End Sub

    ' Extracte individual with another company's file added (Addicional B): a note given to that
    ' file's line is not written on a line of the current company.
    <Fact>
    Public Sub NotaDUnaLíniaAddicionalNoEsDesaALaComptabilitatActual()
        Dim xA = LaActual.Camí
        Dim xB = NovaComptabilitat("Empresa B SL")
        CrearAssentament(#3/5/2024#, "Cobrament", {"430000001", "H", 50.0}, {"572000001", "D", 50.0})
        Assert.True(LaActual.Carregar(xA))
        MsgBoxes.Vigilar()
        Clicar(mMenú.mnuLlistatsExtractesDeCompteExtracteIndividual)
        Dim f = zObert(Of frmExtracteFitxa)()
        zCompte(f, "572000001")
        TriarFitxer(f.OpenFileDialog1, xB)
        f.chkAddicionalB.Checked = True
        QuanSObri(Of frmAssentamentEditNota)(Sub(n)
                                                 n.txtNota.Text = "Cobrat"
                                                 n.btnSortir.PerformClick()
                                             End Sub)
        zDobleClicNota(f, f.dgv1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("Extr_Comparada").Value) = 1).Index)

        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From AssentDetNotes")))
        Assert.StartsWith("Només es poden modificar assentaments de la comptabilitat", MsgBoxes.Vistos.Single())
    End Sub

    ' Extracte individual opened with no account chosen yet: Consultar assentament has no line to
    ' open and does nothing.
    <Fact>
    Public Sub ConsultarAssentamentSenseLíniesNoFaRes()
        Clicar(mMenú.mnuLlistatsExtractesDeCompteExtracteIndividual)
        zObert(Of frmExtracteFitxa)().btnAssentament.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Empty(Application.OpenForms.OfType(Of frmAssentamentFitxa)())
    End Sub

    ' Arxius > Assentaments > Extracte on the first entry's line: the statement opens on its account,
    ' with the account's description.
    <Fact>
    Public Sub ExtracteObertDesDelsAssentamentsMostraElCompte()
        Clicar(mMenú.mnuArxiusAssentaments)
        Dim j = zObert(Of frmAssentaments)()
        j.dgvAssentaments.CurrentCell = j.dgvAssentaments.Rows(0).Cells("AscNúmero")
        Dim xCompte As String = ""
        QuanSObri(Of frmExtracteFitxa)(Sub(f) xCompte = f.txtCompte.Text & " " & f.lblCompteDescripció.Text)
        j.btnExtracte.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("629000001 Compte 629000001", xCompte)
    End Sub

    ' Extractes de compte, Llistats: the range typed the wrong way round reaches Extractes.rpt in
    ' order, and a range starting after the year's first day asks for the earlier sums.
    <Fact>
    Public Sub ExtractesLlistatAmbElRangOrdenat()
        Clicar(mMenú.mnuLlistatsExtractesDeCompteLlistats)
        Dim f = zObert(Of frmExtractesDeCompteLlistat)()
        Assert.Equal("57|700000001", f.txtCodiA.Text & "|" & f.txtCodiZ.Text)
        f.txtCodiA.Text = "700000001"
        f.txtCodiZ.Text = "572000001"
        f.dtpA.Value = #4/1/2024#
        f.btnLlistar.PerformClick()

        Dim xVisor = zObert(Of frmCrViewer)()
        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("Extractes.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
        Assert.Equal("572000001", Paràmetre(xVisor.mCryRpt, "pCompteA"))
        Assert.Equal("700000001", Paràmetre(xVisor.mCryRpt, "pCompteZ"))
        Assert.Equal(#4/1/2024#, CDate(Paràmetre(xVisor.mCryRpt, "pDataA")).Date)
        Assert.Equal(True, Paràmetre(xVisor.mCryRpt, "pVeureSumesAnteriors"))
    End Sub

End Class
