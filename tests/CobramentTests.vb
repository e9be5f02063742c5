''' <summary>
''' A collection as the client portfolio starts one (frmCCCarteraTria: a new ccCobrCap with the
''' chosen items), recorded and posted in frmCCCobrament, reached from the main menu's "Cobraments"
''' list as a user edits it.
''' </summary>
<Collection("Programa")>
Public Class CobramentTests

    Private ReadOnly mMenú As frmValteRenMenúGeneral

    Public Sub New()
        mMenú = MenúGeneral()
        NovaComptabilitat()
        LaActual.DesarClau("DadOpCarCli", "True")
        Assert.True(LaActual.Carregar(LaActual.Camí))
        mMenú.zActivarMenú(True)
        MsgBoxes.Vigilar()
    End Sub

    ' Both forms load on Activated, which Xvfb (no window manager) never raises.
    Private Shared Sub zActivar(xForm As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(xForm, {EventArgs.Empty})
    End Sub

    ' Invoice A/7 of client 430000001 with one item of 121.00, put in a new collection.
    Private Shared Function zCobrament(ByRef xCarId As Long) As Long
        CrearCompte("430000001")
        CrearCompte("570000001")
        Dim xFac As New clsGwCCFactura With {.FacSerie = "A", .FacNúmero = 7, .FacData = LaActual.DataInici.AddDays(9),
            .FacClient = "430000001", .FacImportTotal = 121, .ClsComptabilitat = LaActual}
        Assert.True(xFac.CrearNovaFactura(LaActual))
        Dim xE As New clsGwCCEfecte
        xE.Buidar()
        xE.ClsFactura = xFac
        xE.CarFactura = xFac.FacId
        xE.CarFacturaEfecte = 1
        xE.CarImport = 121
        xE.CarVenciment = LaActual.DataInici.AddMonths(1)
        Assert.True(xE.CrearNouEfecte())
        xCarId = xE.CarId
        Dim xCob As New clsGwCCCobrament
        Dim xId = xCob.CrearNouRegistre(LaActual)
        xCob.Carregar(LaActual, xId)
        xCob.CobrCapData = LaActual.DataInici.AddDays(20)
        xCob.CobrCapClient = "430000001"
        xCob.CobrCapImport = 121
        Assert.True(xCob.Desar(LaActual))
        Assert.Equal(1, xCob.AfegirEfectesCobrar(LaActual, New Collection From {xE.CarId}))
        Return xId
    End Function

    ' Opens the collection from the list, lets xOmplir fill the form, and posts it.
    Private Function zComptabilitzar(xId As Long, xOmplir As Action(Of frmCCCobrament)) As clsGwCCCobrament
        QuanSObri(Of frmCCCobraments)(Sub(l)
                                          zActivar(l)
                                          Assert.Equal(xId, CLng(l.dgv1.CurrentRow.Cells("CobrCapId").Value))
                                          l.tsbtnEditar.PerformClick()
                                      End Sub)
        QuanSObri(Of frmCCCobrament)(Sub(f)
                                         zActivar(f)
                                         f.txtCobrCapCaixa.Text = "570000001"
                                         xOmplir(f)
                                         f.btnComptabilitzar.PerformClick()
                                     End Sub)
        Clicar(mMenú.mnuCCCobraments)
        Dim xCob As New clsGwCCCobrament
        xCob.Carregar(LaActual, xId)
        Return xCob
    End Function

    Private Shared Function zLínies(xAscIdCap As Long) As List(Of clsGwAssentDet)
        Dim xDets As New List(Of clsGwAssentDet)
        For l As Integer = 1 To 9
            Dim xDet As New clsGwAssentDet
            xDet.clsAssentCap.ClsComptabilitat = LaActual
            xDet.Carregar(xDet.CercarIdDetPerIdCapMésLínia(xAscIdCap, l))
            If xDet.AsdIdDet <> 0 Then xDets.Add(xDet)
        Next
        Return xDets
    End Function

    ' The same collection in an accounting with cost centres, whose cash account asks for one: the
    ' default centre typed in its settings, 99, is not among its centres, so the cash line fails.
    Private Function zCobramentAmbCentreInexistent(ByRef xCarId As Long) As Long
        NovaComptabilitat(xOpcions:=AddressOf AmbCostos)
        LaActual.DesarClau("DadOpCarCli", "True")
        LaActual.DesarClau("DadCentreCost", "99")
        Assert.True(LaActual.Carregar(LaActual.Camí))
        mMenú.zActivarMenú(True)
        Dim xId = zCobrament(xCarId)
        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, "570000001")
        xC.ComCostos = True
        Assert.True(xC.Desar(xC.ComCodi))
        ' The centre's notice, the error of the cash line, and Yes to cancelling.
        For i = 1 To 3
            MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Next
        Return xId
    End Function

    <Fact>
    Public Sub CobramentEnEfectiuComptabilitzat()
        Dim xCarId As Long
        Dim xCob = zComptabilitzar(zCobrament(xCarId), Sub(f) f.optEfectiu.Checked = True)

        Assert.Equal("E", xCob.CobrCapTip)
        Assert.NotEqual(0.0, xCob.CobrCapAscIdCap)
        Dim xLínies = zLínies(xCob.CobrCapAscIdCap)
        Assert.Equal({"430000001 H 121", "570000001 D 121"}, xLínies.Select(Function(d) d.AsdCompte & " " & d.AsdDH & " " & d.AsdImport))
        Assert.Equal("A/7", xLínies(0).AsdControl)
        Dim xE As New clsGwCCEfecte
        xE.Carregar(LaActual, xCarId)
        Assert.Equal("C", xE.CarSituació)
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.StartsWith(Trad(201, "Procés finalitzat", False)))
    End Sub

    <Fact>
    Public Sub CobramentAmbXecDesaElXec()
        Dim xCarId As Long
        Dim xCob = zComptabilitzar(zCobrament(xCarId), Sub(f)
                                                          f.optXec.Checked = True
                                                          f.txtXecNúmero.Text = "7700123"
                                                          f.txtXecBanc.Text = "Banc Prova"
                                                      End Sub)

        Assert.Equal("X", xCob.CobrCapTip)
        Dim xXec As New clsGwCCXec
        xXec.Carregar(LaActual, xCob.CobrCapXec)
        Assert.Equal("7700123", xXec.XecNúmero)
        Assert.Equal("430000001", xXec.XecClient)
        Assert.Equal(121.0, xXec.XecImport)
        Assert.Equal("7700123 / Banc Prova", zLínies(xCob.CobrCapAscIdCap)(1).AsdControl)
    End Sub

    ' An amount that differs from the items' sum would leave the entry unbalanced: nothing is posted.
    <Fact>
    Public Sub CobramentQueNoQuadraNoEsComptabilitza()
        Dim xCarId As Long
        Dim xCob = zComptabilitzar(zCobrament(xCarId), Sub(f) f.txtCobrCapImport.Text = "100.00")

        Assert.Equal(0.0, xCob.CobrCapAscIdCap)
        Assert.Equal(100.0, xCob.CobrCapImport)
        Assert.Contains(Trad("La suma d'efectes no quadra amb l'import del cobrament{ES}La suma de efectos no cuadra con el importe del cobro", "", False), MsgBoxes.Vistos)
        Dim xE As New clsGwCCEfecte
        xE.Carregar(LaActual, xCarId)
        Assert.Equal("", xE.CarSituació)
    End Sub

    ' The cash line fails and the user cancels: the entry begun (its client line, added into the
    ' chart) is undone and the item stays pending, as the unposted collection says.
    <Fact>
    Public Sub CobramentCancelatNoDeixaAssentamentAMigFer()
        Dim xCarId As Long
        Dim xCob = zComptabilitzar(zCobramentAmbCentreInexistent(xCarId), Sub(f) f.optEfectiu.Checked = True)

        Assert.Contains(Trad(3.002, "Procés cancelat.", False), MsgBoxes.Vistos)
        Assert.Equal(0.0, xCob.CobrCapAscIdCap)
        Assert.Equal("0 0", ConsultaActual("Select (Select Count(*) From AssentCap) & ' ' & (Select Count(*) From AssentDet)"))
        Assert.Equal("0 0", ConsultaActual("Select ComHaver13 & ' ' & ComDeure13 From Comptes Where ComCodi = ?", "430000001"))
        Assert.Equal("0 0", ConsultaActual("Select ComHaver13 & ' ' & ComDeure13 From Comptes Where ComCodi = ?", "570000001"))
        Assert.Equal("", ConsultaActual("Select CarSituació From ccCartera Where CarId = ?", xCarId) & "")
    End Sub

    ' Cancelled once, the posting is run again on the same card once the centre exists: it posts
    ' in full.
    <Fact>
    Public Sub CobramentComptabilitzatDespresDUnCancelament()
        Dim xCarId As Long
        Dim xCob = zComptabilitzar(zCobramentAmbCentreInexistent(xCarId), Sub(f)
                                                                              f.optEfectiu.Checked = True
                                                                              f.btnComptabilitzar.PerformClick()
                                                                              Assert.True(New clsGwCentreCost With {.ClsComptabilitat = LaActual, .CenCodi = "99", .CenDescripció = "General"}.Crear())
                                                                          End Sub)

        Assert.Contains(Trad(201, "Procés finalitzat", False), MsgBoxes.Vistos)
        Assert.NotEqual(0.0, xCob.CobrCapAscIdCap)
        Assert.Equal({"430000001 H 121", "570000001 D 121"}, zLínies(xCob.CobrCapAscIdCap).Select(Function(d) d.AsdCompte & " " & d.AsdDH & " " & d.AsdImport))
    End Sub

End Class
