Imports System.Globalization
Imports System.Threading

''' <summary>
''' The analytical listings, opened from the main menu's listings on an accounting the
''' program created, with a sale to a client and an expense posted in its first month.
''' </summary>
<Collection("Programa")>
Public Class LlistatsTests
    Implements IDisposable

    Private ReadOnly mMenú As frmValteRenMenúGeneral
    Private ReadOnly mCultura As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        mMenú = MenúGeneral()
        NovaComptabilitat()
        mMenú.zActivarMenú(True)
        Thread.CurrentThread.CurrentCulture = New CultureInfo("ca-ES")
        CrearAssentament(LaActual.DataInici.AddDays(4), "Venda", {"430000001", "D", 121}, {"700000001", "H", 121})
        CrearAssentament(LaActual.DataInici.AddDays(9), "Material", {"629000001", "D", 250}, {"572000001", "H", 250})
        MsgBoxes.Vigilar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.OfType(Of frmCrViewer).ToArray()
            f.Close()
        Next
        Thread.CurrentThread.CurrentCulture = mCultura
    End Sub

    Private Shared Function zVisor() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Return Application.OpenForms.OfType(Of frmCrViewer).Last().mCryRpt
    End Function

    ' Valors acumulats 14 Periodes: the chart's range and the concepts ticked go to the report.
    <Fact>
    Public Sub ValorsAcumulats14Periodes()
        QuanSObri(Of frmLlistatAcum14Per)(Sub(f)
                                              f.chkSaldoMensual.Checked = True
                                              f.chkSaldoAcumAnual.Checked = True
                                              f.btnLlistar.PerformClick()
                                          End Sub)
        Clicar(mMenú.mnuLlistatsValorsAcumulats14Periodes)

        Assert.Empty(MsgBoxes.Vistos)
        Dim xRpt = zVisor()
        Assert.Equal("ValAcum14Per.rpt", Path.GetFileName(xRpt.FileName))
        Assert.Equal("43", Paràmetre(xRpt, "pCompteA"))
        Assert.Equal("700000001", Paràmetre(xRpt, "pCompteZ"))
        Assert.Equal(True, Paràmetre(xRpt, "pSM"))
    End Sub

    ' A year from July 2023 to June 2024: the report's period text names both years.
    <Fact>
    Public Sub ValorsAcumulats14PeriodesDUnExerciciDeJuliol()
        NovaComptabilitat(xAny:=2023, xMes:=7)
        mMenú.zActivarMenú(True)
        CrearAssentament(LaActual.DataInici.AddDays(4), "Venda", {"430000001", "D", 121}, {"700000001", "H", 121})
        MsgBoxes.Vigilar()
        QuanSObri(Of frmLlistatAcum14Per)(Sub(f)
                                              f.chkSaldoMensual.Checked = True
                                              f.btnLlistar.PerformClick()
                                          End Sub)
        Clicar(mMenú.mnuLlistatsValorsAcumulats14Periodes)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("2023-2024", Paràmetre(zVisor(), "pPeriodeText"))
    End Sub

    ' With no concept ticked the listing is refused.
    <Fact>
    Public Sub ValorsAcumulatsSenseConcepteEsRefusa()
        Dim xVisors = Application.OpenForms.OfType(Of frmCrViewer).Count()
        QuanSObri(Of frmLlistatAcum14Per)(Sub(f)
                                              For Each c In {f.chkDeureMensual, f.chkHaverMensual, f.chkSaldoMensual, f.chkDeureAcumAnual, f.chkHaverAcumAnual, f.chkSaldoAcumAnual}
                                                  c.Checked = False
                                              Next
                                              f.btnLlistar.PerformClick()
                                          End Sub)
        Clicar(mMenú.mnuLlistatsValorsAcumulats14Periodes)

        Assert.Equal({"No heu seleccionat cap concepte per llistar"}, MsgBoxes.Vistos)
        Assert.Equal(xVisors, Application.OpenForms.OfType(Of frmCrViewer).Count())
    End Sub

    ' Resum per Clients: each client account's debit of the periods goes to the temporary table.
    <Fact>
    Public Sub ResumPerClients()
        QuanSObri(Of frmResumCliPro)(Sub(f) f.btnLlistar.PerformClick())
        Clicar(mMenú.mnuLlistatsResumCliPro)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("ResCliProNet.rpt", Path.GetFileName(zVisor().FileName))
        Assert.Equal("Cli", Paràmetre(zVisor(), "pCliPro"))
        Assert.Equal(121.0, CDbl(CostosTests.zConsultaTemporal("Select RCP_AcumulatCompte From ResCliProNet Where RCP_Compte = ?", "430000001")))
    End Sub

    ' Grouped by NIF, a client with no NIF keeps its own amount as its group's, so a lower bound it
    ' passes leaves it in the listing.
    <Fact>
    Public Sub ResumPerClientsSenseNifAmbUnMínim()
        QuanSObri(Of frmResumCliPro)(Sub(f)
                                         f.txtAcumulatA.Text = "100"
                                         f.btnLlistar.PerformClick()
                                     End Sub)
        Clicar(mMenú.mnuLlistatsResumCliPro)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(121.0, CDbl(CostosTests.zConsultaTemporal("Select RCP_AcumulatNif From ResCliProNet Where RCP_Compte = ?", "430000001")))
    End Sub

    ' Relació de Despeses: each expense line of the periods goes to the temporary table.
    <Fact>
    Public Sub RelacióDeDespeses()
        QuanSObri(Of frmRelacDespeses)(Sub(f)
                                           f.optDespeses.Checked = True
                                           f.btnLlistar.PerformClick()
                                       End Sub)
        Clicar(mMenú.mnuLlistatsRelacDespeses)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("D", Paràmetre(zVisor(), "pTipusI_D"))
        Assert.Equal(250.0, CDbl(CostosTests.zConsultaTemporal("Select RelDesImport From RelacDespeses Where RelDesAsdCompte = ?", "629000001")))
        Assert.Equal(1L, CLng(CostosTests.zConsultaTemporal("Select Count(*) From RelacDespeses")))
    End Sub

End Class
