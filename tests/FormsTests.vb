Imports System.Reflection

''' <summary>
''' Forms that the main menu or another window opens, each opened as its caller opens it, on an
''' accounting the program created and loaded as the menu does.
''' </summary>
<Collection("Programa")>
Public Class FormsTests

    ''' <summary>
    ''' The main menu from MenúGeneral, kept so that each test opens its jobs by clicking the menu's
    ''' own items through Clicar.
    ''' </summary>
    Private ReadOnly mMenú As frmValteRenMenúGeneral

    ''' <summary>
    ''' Runs before every test, so each test gets its own empty accounting in a new temp folder.
    ''' MenúGeneral must come first because the menu's Load makes a new LaActual, which
    ''' NovaComptabilitat then fills; MenúGeneral also closes any windows an earlier test left open
    ''' and clears their menu checks.
    ''' </summary>
    Public Sub New()
        mMenú = MenúGeneral()
        NovaComptabilitat()
        mMenú.zActivarMenú(True)
        MsgBoxes.Vigilar()
    End Sub

    ' Shows xForm modally as its caller does; once shown, xFer runs and the form is closed if still open.
    Private Shared Sub zObrir(xForm As Form, xFer As Action)
        ' Unlike QuanSObri, the handler is tied to this one instance, so it suits forms the test
        ' builds and fills itself. BeginInvoke posts the step so that it runs from ShowDialog's
        ' modal loop after the Shown handlers have returned, not in the middle of them.
        AddHandler xForm.Shown, Sub() xForm.BeginInvoke(New MethodInvoker(
            Sub()
                xFer()
                ' ShowDialog returns only when the form closes, so this close ends the call. It is
                ' skipped when the step's own button already closed the form.
                If Not xForm.IsDisposed AndAlso xForm.Visible Then xForm.Close()
            End Sub))
        xForm.ShowDialog()
    End Sub

    ' A private step of a form that a modal picker would otherwise start.
    Private Shared Sub zCridar(xForm As Form, xNom As String, ParamArray xArgs() As Object)
        ' GetMethod with NonPublic and Instance finds the form's private instance method by name.
        ' A wrong name gives Nothing, and Invoke then fails with a null reference. An exception
        ' thrown inside the method arrives wrapped in a TargetInvocationException.
        xForm.GetType().GetMethod(xNom, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(xForm, xArgs)
    End Sub

    ''' <summary>
    ''' Reloads a line from the accounting by its id, so the asserts see what the forms saved rather
    ''' than the object the test still holds. The header is pointed at LaActual first so that the
    ''' load reads the accounting just created.
    ''' </summary>
    Private Shared Function zLínia(xAsdIdDet As Long) As clsGwAssentDet
        Dim xDet As New clsGwAssentDet
        xDet.clsAssentCap.ClsComptabilitat = LaActual
        xDet.Carregar(xAsdIdDet)
        Return xDet
    End Function

    <Fact>
    Public Sub TeclesDeFuncióDesadesITornadesALlegir()
        ' The step is queued before the click because the click shows the form modally. The timer
        ' then runs the step inside that modal loop. Grid row i becomes slot i, as the asserts
        ' below check for rows 1 and 10.
        QuanSObri(Of frmTeclesDeFunció)(Sub(f)
                                             f.dgv1.Rows(1).Cells("colDescripció").Value = "Pagament per banc"
                                             f.dgv1.Rows(10).Cells("colDescripció").Value = "Cobrament"
                                             f.btnAcceptar.PerformClick()
                                         End Sub)
        Clicar(mMenú.mnuUtilsActualTeclesDeFunció)
        ' Every slot, 0 to 10, is overwritten in memory before the reload. A slot still holding
        ' "?" afterwards would mean Carregar did not read it from the file. Slot 0, which the grid
        ' never touched, must come back empty.
        For i = 0 To 10
            LaActual.TeclesDeFunció(i) = "?"
        Next
        Assert.True(LaActual.Carregar(LaActual.Camí))
        Assert.Equal("", LaActual.TeclesDeFunció(0))
        Assert.Equal("Pagament per banc", LaActual.TeclesDeFunció(1))
        Assert.Equal("Cobrament", LaActual.TeclesDeFunció(10))
    End Sub

    <Fact>
    Public Sub SaldosReacumulatsDesprésDeCanviarUnAssentament()
        Dim xDet = Assentament(LaActual.DataInici.AddDays(9), {"629000001", "D", 100.0, ""})(0)
        ' The line is accumulated at 100, then changed to 250 and saved directly. Only the
        ' reaccumulation job opened below can bring the totals to 250.
        Assert.True(xDet.AcumularAssentament(1))
        xDet.AsdImport = 250
        xDet.Desar()

        QuanSObri(Of frmReacumulació)(Sub(f) f.btnAcceptar.PerformClick())
        Clicar(mMenú.mnuReacumularAssentaments)

        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, "629000001")
        Assert.Equal(250.0, xC.ComDeure(13))
        ' With levels "2349", "62" is the two-digit ancestor of 629000001. Its debit must also be
        ' 250, which shows the job carries totals up the levels.
        xC.Carregar(LaActual, "62")
        Assert.Equal(250.0, xC.ComDeure(13))
        Assert.Equal(0.0, xC.ComHaver(13))
    End Sub

    ' An effect of the client portfolio, of invoice 1.
    Private Shared Function zEfecte(xLínia As Integer, xImport As Double) As Long
        ' Always on invoice 1, due two months after the accounting's start. The returned CarId is
        ' what the remittance picker would hand back.
        Dim xE As New clsGwCCEfecte
        xE.Buidar()
        xE.ClsFactura.ClsComptabilitat = LaActual
        xE.CarFactura = 1
        xE.CarFacturaEfecte = xLínia
        xE.CarImport = xImport
        xE.CarVenciment = LaActual.DataInici.AddMonths(2)
        Assert.True(xE.CrearNouEfecte())
        Return xE.CarId
    End Function

    ' A new remittance as frmCCDescomptes.xNou makes it, then opened as its xEditar opens it, where
    ' xEfectes come back from the portfolio picker.
    Private Shared Function zRemesa(ParamArray xEfectes() As Long) As Long
        ' The remittance is created and saved first, with a description built from its id. Only
        ' then is it edited. The Collection stands in for the picker's selection.
        Dim xRem As New clsGwCCDescompte
        Dim xId As Long = xRem.CrearNouRegistre(LaActual)
        xRem.Carregar(LaActual, xId)
        xRem.DescCapDescripció = "Rem.Desc." & xRem.DescCapId
        xRem.Desar(LaActual)
        Dim xCol As New Collection
        For Each xE In xEfectes
            xCol.Add(xE)
        Next
        Dim xF As New frmCCDescompte With {.mDescCapId = xId}
        zObrir(xF, Sub()
                       zCridar(xF, "zAfegirEfectes", xCol)
                       xF.btnDesar_i_Sortir.PerformClick()
                   End Sub)
        xF.Dispose()
        Return xId
    End Function

    <Fact>
    Public Sub RemesaDeDescompteCreadaAmbDosEfectes()
        ' The remittance total is the sum of its effects: 300 + 200.5 = 500.5.
        Dim xId = zRemesa(zEfecte(1, 300), zEfecte(2, 200.5))
        Dim xRem As New clsGwCCDescompte
        xRem.Carregar(LaActual, xId)
        Assert.Equal(2, xRem.xEfectesQuants)
        Assert.Equal(500.5, xRem.DescCapImport)
    End Sub

    <Fact>
    Public Sub EfecteJaDescomptatNoEntraEnUnaAltraRemesa()
        ' The same effect goes into both remittances. The second must keep only the 80 effect, and
        ' a message must name the first remittance by its id.
        Dim xE = zEfecte(1, 300)
        Dim xPrimera = zRemesa(xE)
        Dim xSegona = zRemesa(xE, zEfecte(2, 80))
        Dim xRem As New clsGwCCDescompte
        xRem.Carregar(LaActual, xSegona)
        Assert.Equal(1, xRem.xEfectesQuants)
        Assert.Equal(80.0, xRem.DescCapImport)
        Assert.Contains(MsgBoxes.Vistos, Function(x) x.Contains("remesa de descompte " & xPrimera))
    End Sub

    <Fact>
    Public Sub RemesaDeDescompteComptabilitzada()
        ' Effects need a real invoice with client and discount accounts. The four accounts are
        ' created so that the posting can update their balances.
        Dim xFac As New clsGwCCFactura
        xFac.Buidar()
        xFac.FacSerie = "A"
        xFac.FacNúmero = 7
        xFac.FacData = LaActual.DataInici
        xFac.FacClient = "430000001"
        xFac.FacDescompte = "431100001"
        Assert.True(xFac.CrearNovaFactura(LaActual))
        For Each xCodi In {"430000001", "431100001", "572000001", "520800001"}
            CrearCompte(xCodi)
        Next
        Dim xEfectes As New List(Of Long)
        For Each xImport In {300.0, 200.5}
            Dim xE As New clsGwCCEfecte
            xE.Buidar()
            xE.ClsFactura.ClsComptabilitat = LaActual
            xE.CarFactura = xFac.FacId
            xE.CarFacturaEfecte = xEfectes.Count + 1
            xE.CarImport = xImport
            xE.CarVenciment = LaActual.DataInici.AddMonths(2)
            Assert.True(xE.CrearNouEfecte())
            xEfectes.Add(xE.CarId)
        Next
        Dim xId = zRemesa(xEfectes.ToArray())
        ' The saved remittance is reopened in a fresh form, as the list would reopen it. Date,
        ' cash account and discount account are entered there before it is posted.
        Dim xF As New frmCCDescompte With {.mDescCapId = xId}
        zObrir(xF, Sub()
                       xF.dtpDescCapData.Value = LaActual.DataInici.AddDays(14)
                       xF.txtDescCapCaixa.Text = "572000001"
                       xF.txtDescCapDescompte.Text = "520800001"
                       xF.btnComptabilitzar.PerformClick()
                   End Sub)
        xF.Dispose()

        Dim xRem As New clsGwCCDescompte
        xRem.Carregar(LaActual, xId)
        ' A nonzero entry id shows that posting wrote an accounting entry.
        Assert.NotEqual(0.0, xRem.DescCapAscIdCap)
        Dim xE2 As New clsGwCCEfecte
        xE2.Carregar(LaActual, xEfectes(1))
        Assert.Equal("D", xE2.CarSituació)
        Dim xC As New clsGwCompte
        ' Debits are positive. 572 and 4311 each gain 500.5, while 5208 and 430 lose 500.5, so the
        ' four balances add up to zero. CDbl is needed because the inner arrays hold Object.
        For Each xSaldo In {({"572000001", 500.5}), ({"431100001", 500.5}), ({"520800001", -500.5}), ({"430000001", -500.5})}
            xC.Carregar(LaActual, xSaldo(0))
            Assert.Equal(CDbl(xSaldo(1)), xC.ComSaldoFinal, 2)
        Next
    End Sub

    ''' <summary>
    ''' The record gets its id from CrearNouRegistre and is then filled and saved, due one month
    ''' after the start. VenPagControl holds the invoice reference that the queries later match on.
    ''' </summary>
    Private Shared Sub zPagament(xProveïdor As String, xImport As Double, xFactura As String)
        Dim xV As New clsGwVencimPaga
        xV.Buidar()
        xV.VenPagId = xV.CrearNouRegistre(LaActual)
        xV.VenPagData = LaActual.DataInici
        xV.VenPagVenciment = LaActual.DataInici.AddMonths(1)
        xV.VenPagProveidor = xProveïdor
        xV.VenPagImport = xImport
        xV.VenPagControl = xFactura
        Assert.True(xV.Desar(LaActual))
    End Sub

    ' Importació, as frmVencimPaga's menu opens it, of the selected payables of xOrigen.
    Private Shared Sub zImportarPagaments(xOrigen As String)
        ' The origin path is typed into txtAddicional and the grid is filled through the private
        ' zOmplirGrid. Every row is then selected before the import.
        Dim xF As New frmVencimPagaImportar
        zObrir(xF, Sub()
                       xF.txtAddicional.Text = xOrigen
                       zCridar(xF, "zOmplirGrid")
                       xF.dgv1.SelectAll()
                       xF.btnImportar.PerformClick()
                   End Sub)
        xF.Dispose()
    End Sub

    <Fact>
    Public Sub VencimentsAPagarImportatsDUnaAltraComptabilitat()
        zPagament("400000001", 121, "F-1")
        zPagament("400000002", 60.5, "F-2")
        Dim xOrigen = LaActual.Camí
        ' NovaComptabilitat replaces LaActual with an empty accounting, so the import reads from
        ' the first accounting into the second. The queued Yes answers the question the import
        ' asks.
        NovaComptabilitat()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        zImportarPagaments(xOrigen)
        ' ConsultaActual opens its own read-only connection, so the counts reflect data the import
        ' actually saved.
        Assert.Equal(2, CInt(ConsultaActual("Select Count(*) From VencimPaga")))
        Assert.Equal(60.5, CDbl(ConsultaActual("Select VenPagImport From VencimPaga Where VenPagControl = ?", "F-2")))
    End Sub

    <Fact>
    Public Sub PagamentsJaImportatsEsPodenExcloure()
        zPagament("400000001", 121, "F-1")
        Dim xOrigen = LaActual.Camí
        NovaComptabilitat()
        ' The same payable already exists in the target accounting. The count of 1 after the
        ' import shows the copy from the origin was left out.
        zPagament("400000001", 121, "F-1")
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        zImportarPagaments(xOrigen)
        Assert.Equal(1, CInt(ConsultaActual("Select Count(*) From VencimPaga")))
    End Sub

    Private Shared Function zCobrament(xClient As String, xImport As Double, xFactura As String) As Long
        Dim xV As New clsGwVencimCobr
        xV.Buidar()
        xV.VenCobId = xV.CrearNouRegistre(LaActual)
        xV.VenCobData = LaActual.DataInici
        xV.VenCobVenciment = LaActual.DataInici.AddMonths(1)
        xV.VenCobClient = xClient
        xV.VenCobImport = xImport
        xV.VenCobControl = xFactura
        Assert.True(xV.Desar(LaActual))
        Return xV.VenCobId
    End Function

    <Fact>
    Public Sub VencimentCobratDesDUnAssentament()
        ' Both bills belong to the same client, but the entry pays 100 with reference F-7. Element
        ' (1) is the credit line on 430000001. Only the 100 bill must be marked collected, with
        ' the entry's date, and the line's type becomes "P".
        Dim xCobrat = zCobrament("430000001", 100, "F-7")
        Dim xAltre = zCobrament("430000001", 40, "F-8")
        Dim xDet = Assentament(LaActual.DataInici.AddDays(9), {"572000001", "D", 100.0, "F-7"}, {"430000001", "H", 100.0, "F-7"})(1)
        Dim xF As New frmVencimCobrCobr
        With xF
            .mClsAssentCap = xDet.clsAssentCap
            .mClsAssentDet = xDet
            .mClientNom = "Compte 430000001"
            zObrir(xF, Sub() xF.btnAcceptar.PerformClick())
            .Dispose()
        End With
        Dim xV As New clsGwVencimCobr
        xV.Carregar(LaActual, xCobrat)
        Assert.Equal("CB", xV.VenCobSituació)
        Assert.Equal(xDet.clsAssentCap.AscData, xV.VenCobDataSituació)
        xV.Carregar(LaActual, xAltre)
        Assert.Equal("", xV.VenCobSituació)
        Assert.Equal("P", zLínia(xDet.AsdIdDet).AsdTipus)
    End Sub

    ' frmAssentamentEdit opens frmVencimCobrEntr for a "V" line: a bank typed on one generated row
    ' goes to that row's bill only, and the line is marked "V".
    <Fact>
    Public Sub VencimentsDUnAssentamentAmbElBancDeLaFila()
        ' Element (0) is the debit line on 430000001. Two bills are generated and a bank is typed
        ' on row 1 only. Exactly one bill must carry "B2".
        Dim xDet = Assentament(LaActual.DataInici.AddDays(9), {"430000001", "D", 100.0, "F-9"}, {"700000001", "H", 100.0, "F-9"})(0)
        Dim xF As New frmVencimCobrEntr
        With xF
            .mClsAssentCap = xDet.clsAssentCap
            .mClsAssentDet = xDet
            zObrir(xF, Sub()
                           xF.txtQuants.Text = "2"
                           xF.btnGenerar.PerformClick()
                           xF.dgv1.Rows(1).Cells("VenCobBanc").Value = "B2"
                           xF.btnDesar_i_Sortir.PerformClick()
                       End Sub)
            .Dispose()
        End With
        Assert.Equal(2, CInt(ConsultaActual("Select Count(*) From VencimCobr Where VenCobAsdIdDet = ?", xDet.AsdIdDet)))
        Assert.Equal(1, CInt(ConsultaActual("Select Count(*) From VencimCobr Where VenCobBanc = ?", "B2")))
        Assert.Equal("V", zLínia(xDet.AsdIdDet).AsdTipus)
    End Sub

    Private Shared Function zPagat(xVenPagControl As String) As String
        ' Concatenating with "" turns a null situation, or a missing row, into an empty string for
        ' the asserts.
        Return ConsultaActual("Select VenPagSituació From VencimPaga Where VenPagControl = ?", xVenPagControl) & ""
    End Function

    ' frmAssentamentEdit opens frmVencimPagaPaga for a debit on a payables account; xTriar picks rows.
    Private Shared Function zPagar(xImport As Double, xFactura As String, Optional xTriar As Integer = -1) As clsGwAssentDet
        ' The default of -1 selects no row, leaving the form's own choice of bill.
        Dim xDet = Assentament(LaActual.DataInici.AddDays(9), {"400000001", "D", xImport, xFactura}, {"572000001", "H", xImport, xFactura})(0)
        Dim xF As New frmVencimPagaPaga
        With xF
            .mClsAssentCap = xDet.clsAssentCap
            .mClsAssentDet = xDet
            .mProveïdorNom = "Compte 400000001"
            zObrir(xF, Sub()
                           If xTriar >= 0 Then xF.dgv1.Rows(xTriar).Selected = True
                           xF.btnAcceptar.PerformClick()
                       End Sub)
            .Dispose()
        End With
        Return xDet
    End Function

    <Fact>
    Public Sub VencimentPagatDesDUnAssentament()
        zPagament("400000001", 121, "F-1")
        zPagament("400000001", 50, "F-2")
        Dim xDet = zPagar(121, "F-1")
        Assert.Equal("PG", zPagat("F-1"))
        Assert.Equal("", zPagat("F-2"))
        Assert.Equal("Q", zLínia(xDet.AsdIdDet).AsdTipus)
    End Sub

    <Fact>
    Public Sub PagamentQueNoQuadraEsPotCancellar()
        zPagament("400000001", 50, "F-2")
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        ' The payment of 121 has no reference and row 0 holds a 50 bill, so the amounts do not
        ' match. The warning is answered Yes, which leaves the bill unpaid and the line's type
        ' empty.
        Dim xDet = zPagar(121, "", 0)
        Assert.Contains(MsgBoxes.Vistos, Function(x) x.Contains("ATENCI"))
        Assert.Equal("", zPagat("F-2"))
        Assert.Equal("", zLínia(xDet.AsdIdDet).AsdTipus)
    End Sub

    ' A budget as frmPressupost's Nou makes it, then edited in the form its xEditar opens.
    Private Shared Function zEditarPressupost(xCodi As String, xInici As Date, xFi As Date) As clsGwPressupost
        ' The record is first saved with today's dates, as Nou does, and is then edited in the
        ' card.
        Dim xP As New clsGwPressupost
        xP.Buidar()
        xP.PreId = xP.CrearNouRegistre(LaActual)
        xP.PreDataInici = Today
        xP.PreDataFi = Today
        xP.Desar(LaActual, Nothing)
        Dim xF As New frmPressupostFitxa
        xF.mPreId = xP.PreId
        xF.lblAvís.Text = "Pressupost"
        zObrir(xF, Sub()
                       xF.txtPreCodi.Text = xCodi
                       xF.txtPreDesc.Text = "Obra nau"
                       ' CStr formats the date in the thread's ca-ES culture, so it is typed the
                       ' way the program's users would type it.
                       xF.txtPreDataInici.Text = CStr(xInici)
                       xF.txtPreDataFi.Text = CStr(xFi)
                       xF.btnSortir.PerformClick()
                   End Sub)
        xF.Dispose()
        xP.Carregar(LaActual, xP.PreId)
        Return xP
    End Function

    <Fact>
    Public Sub PressupostEditatALaFitxa()
        Dim xP = zEditarPressupost("OBRA-24", #1/1/2024#, #12/31/2024#)
        Assert.Equal("OBRA-24", xP.PreCodi)
        Assert.Equal("Obra nau", xP.PreDesc)
        Assert.Equal(#12/31/2024#, xP.PreDataFi)
    End Sub

    <Fact>
    Public Sub PressupostQueAcabaAbansDeComençarNoEsDesa()
        ' Here the end comes before the start. The save is refused, so the reloaded record still
        ' has an empty code.
        Dim xP = zEditarPressupost("OBRA-24", #12/31/2024#, #1/1/2024#)
        Assert.Equal("", xP.PreCodi)
    End Sub

    ' frmAssentamentsPredef opens the dialog on a line's amount; the amount comes back when accepted.
    Private Shared Function zFórmula(xImport As String, xEntrada As String, xFórmula As Boolean) As String
        Dim xF As New frmAssentamentsPredefFormula
        xF.txtformula.Text = xImport
        ' The radio buttons are preset from a leading "=", as the calling form does, before the
        ' step switches them.
        If Left(xF.txtformula.Text, 1) = "=" Then xF.rbtnFormula.Checked = True Else xF.rbtnNum.Checked = True
        zObrir(xF, Sub()
                       xF.rbtnFormula.Checked = xFórmula
                       xF.rbtnNum.Checked = Not xFórmula
                       xF.txtformula.Text = xEntrada
                       xF.btnAcceptar.PerformClick()
                   End Sub)
        ' mCancelar means the dialog refused the input, and then Nothing is returned instead of
        ' the text.
        Dim xResultat As String = IIf(xF.mCancelar, Nothing, xF.txtformula.Text)
        xF.Dispose()
        Return xResultat
    End Function

    <Fact>
    Public Sub FórmulaDAssentamentPredefinitAvaluada()
        Dim xFórmula = zFórmula("", "[N1] x 0,21 + [n2]", True)
        Assert.Equal("=[N1] x 0,21 + [n2]", xFórmula)
        ' Accepting a formula prefixes it with "=". With [N1] = 1000 and [n2] = 10, 1000 × 0,21 +
        ' 10 = 220; the lower-case n is accepted and the comma is the decimal separator.
        Assert.Equal(220.0, AssPredefCalcularFòrmula(xFórmula, 1000, 10, 0, 0), 2)
    End Sub

    <Fact>
    Public Sub FórmulaAmbUnParàmetreQueNoExisteixNoEsTorna()
        ' [n5] is not one of the parameters, so the dialog cancels and no text comes back.
        Assert.Null(zFórmula("=[n1]", "[n5]*2", True))
    End Sub

    ' frmAdjudicacions opens the detail on a double-click of a row of its grid.
    Private Shared Function zDetall(xDets As List(Of clsGwAssentDet), xCompte As String, xFer As Action(Of frmDetallAssent)) As frmDetallAssent
        ' The form is returned undisposed so the test can read pbComprovacioExistosa after it
        ' closes; the caller disposes it. mTotalDistribuir matches the 100 of the test entries.
        Dim xF As New frmDetallAssent
        With xF
            .mNumAss = xDets(0).clsAssentCap.AscNúmero
            .mCompteAss = xCompte
            .mAscDiari = xDets(0).clsAssentCap.AscDiari
            .mTotalDistribuir = 100
            zObrir(xF, Sub() xFer(xF))
        End With
        Return xF
    End Function

    <Fact>
    Public Sub DetallDeLAssentamentDesDUnaLíniaDAdjudicacions()
        ' Two debit lines on 629000001, of 60 and 40. The grid shows just those two rows, and only
        ' the second row is given the budget.
        Dim xDets = Assentament(LaActual.DataInici.AddDays(9), {"629000001", "D", 60.0, ""}, {"629000001", "D", 40.0, ""}, {"572000001", "H", 100.0, ""})
        Dim xP As New clsGwPressupost
        xP.PreId = xP.CrearNouRegistre(LaActual)
        xP.PreCodi = "OBRA"
        xP.Desar(LaActual)
        Dim xFiles As Integer
        Dim xF = zDetall(xDets, "629000001", Sub(f)
                                                  xFiles = f.dgv1.Rows.Count
                                                  f.dgv1.Rows(1).Cells("PreCodi").Value = "OBRA"
                                                  f.btnAcceptar.PerformClick()
                                              End Sub)
        Assert.Equal(2, xFiles)
        Assert.True(xF.pbComprovacioExistosa)
        xF.Dispose()
        Assert.Equal(CStr(xP.PreId), zLínia(xDets(1).AsdIdDet).PreId)
        Assert.NotEqual(CStr(xP.PreId), zLínia(xDets(0).AsdIdDet).PreId)
    End Sub

    <Fact>
    Public Sub PartidaSensePressupostNoEsDesa()
        ' A budget item typed with no budget is refused. The check fails and a message naming the
        ' item is shown.
        Dim xDets = Assentament(LaActual.DataInici.AddDays(9), {"629000001", "D", 100.0, ""}, {"572000001", "H", 100.0, ""})
        Dim xF = zDetall(xDets, "629000001", Sub(f)
                                                  f.dgv1.Rows(0).Cells("ParCodi").Value = "MAT"
                                                  f.btnAcceptar.PerformClick()
                                              End Sub)
        Assert.False(xF.pbComprovacioExistosa)
        xF.Dispose()
        Assert.Contains(MsgBoxes.Vistos, Function(x) x.Contains("Partida"))
    End Sub

End Class
