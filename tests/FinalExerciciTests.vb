Imports System.Globalization
Imports System.Threading

''' <summary>
''' The year end, opened from the main menu's Final d'Exercici on an accounting the
''' program created, its entries posted in its first month.
''' </summary>
<Collection("Programa")>
Public Class FinalExerciciTests
    Implements IDisposable

    Private ReadOnly mMenú As frmValteRenMenúGeneral
    Private ReadOnly mCultura As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        mMenú = MenúGeneral()
        NovaComptabilitat()
        mMenú.zActivarMenú(True)
        Thread.CurrentThread.CurrentCulture = New CultureInfo("ca-ES")
        CrearAssentament(LaActual.DataInici, "Capital", {"572000001", "D", 1000}, {"100000001", "H", 1000})
        MsgBoxes.Vigilar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.OfType(Of frmCrViewer).ToArray()
            f.Close()
        Next
        Thread.CurrentThread.CurrentCulture = mCultura
    End Sub

    Private Shared Function zSaldo(xCompte As String) As Double
        Return CDbl(ConsultaActual("Select Round(ComDeure13 - ComHaver13, 2) From Comptes Where ComCodi = ?", xCompte))
    End Function

    ' Closing, as the user runs it from the menu: the closing entry is made on the last day, its lines
    ' for centre xCentre where the cost option asks for one.
    Private Sub zTancament(Optional ByVal xCentre As String = "")
        QuanSObri(Of frmFinalExerciciTancament)(Sub(f)
                                                    f.txtCentre.Text = xCentre
                                                    f.btnAcceptar.PerformClick()
                                                End Sub)
        Clicar(mMenú.mnuFinalTancament)
    End Sub

    ' Obertura, as the user runs it from the menu after the closing: next year's accounting is made
    ' beside the current one and becomes the current accounting.
    Private Sub zObertura(Optional ByVal xCentre As String = "")
        zTancament(xCentre)
        MsgBoxes.Vigilar()
        QuanSObri(Of frmReacumulació)(Sub(r) r.btnAcceptar.PerformClick())
        QuanSObri(Of frmFinalExerciciObertura)(Sub(f)
                                                   f.txtNomEmpresa.Text = "Fusteria Prova SL"
                                                   f.btnAcceptar.PerformClick()
                                               End Sub)
        Clicar(mMenú.mnuFinalOberturaNova)
    End Sub

    ' Regularització 6 i 7: the expenses' and sales' balances go to the P&L account in a 'R' entry
    ' on the last day of the year.
    <Fact>
    Public Sub RegularitzacióDelsGrups6i7()
        CrearAssentament(LaActual.DataInici.AddDays(4), "Venda", {"430000001", "D", 121}, {"700000001", "H", 121})
        CrearAssentament(LaActual.DataInici.AddDays(9), "Material", {"629000001", "D", 250}, {"572000001", "H", 250})
        CrearCompte("129000001", "Resultat de l'exercici")
        QuanSObri(Of frmFinalExerciciRegularitzar6i7)(Sub(f)
                                                          f.txtCompte.Text = "129000001"
                                                          f.btnAcceptar.PerformClick()
                                                      End Sub)
        Clicar(mMenú.mnuFinalRegularització)

        Assert.StartsWith("El procés de regularització dels grups 6 i 7 ha finalitzat.", MsgBoxes.Vistos.Single())
        Assert.Equal(0.0, zSaldo("629000001"))
        Assert.Equal(0.0, zSaldo("700000001"))
        Assert.Equal(129.0, zSaldo("129000001"))
        Assert.Equal(LaActual.DataFi, CDate(ConsultaActual("Select AscData From AssentCap Where AscTipus = ?", "R")))
    End Sub

    ' Tancament: accounts 6 and 7 with a balance (not regularised) stop the closing.
    <Fact>
    Public Sub TancamentAmbComptes6i7AmbSaldoEsRefusa()
        CrearAssentament(LaActual.DataInici.AddDays(9), "Material", {"629000001", "D", 250}, {"572000001", "H", 250})
        zTancament()

        Assert.StartsWith("Hi ha comptes del grup 6 o 7 amb saldo.", MsgBoxes.Vistos.Single())
        Assert.Equal(0L, CLng(ConsultaActual("Select Count(*) From AssentCap Where AscTipus = ?", "T")))
    End Sub

    ' Tancament: the closing entry brings every balance to zero.
    <Fact>
    Public Sub TancamentDeixaElsSaldosAZero()
        zTancament()

        Assert.Equal({"Ha finalitzat el procés de tancament."}, MsgBoxes.Vistos)
        Assert.Equal(0.0, zSaldo("572000001"))
        Assert.Equal(0.0, zSaldo("100000001"))
        Assert.Equal(2L, CLng(ConsultaActual("Select Count(*) From AssentDet Inner Join AssentCap On AsdIdCap = AscIdCap Where AscTipus = ?", "T")))
    End Sub

    ' Obertura (nova comptabilitat): after the closing, next year's accounting is made from GwMod.GW
    ' beside the current one, with the chart and an opening entry that reverses the closing, and it
    ' becomes the current accounting.
    <Fact>
    Public Sub OberturaDelNouExercici()
        Dim xVella = LaActual.Camí
        zObertura()

        Dim xNova = Path.Combine(Path.GetDirectoryName(xVella), "XXXX2025.mdb")
        Assert.Equal({"Procés d'Obertura Finalitzat.", "Esteu sobre la Comptabilitat: Fusteria Prova SL", "Procés acabat"}, MsgBoxes.Vistos)
        Assert.Equal(xNova, LaActual.Camí)
        Assert.Equal(2025, LaActual.AnyInici)
        Assert.Equal(1000.0, zSaldo("572000001"))
        Assert.Equal(-1000.0, zSaldo("100000001"))
        Assert.Equal(#1/1/2025#, CDate(ConsultaActual("Select AscData From AssentCap Where AscTipus = ?", "O")))
    End Sub

    ' Obertura (actualització): an entry added to the old year after the opening, closed again, reaches
    ' next year's accounting when its opening is updated from the old year; each closing entry gives
    ' an opening entry on next year's first day.
    <Fact>
    Public Sub ActualitzacióDeLObertura()
        Dim xVella = LaActual.Camí
        zObertura()
        Dim xNova = LaActual.Camí
        Assert.True(LaActual.Carregar(xVella, False, False, True, ""))
        CrearAssentament(LaActual.DataInici.AddDays(30), "Ampliació", {"572000001", "D", 500}, {"100000001", "H", 500})
        zTancament()
        MsgBoxes.Vigilar()
        Using xDialegs As New Dialegs
            xDialegs.TriarFitxer(xNova)
            MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
            QuanSObri(Of frmReacumulació)(Sub(r) r.btnAcceptar.PerformClick())
            Clicar(mMenú.mnuFinalOberturaActualització)
        End Using

        Assert.Equal({"Esteu sobre la Comptabilitat: Fusteria Prova SL", "Procés acabat"}, MsgBoxes.Vistos.Skip(1))
        Assert.Equal(xNova, LaActual.Camí)
        Assert.Equal(1500.0, zSaldo("572000001"))
        Assert.Equal(-1500.0, zSaldo("100000001"))
        Assert.Equal(2L, CLng(ConsultaActual("Select Count(*) From AssentCap Where AscTipus = ?", "O")))
        Assert.Equal(#1/1/2025#, CDate(ConsultaActual("Select Max(AscData) From AssentCap Where AscTipus = ?", "O")))
    End Sub

    ' Obertura with the cost option: the centres and the budgets chosen in the two windows that follow
    ' go to next year's accounting, each budget's item linked to the item of the same code there.
    ' Centre A1, given transfer type 3, carries its expense on the budget into an entry "Obertura
    ' Cent.Cost." against the centre chosen as counterpart, on the item of the same code.
    <Fact>
    Public Sub OberturaAmbCentresIPressupostos()
        NovaComptabilitat(xOpcions:=AddressOf AmbCostos)
        mMenú.zActivarMenú(True)
        CrearAssentament(LaActual.DataInici, "Capital", {"572000001", "D", 1000}, {"100000001", "H", 1000})
        CostosTests.zDespesaAlCentre()
        Assert.True(New clsGwCentreCost With {.ClsComptabilitat = LaActual, .CenCodi = "B2", .CenDescripció = "Oficina"}.Crear())
        Assert.True(New clsGwPartides().Crear(LaActual, "P0") > 0)
        Dim xPre As New clsGwPressupost
        xPre.PreId = xPre.CrearNouRegistre(LaActual)
        xPre.PreCodi = "OBRA1"
        xPre.PreDataInici = LaActual.DataInici
        xPre.PreDataFi = LaActual.DataFi
        Assert.True(xPre.Desar(LaActual))
        Dim xPP As New clsGwPressupostPartides With {.PrePPreId = xPre.PreId}
        xPP.PrePIdAI = xPP.CrearNouRegistre(LaActual)
        xPP.PrePParId = New clsGwPartides().Crear(LaActual, "P1")
        xPP.PrePImport = 1000
        Assert.True(xPP.Desar1(LaActual))
        Dim xDet As New clsGwAssentDet With {.clsAssentCap = New clsGwAssentCap With {.ClsComptabilitat = LaActual}}
        xDet.Carregar(CLng(ConsultaActual("Select AsdIdDet From AssentDet Where AsdCompte = ?", "629000001")))
        xDet.PreId = xPre.PreId
        xDet.PrePParId = xPP.PrePParId
        xDet.Desar()
        CrearCompte("129000001")
        QuanSObri(Of frmFinalExerciciRegularitzar6i7)(Sub(f)
                                                          f.txtCompte.Text = "129000001"
                                                          f.txtCentre.Text = "A1"
                                                          f.btnAcceptar.PerformClick()
                                                      End Sub)
        Clicar(mMenú.mnuFinalRegularització)
        QuanSObri(Of frmCentresTria)(Sub(t)
                                         t.TreeView1.SelectedNode = t.TreeView1.Nodes.Find("B2", True).Single()
                                         t.btnAcceptar.PerformClick()
                                     End Sub)
        QuanSObri(Of frmFinalExerciciOberturaCentresdeCost)(Sub(c)
                                                               QuanSObri(Of frmFinalExerciciOberturaPressuposts)(Sub(p)
                                                                                                                    p.dgv1.Rows(0).Selected = True
                                                                                                                    p.btnAcceptar.PerformClick()
                                                                                                                End Sub)
                                                               c.dgv1.Rows(0).Cells("Tipus").Value = c.comboTots.Items(2)
                                                               MsgBoxes.Respostes.Enqueue(DialogResult.OK)
                                                               c.btnAcceptar.PerformClick()
                                                           End Sub)
        zObertura("A1")

        Assert.Equal({"Ara, escolliu el Centre de Cost que actuarà de contrapartida a l'Obertura.", "Procés d'Obertura Finalitzat.", "Esteu sobre la Comptabilitat: Fusteria Prova SL", "Procés acabat"}, MsgBoxes.Vistos)
        Assert.Equal(2025, LaActual.AnyInici)
        Assert.Equal("A1 B2", ConsultaActual("Select Min(CenCodi) & ' ' & Max(CenCodi) From Centres Where Len(CenCodi) = 2"))
        Assert.Equal("OBRA1 P1 1000", ConsultaActual("Select PreCodi & ' ' & ParCodi & ' ' & PrePImport From (Pressupost Inner Join PressupostPartides On PrePPreId = PreId) Inner Join Partides On ParId = PrePParId"))
        Assert.Equal("OBRA1", ConsultaActual("Select PreCodi From Pressupost Where PreDataFi = ?", xPre.PreDataFi))
        Assert.Equal(2L, CLng(ConsultaActual("Select Count(*) From AssentDet Inner Join AssentCap On AsdIdCap = AscIdCap Where AscDescripció = ? And AscTipus = ?", "Obertura Cent.Cost.", "O")))
        For Each xL In {({"A1", "250"}), ({"B2", "-250"})}
            Assert.Equal("629000001 D " & xL(1) & " OBRA1 P1", ConsultaActual("Select AsdCompte & ' ' & AsdDH & ' ' & AsdImport & ' ' & PreCodi & ' ' & ParCodi From (AssentDet Inner Join Pressupost On Pressupost.PreId = AssentDet.PreId) Inner Join Partides On ParId = PrePParId Where AsdCentreCost = ? And AsdDescripció = ?", xL(0), "Obertura Cent.Cost."))
        Next
    End Sub

    ' Obertura with the cost option: a centre's expense in the millions reaches the entry "Obertura
    ' Cent.Cost." to the cent.
    <Fact>
    Public Sub OberturaDeCentresAmbSaldoDeMilionsNoPerdCèntims()
        NovaComptabilitat(xOpcions:=AddressOf AmbCostos)
        mMenú.zActivarMenú(True)
        CrearAssentament(LaActual.DataInici, "Capital", {"572000001", "D", 1000}, {"100000001", "H", 1000})
        CostosTests.zDespesaAlCentre()
        Assert.True(New clsGwCentreCost With {.ClsComptabilitat = LaActual, .CenCodi = "B2", .CenDescripció = "Oficina"}.Crear())
        Dim xCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        xCap.BuscarNouAscNúmero("")
        xCap.AscData = LaActual.DataInici.AddDays(20)
        Assert.True(xCap.CrearNouAssentCap())
        For Each xL In {({"629000001", "D", "A1", "1"}), ({"572000001", "H", "", "2"})}
            Dim xDet As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = CInt(xL(3)),
                .AsdCompte = xL(0), .AsdDH = xL(1), .AsdImport = 1234317.89, .AsdCentreCost = xL(2), .AsdDescripció = "Maquinària"}
            Assert.True(xDet.CrearNouAssentDet())
            Assert.True(xDet.AcumularAssentament(1))
        Next
        CrearCompte("129000001")
        QuanSObri(Of frmFinalExerciciRegularitzar6i7)(Sub(f)
                                                          f.txtCompte.Text = "129000001"
                                                          f.txtCentre.Text = "A1"
                                                          f.btnAcceptar.PerformClick()
                                                      End Sub)
        Clicar(mMenú.mnuFinalRegularització)
        QuanSObri(Of frmCentresTria)(Sub(t)
                                         t.TreeView1.SelectedNode = t.TreeView1.Nodes.Find("B2", True).Single()
                                         t.btnAcceptar.PerformClick()
                                     End Sub)
        QuanSObri(Of frmFinalExerciciOberturaCentresdeCost)(Sub(c)
                                                               QuanSObri(Of frmFinalExerciciOberturaPressuposts)(Sub(p) p.btnAcceptar.PerformClick())
                                                               c.dgv1.Rows(0).Cells("Tipus").Value = c.comboTots.Items(2)
                                                               MsgBoxes.Respostes.Enqueue(DialogResult.OK)
                                                               c.btnAcceptar.PerformClick()
                                                           End Sub)
        zObertura("A1")

        Assert.Equal(2025, LaActual.AnyInici)
        Assert.Equal(1234567.89, CDbl(ConsultaActual("Select AsdImport From AssentDet Where AsdCentreCost = ? And AsdDescripció = ?", "A1", "Obertura Cent.Cost.")))
    End Sub

End Class
