Imports System.Reflection

''' <summary>
''' Trial balance, structured balances and the official annual accounts, opened from
''' the main menu's listings on an accounting the program created.
''' </summary>
<Collection("Programa")>
Public Class BalançosTests
    Implements IDisposable

    Private ReadOnly mMenú As frmValteRenMenúGeneral
    Private WithEvents mFitxer As New Timer With {.Interval = 50}
    Private mCamíTriat As String
    Private ReadOnly mCultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    ' The jobs run under a Catalan culture, as the program's users run them (Carregar reads its
    ' period dates day first).
    Public Sub New()
        mMenú = MenúGeneral()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ca-ES")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.OfType(Of frmCrViewer).ToArray()
            f.Close()
        Next
        Threading.Thread.CurrentThread.CurrentCulture = mCultura
        mFitxer.Stop()
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.MdiParent Is mMenú).ToArray()
            f.Close()
        Next
    End Sub

    ' A fresh accounting of chart xPGC, loaded as the current one, with an entry of xImport from
    ' 629000001 to 572000001 in its first month.
    Private Function zComptabilitat(xNom As String, xImport As Double, Optional xPGC As String = "2008") As String
        Dim xCamí = NovaComptabilitat(xNom, xPGC:=xPGC)
        mMenú.zActivarMenú(True)
        CrearAssentament(LaActual.DataInici.AddDays(9), "Material", {"629000001", "D", xImport}, {"572000001", "H", xImport})
        MsgBoxes.Vigilar()
        Return xCamí
    End Function

    ' The next file dialog a job opens (an OpenFileDialog of its own) is answered with xCamí.
    Private Sub zTriarFitxer(xCamí As String)
        mCamíTriat = xCamí
        mFitxer.Start()
    End Sub

    Private Sub mFitxer_Tick(sender As Object, e As EventArgs) Handles mFitxer.Tick
        Dim xForm = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "DialogForm")
        If xForm Is Nothing Then Return
        mFitxer.Stop()
        Dim xDiàleg = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic).GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(xForm)
        Dim xCamp = Function(xNom As String) GetType(FileDialog).GetField(xNom, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(xDiàleg)
        CType(xCamp("fileNameComboBox"), ComboBox).Text = mCamíTriat
        CType(xCamp("openSaveButton"), Button).PerformClick()
    End Sub

    ' Balanç de Sumes i Saldos, all 14 periods: each account gets a row per period in the temporary
    ' table the report reads, with the month's and the accumulated sums.
    <Fact>
    Public Sub SumesISaldosDels14Periodes()
        zComptabilitat("Fusteria Prova SL", 250)
        Clicar(mMenú.mnuLlistatsSumesiSaldos)
        Dim f = Application.OpenForms.OfType(Of frmSumesiSaldosLlistat).Single()
        f.ListPeriodes.SelectedIndex = 14
        f.btnLlistar.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("SumesiSaldos14.rpt", Path.GetFileName(Application.OpenForms.OfType(Of frmCrViewer).Last().mCryRpt.FileName))
        Assert.Equal(14L, CLng(CostosTests.zConsultaTemporal("Select Count(*) From BalSumCompar Where BSC_Codi = ?", "629000001")))
        Assert.Equal(250.0, CDbl(CostosTests.zConsultaTemporal("Select BSC_ADeureMes From BalSumCompar Where BSC_Codi = ? And BSC_Periode = 1", "629000001")))
        Assert.Equal(0.0, CDbl(CostosTests.zConsultaTemporal("Select BSC_ADeureMes From BalSumCompar Where BSC_Codi = ? And BSC_Periode = 2", "629000001")))
        Assert.Equal(250.0, CDbl(CostosTests.zConsultaTemporal("Select BSC_ADeureAcum From BalSumCompar Where BSC_Codi = ? And BSC_Periode = 12", "629000001")))
    End Sub

    ' Comparatiu: the other accounting, chosen with the file dialog, is loaded as LaComparada and
    ' its sums go beside the current one's.
    <Fact>
    Public Sub SumesISaldosComparatAmbUnaAltraComptabilitat()
        Dim xAltra = zComptabilitat("Any Anterior SL", 100)
        zComptabilitat("Fusteria Prova SL", 250)
        Clicar(mMenú.mnuLlistatsSumesiSaldos)
        Dim f = Application.OpenForms.OfType(Of frmSumesiSaldosLlistat).Single()
        f.ListPeriodes.SelectedIndex = 1
        zTriarFitxer(xAltra)
        f.chkComparatiu.Checked = True
        f.btnLlistar.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(xAltra, f.txtComparada.Text)
        Dim xRpt = Application.OpenForms.OfType(Of frmCrViewer).Last().mCryRpt
        Assert.Equal("SumesiSaldosCompar.rpt", Path.GetFileName(xRpt.FileName))
        Assert.Equal("Any Anterior SL", Paràmetre(xRpt, "pNomComptabilitatB"))
        Assert.Equal(250.0, CDbl(CostosTests.zConsultaTemporal("Select BSC_ADeureAcum From BalSumCompar Where BSC_Codi = ?", "629000001")))
        Assert.Equal(100.0, CDbl(CostosTests.zConsultaTemporal("Select BSC_BDeureAcum From BalSumCompar Where BSC_Codi = ?", "629000001")))
    End Sub

    ' Comparatiu of all 14 periods: each period of the other accounting goes beside the same period
    ' of the current one.
    <Fact>
    Public Sub SumesISaldosComparatsDels14Periodes()
        Dim xAltra = zComptabilitat("Any Anterior SL", 100)
        zComptabilitat("Fusteria Prova SL", 250)
        Clicar(mMenú.mnuLlistatsSumesiSaldos)
        Dim f = Application.OpenForms.OfType(Of frmSumesiSaldosLlistat).Single()
        f.ListPeriodes.SelectedIndex = 14
        zTriarFitxer(xAltra)
        f.chkComparatiu.Checked = True
        f.btnLlistar.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(14L, CLng(CostosTests.zConsultaTemporal("Select Count(*) From BalSumCompar Where BSC_Codi = ?", "629000001")))
        Assert.Equal(100.0, CDbl(CostosTests.zConsultaTemporal("Select BSC_BDeureMes From BalSumCompar Where BSC_Codi = ? And BSC_Periode = 1", "629000001")))
        Assert.Equal(100.0, CDbl(CostosTests.zConsultaTemporal("Select BSC_BDeureAcum From BalSumCompar Where BSC_Codi = ? And BSC_Periode = 12", "629000001")))
    End Sub

    ' Crear i modificar estructures: a new structure, then two lines entered in its editor (the
    ' account's balance and the total); Imprimir balanços runs it into the temporary table.
    <Fact>
    Public Sub BalançEstructuratCreatIExecutat()
        zComptabilitat("Fusteria Prova SL", 250)
        Dim xLínies As New Queue(Of String())({({"COM", "629000001", "Material"}), ({"TT0", "", "Total despeses"})})
        QuanSObri(Of frmBalEstru)(
            Sub(f)
                QuanSObri(Of frmBalEstruAlta)(Sub(a)
                                                  a.txtEstrCapDescripció.Text = "Despeses"
                                                  a.btnAcceptar.PerformClick()
                                              End Sub)
                f.btnNova.PerformClick()
                QuanSObri(Of frmBalEstruEdit)(
                    Sub(ed)
                        For n = 1 To 2
                            QuanSObri(Of frmBalEstruEditLin)(Sub(l)
                                                                 Dim xL = xLínies.Dequeue()
                                                                 l.txtTipus.Text = xL(0)
                                                                 l.txtCompte.Text = xL(1)
                                                                 l.txtDescripció.Text = xL(2)
                                                                 l.btnSortir.PerformClick()
                                                             End Sub)
                            ed.btnNova.PerformClick()
                        Next
                    End Sub)
                f.btnModificar.PerformClick()
            End Sub)
        Clicar(mMenú.mnuLlistatsBalançosEstructuratsModificar)
        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("Despeses", ConsultaActual("Select EstrCapDescripció From EstruBalCap Where EstrCapId = 1"))
        Assert.Equal("629000001", ConsultaActual("Select EstrDetCompte From EstruBalDet Where EstrDetBalanç = 1 And EstrDetTipus = ?", "COM"))

        Clicar(mMenú.mnuLlistatsBalançosEstructuratsImprimir)
        Dim x = Application.OpenForms.OfType(Of frmBalEstruExec).Single()
        x.ListPeríodes.SelectedIndex = 12
        x.btnLlistar.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("BalEstructu.rpt", Path.GetFileName(Application.OpenForms.OfType(Of frmCrViewer).Last().mCryRpt.FileName))
        Assert.Equal(250.0, CDbl(CostosTests.zConsultaTemporal("Select EstrDetImport From EstruBalDet Where EstrDetTipus = ? And EstrDetCompte = ?", "COM", "629000001")))
        Assert.Equal(250.0, CDbl(CostosTests.zConsultaTemporal("Select EstrDetImport From EstruBalDet Where EstrDetTipus = ?", "TT0")))
    End Sub

    ' Comptes anuals oficials: the abridged model's accounts are assigned from GwMis.GW (Importar
    ' model), and Executar fills each line with its accounts' balances, the year's result and the
    ' totals, in the temporary table BalOficial.rpt reads (debit minus credit).
    <Fact>
    Public Sub ComptesAnualsAbreujats()
        zComptabilitat("Fusteria Prova SL", 250)
        CrearAssentament(LaActual.DataInici, "Capital", {"572000001", "D", 1000}, {"100000001", "H", 1000})
        QuanSObri(Of frmComptesAnuals)(
            Sub(f)
                f.optAbreujat.Checked = True
                QuanSObri(Of frmBalOficialImportació)(Sub(i)
                                                          i.optAbreujat.Checked = True
                                                          i.btnAcceptar.PerformClick()
                                                      End Sub)
                f.mnuImportarModel.PerformClick()
                QuanSObri(Of frmComptesAnualsOpcionsImpressió)(Sub(o) o.btnLlistar.PerformClick())
                f.mnuExecutar.PerformClick()
            End Sub)
        Clicar(mMenú.mnuLlistatsComptesAnualsOficials)

        Assert.Equal({"Procés finalitzat"}, MsgBoxes.Vistos)
        Assert.Equal(28L, CLng(ConsultaActual("Select Count(*) From BOComptes Where BOComPGC = ?", "2008")))
        Assert.Equal("BalOficial.rpt", Path.GetFileName(Application.OpenForms.OfType(Of frmCrViewer).Last().mCryRpt.FileName))
        Dim xImport = Function(xId As String) CDbl(CostosTests.zConsultaTemporal("Select BOImportA From BalOficial Where BOId = ? And BONivell <> 9", xId))
        Assert.Equal(750.0, xImport("AB120000"))
        Assert.Equal(750.0, xImport("AB100000"))
        Assert.Equal(-1000.0, xImport("AB211000"))
        Assert.Equal(250.0, xImport("AB211072"))
        Assert.Equal(-750.0, xImport("AB300000"))
        Assert.Equal(250.0, xImport("AP407000"))
        Assert.Equal(250.0, xImport("AP495000"))
    End Sub

    ' The normal model ('N…' lines), the one the form offers a 2013FUND accounting (non-profit
    ' entities): the year's surplus reaches the balance sheet's line IV, so both totals agree.
    <Fact>
    Public Sub ComptesAnualsNormalsEntitatsSenseFinalitatLucrativa()
        zComptabilitat("Fundació Prova", 250, "2013FUND")
        CrearAssentament(LaActual.DataInici, "Dotació", {"572000001", "D", 1000}, {"100000001", "H", 1000})
        QuanSObri(Of frmComptesAnuals)(
            Sub(f)
                QuanSObri(Of frmBalOficialImportació)(Sub(i) i.btnAcceptar.PerformClick())
                f.mnuImportarModel.PerformClick()
                QuanSObri(Of frmComptesAnualsOpcionsImpressió)(Sub(o) o.btnLlistar.PerformClick())
                f.mnuExecutar.PerformClick()
            End Sub)
        Clicar(mMenú.mnuLlistatsComptesAnualsOficials)

        Assert.Equal({"Procés finalitzat"}, MsgBoxes.Vistos)
        Dim xImport = Function(xId As String) CDbl(CostosTests.zConsultaTemporal("Select BOImportA From BalOficial Where BOId = ? And BONivell <> 9", xId))
        Assert.Equal(750.0, xImport("NB100000"))
        Assert.Equal(250.0, xImport("NB211072"))
        Assert.Equal(-750.0, xImport("NB300000"))
        Assert.Equal(250.0, xImport("NP409000"))
        Assert.Equal(250.0, xImport("NP495000"))
    End Sub

End Class
