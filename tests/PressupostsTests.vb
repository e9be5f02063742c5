''' <summary>
''' Budget items, budgets and their reports, opened from the main menu's toolbar and
''' the cost listings of an accounting made with the cost option (centres of 2 characters).
''' </summary>
<Collection("Programa")>
Public Class PressupostsTests

    Private ReadOnly mMenú As frmValteRenMenúGeneral

    Public Sub New()
        mMenú = MenúGeneral()
        NovaComptabilitat(xOpcions:=AddressOf AmbCostos)
        mMenú.zActivarMenú(True)
        MsgBoxes.Vigilar()
    End Sub

    ' Budget "OBRA1" with item P1 and centre A1, made by the program's classes; returns its id.
    Private Shared Function zPressupost() As Long
        Dim xPartida As New clsGwPartides
        Assert.True(xPartida.Crear(LaActual, "P1") > 0)
        xPartida.ParCodi = "P1"
        xPartida.ParDesc = "Material"
        Assert.True(xPartida.Desar(LaActual))
        If CLng(ConsultaActual("Select Count(*) From Centres Where CenCodi = ?", "A1")) = 0 Then
            Dim xCentre As New clsGwCentreCost With {.ClsComptabilitat = LaActual, .CenCodi = "A1", .CenDescripció = "Taller"}
            Assert.True(xCentre.Crear())
        End If
        Dim xPre As New clsGwPressupost
        xPre.PreId = xPre.CrearNouRegistre(LaActual)
        Assert.NotEqual(0L, xPre.PreId)
        xPre.PreCodi = "OBRA1"
        xPre.PreDesc = "Obra u"
        xPre.PreDataInici = LaActual.DataInici
        xPre.PreDataFi = LaActual.DataFi
        Assert.True(xPre.Desar(LaActual))
        Return xPre.PreId
    End Function

    ' Partides Pressupostaries > Nou: the code asked for makes the item, whose card opens to give it
    ' its description.
    <Fact>
    Public Sub PartidaNovaAmbLaSevaDescripció()
        QuanSObri(Of frmPartides)(Sub(f)
                                      QuanSObri(Of frmCodiNou)(Sub(c)
                                                                   c.txtParCodi.Text = "p-1"
                                                                   c.btnAcceptar.PerformClick()
                                                               End Sub)
                                      QuanSObri(Of frmPartidesFitxa)(Sub(c)
                                                                         c.txtParDesc.Text = "Material"
                                                                         c.btnSortir.PerformClick()
                                                                     End Sub)
                                      f.tsbtnNou.PerformClick()
                                  End Sub)
        Clicar(mMenú.ToolStripButton1)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("Material", ConsultaActual("Select ParDesc From Partides Where ParCodi = ?", "P1"))
    End Sub

    ' Partides Pressupostaries, with items P1 (in budget OBRA1) and P2: once the list is loaded and
    ' searched, P2 deleted, and P1's delete refused, no connection to the accounting is left open
    ' (SQLite then removes its -wal file).
    <Fact>
    Public Sub LlistaDePartidesTancaLaConnexió()
        zPressupostAmbDespesa()
        Assert.True(New clsGwPartides().Crear(LaActual, "P2") > 0)
        Dim xOberta As New List(Of Boolean)
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        QuanSObri(Of frmPartides)(Sub(f)
                                      f.txtBusca.Text = "P"
                                      f.btnRefrescar.PerformClick()
                                      xOberta.Add(File.Exists(LaActual.Camí & "-wal"))
                                      For Each xCodi In {"P2", "P1"}
                                          f.dgv1.CurrentCell = f.dgv1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ParCodi").Value) = xCodi).Cells("ParCodi")
                                          f.tsbtnEliminar.PerformClick()
                                          xOberta.Add(File.Exists(LaActual.Camí & "-wal"))
                                      Next
                                  End Sub)
        Clicar(mMenú.ToolStripButton1)

        Assert.Equal(3, MsgBoxes.Vistos.Count)
        Assert.Equal("P1", ConsultaActual("Select ParCodi From Partides"))
        Assert.Equal({False, False, False}, xOberta)
    End Sub

    ' Pressupostos > Partides > Nou and Centres > Nou: the budget gets item P1 with its amount and
    ' centre A1. Each step ends its list through its DialogResult, which the list's loop honours even
    ' when Mono has dropped a WM_CLOSE.
    <Fact>
    Public Sub PressupostAmbPartidaICentre()
        Dim xPreId = zPressupost()
        QuanSObri(Of frmPressupost)(Sub(f)
                                        QuanSObri(Of frmPressupostPartides)(Sub(p)
                                                                                QuanSObri(Of frmPressupostPartidesFitxaX)(Sub(x)
                                                                                                                              x.txtPreCodi.Text = "P1"
                                                                                                                              x.txtPreImport.Text = "1000"
                                                                                                                              x.btnSortir.PerformClick()
                                                                                                                          End Sub)
                                                                                p.tsbtnNou.PerformClick()
                                                                                p.DialogResult = DialogResult.Cancel
                                                                            End Sub)
                                        f.btnSeleccionaPartida.PerformClick()
                                        QuanSObri(Of frmPressupostCentre)(Sub(p)
                                                                              QuanSObri(Of frmPressupostCentreFitxaX)(Sub(x)
                                                                                                                          x.txtAsdCentreCost.Text = "A1"
                                                                                                                          x.btnSortir.PerformClick()
                                                                                                                      End Sub)
                                                                              p.tsbtnNou.PerformClick()
                                                                              p.DialogResult = DialogResult.Cancel
                                                                          End Sub)
                                        f.btnSeleccionaCentreCost.PerformClick()
                                    End Sub)
        Clicar(mMenú.ToolStripButton3)

        Assert.Empty(MsgBoxes.Vistos)
        Dim xParId = ConsultaActual("Select ParId From Partides Where ParCodi = ?", "P1")
        Assert.Equal(1000.0, CDbl(ConsultaActual("Select PrePImport From PressupostPartides Where PrePPreId = ? And PrePParId = ?", xPreId, xParId)))
        Assert.Equal(1L, CLng(ConsultaActual("Select Count(*) From PressupostPartides")))
        Assert.Equal("A1", ConsultaActual("Select PreCenCodi From PressupostCentres Where PreCenPreId = ?", xPreId))
    End Sub

    ' Pressupostos > Centres, from the toolbar: xAcció runs in the budget's centre list, which then
    ' ends through its DialogResult.
    Private Sub zAlsCentres(xAcció As Action(Of frmPressupostCentre))
        QuanSObri(Of frmPressupost)(Sub(f)
                                        QuanSObri(Of frmPressupostCentre)(Sub(p)
                                                                              xAcció(p)
                                                                              p.DialogResult = DialogResult.Cancel
                                                                          End Sub)
                                        f.btnSeleccionaCentreCost.PerformClick()
                                    End Sub)
        Clicar(mMenú.ToolStripButton3)
    End Sub

    ' Pressupostos > Centres > Clonar from budget OBRA2, which has no centres: OBRA1 is told so and
    ' keeps its centre A1.
    <Fact>
    Public Sub ClonarDUnPressupostSenseCentresElsConserva()
        Dim xPreId = zPressupostAmbDespesa()
        Dim xPre As New clsGwPressupost
        xPre.PreId = xPre.CrearNouRegistre(LaActual)
        xPre.PreCodi = "OBRA2"
        Assert.True(xPre.Desar(LaActual))
        zAlsCentres(Sub(p)
                        QuanSObri(Of frmSeleccionaPressupost)(Sub(s)
                                                                  s.dgv1.CurrentCell = s.dgv1.Rows(1).Cells("PreCodi")
                                                                  s.btnAcceptar.PerformClick()
                                                              End Sub)
                        p.btnClonaPressupost.PerformClick()
                    End Sub)

        Assert.Equal({"El pressupust seleccionat no compta amb centres per a clonar "}, MsgBoxes.Vistos)
        Assert.Equal("A1", ConsultaActual("Select PreCenCodi From PressupostCentres Where PreCenPreId = ?", xPreId))
    End Sub

    ' Pressupostos > Centres > Modificar of centre B1 of budget OBRA1 to A1, which OBRA1 already
    ' holds: the code is refused as in use and B1 stays.
    <Fact>
    Public Sub CentreCanviatAUnCodiJaDelPressupostEsRefusa()
        Dim xPreId = zPressupostAmbDespesa()
        Assert.True(New clsGwCentreCost With {.ClsComptabilitat = LaActual, .CenCodi = "B1", .CenDescripció = "Oficina"}.Crear())
        Assert.True(New clsGwPressupostCentre With {.PreCenPreId = xPreId, .PreCenCodi = "B1"}.Crear(LaActual))
        zAlsCentres(Sub(p)
                        QuanSObri(Of frmPressupostCentreFitxaM)(Sub(x)
                                                                    x.txtAsdCentreCost.Text = "A1"
                                                                    x.btnSortir.PerformClick()
                                                                End Sub)
                        p.dgv1.CurrentCell = p.dgv1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("PreCenCodi").Value) = "B1").Cells("PreCenCodi")
                        p.tsbtnEditar.PerformClick()
                    End Sub)

        Assert.Equal({"El codi ja està en ús"}, MsgBoxes.Vistos)
        Assert.Equal(1L, CLng(ConsultaActual("Select Count(*) From PressupostCentres Where PreCenCodi = ?", "B1")))
    End Sub

    ' Pressupostos > Partides > Nou on a budget that has item P1: the new line, refused for its
    ' unknown item ZZ and then for its amount "abc", is left by closing its window and leaves nothing.
    <Fact>
    Public Sub LíniaRefusadaNoDeixaRes()
        zPressupostAmbDespesa()
        QuanSObri(Of frmPressupost)(Sub(f)
                                        QuanSObri(Of frmPressupostPartides)(Sub(p)
                                                                                QuanSObri(Of frmPressupostPartidesFitxaX)(Sub(x)
                                                                                                                              x.txtPreCodi.Text = "ZZ"
                                                                                                                              x.txtPreImport.Text = "850,40"
                                                                                                                              x.btnSortir.PerformClick()
                                                                                                                              x.txtPreImport.Text = "abc"
                                                                                                                              x.btnSortir.PerformClick()
                                                                                                                          End Sub)
                                                                                p.tsbtnNou.PerformClick()
                                                                                p.DialogResult = DialogResult.Cancel
                                                                            End Sub)
                                        f.btnSeleccionaPartida.PerformClick()
                                    End Sub)
        Clicar(mMenú.ToolStripButton3)

        Assert.Equal({"El codi no existeix", "Només es permetesn valors numèrics al Import"}, MsgBoxes.Vistos)
        Assert.Equal(1L, CLng(ConsultaActual("Select Count(*) From PressupostPartides")))
    End Sub

    ' Pressupostos > Nou twice, each budget dated in its card: the one that ended a year ago is listed
    ' among the inactive budgets, the one that ends in a year among the active ones.
    <Fact>
    Public Sub PressupostsActiusIInactius()
        Dim xLlistes As New List(Of String)
        QuanSObri(Of frmPressupost)(Sub(f)
                                        For Each xNou In {({"VELL", Today.AddYears(-2), Today.AddYears(-1)}), ({"NOU", Today, Today.AddYears(1)})}
                                            QuanSObri(Of frmPressupostFitxa)(Sub(x)
                                                                                 x.txtPreCodi.Text = CStr(xNou(0))
                                                                                 x.txtPreDataInici.Text = CStr(xNou(1))
                                                                                 x.txtPreDataFi.Text = CStr(xNou(2))
                                                                                 x.btnSortir.PerformClick()
                                                                             End Sub)
                                            f.tsbtnNou.PerformClick()
                                        Next
                                        For Each xVigència In {1, 2}
                                            f.ComboBox1.SelectedIndex = xVigència
                                            xLlistes.Add(String.Join(" ", f.dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("PreCodi").Value))))
                                        Next
                                    End Sub)
        Clicar(mMenú.ToolStripButton3)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal({"NOU", "VELL"}, xLlistes)
    End Sub

    ' Budget OBRA1 with P1 (1000) and A1 among its items and centres, as the budget windows leave it,
    ' and an expense of 250 for centre A1 posted on account 629000001.
    Private Shared Function zPressupostAmbDespesa() As Long
        CostosTests.zDespesaAlCentre()
        Dim xPreId = zPressupost()
        Dim xPP As New clsGwPressupostPartides With {.PrePPreId = xPreId}
        xPP.PrePIdAI = xPP.CrearNouRegistre(LaActual)
        xPP.PrePParId = CLng(ConsultaActual("Select ParId From Partides Where ParCodi = ?", "P1"))
        xPP.PrePImport = 1000
        Assert.True(xPP.Desar1(LaActual))
        Dim xPC As New clsGwPressupostCentre With {.PreCenPreId = xPreId}
        xPC.PreCenId = xPC.CrearNouRegistre(LaActual)
        xPC.PreCenCodi = "A1"
        Assert.True(xPC.Desar1(LaActual))
        Return xPreId
    End Function

    ' A budget's centre made by clsGwPressupostCentre.Crear: the link to centre A1 is written.
    <Fact>
    Public Sub CentreDelPressupostCreat()
        Dim xPreId = zPressupost()
        Dim xPC As New clsGwPressupostCentre With {.PreCenPreId = xPreId, .PreCenCodi = "A1"}

        Assert.True(xPC.Crear(LaActual))
        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("A1", ConsultaActual("Select PreCenCodi From PressupostCentres Where PreCenPreId = ?", xPreId))
    End Sub

    ' Eliminar of a budget's line and of its centre, each by its id, without a connection given:
    ' both rows go.
    <Fact>
    Public Sub EliminarLíniaICentreDelPressupost()
        Dim xPreId = zPressupostAmbDespesa()

        Assert.True(New clsGwPressupostPartides().Eliminar(LaActual, CStr(ConsultaActual("Select PrePIdAI From PressupostPartides Where PrePPreId = ?", xPreId))))
        Assert.True(New clsGwPressupostCentre().Eliminar(LaActual, CStr(ConsultaActual("Select PreCenId From PressupostCentres Where PreCenPreId = ?", xPreId))))
        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(0L, CLng(ConsultaActual("Select Count(*) From PressupostPartides")))
        Assert.Equal(0L, CLng(ConsultaActual("Select Count(*) From PressupostCentres")))
    End Sub

    ' A budget line loaded and saved again with amount 500, by Desar and then by Desar1: it keeps
    ' its budget and its item.
    <Fact>
    Public Sub LíniaCarregadaIDesadaConservaPressupostIPartida()
        Dim xPreId = zPressupostAmbDespesa()
        Dim xId = CLng(ConsultaActual("Select PrePIdAI From PressupostPartides Where PrePPreId = ?", xPreId))
        Dim xPP As New clsGwPressupostPartides
        xPP.Carregar(LaActual, CStr(xId))
        xPP.PrePImport = 500
        Assert.True(xPP.Desar(LaActual))
        Dim xPP1 As New clsGwPressupostPartides
        xPP1.Carregar(LaActual, CStr(xId))
        Assert.True(xPP1.Desar1(LaActual))

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(xPreId, CLng(ConsultaActual("Select PrePPreId From PressupostPartides Where PrePIdAI = ?", xId)))
        Assert.Equal(CLng(ConsultaActual("Select ParId From Partides Where ParCodi = ?", "P1")), CLng(ConsultaActual("Select PrePParId From PressupostPartides Where PrePIdAI = ?", xId)))
        Assert.Equal(500.0, CDbl(ConsultaActual("Select PrePImport From PressupostPartides Where PrePIdAI = ?", xId)))
    End Sub

    ' A budget line saved by Desar and by Desar1 without a connection given: once saved, no
    ' connection to the accounting is left open.
    <Fact>
    Public Sub DesarLíniaDelPressupostTancaLaConnexió()
        Dim xPP As New clsGwPressupostPartides
        xPP.Carregar(LaActual, CStr(ConsultaActual("Select PrePIdAI From PressupostPartides Where PrePPreId = ?", zPressupostAmbDespesa())))
        xPP.PrePImport = 500
        Dim xOberta As New List(Of Boolean)
        Assert.True(xPP.Desar(LaActual))
        xOberta.Add(File.Exists(LaActual.Camí & "-wal"))
        Assert.True(xPP.Desar1(LaActual))
        xOberta.Add(File.Exists(LaActual.Camí & "-wal"))

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal({False, False}, xOberta)
    End Sub

    ' A budget's centre saved by Desar, Desar1 and Desar2 without a connection given: once saved,
    ' no connection to the accounting is left open.
    <Fact>
    Public Sub DesarCentreDelPressupostTancaLaConnexió()
        Dim xPC As New clsGwPressupostCentre With {.PreCenPreId = zPressupost()}
        xPC.PreCenId = xPC.CrearNouRegistre(LaActual)
        xPC.PreCenCodi = "A1"
        Dim xOberta As New List(Of Boolean)
        Assert.True(xPC.Desar(LaActual))
        xOberta.Add(File.Exists(LaActual.Camí & "-wal"))
        Assert.True(xPC.Desar1(LaActual))
        xOberta.Add(File.Exists(LaActual.Camí & "-wal"))
        Assert.True(xPC.Desar2(LaActual))
        xOberta.Add(File.Exists(LaActual.Camí & "-wal"))

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal({False, False, False}, xOberta)
    End Sub

    ' Crear of a line of item P1 on a connection the caller opened: the line is written and the
    ' caller's connection is still open for its next command.
    <Fact>
    Public Sub CrearLíniaDelPressupostDeixaLaConnexióDonadaOberta()
        zPressupost()
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexió), Common.DbConnection)
            xConn.Open()
            Dim xPP As New clsGwPressupostPartides With {.parId = CStr(ConsultaActual("Select ParId From Partides Where ParCodi = ?", "P1"))}

            Assert.True(xPP.Crear(xConn:=xConn))
            Assert.Equal(ConnectionState.Open, xConn.State)
        End Using
        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(1L, CLng(ConsultaActual("Select Count(*) From PressupostPartides")))
    End Sub

    ' The split by percentage, handed two lines of OBRA1 (A1, P1) and 1000 as frmAdjudicacions
    ' does: the lines start with 1000 in all, as the pending 0,00 it shows says, not 1000 each.
    <Fact>
    Public Sub RepartimentPerPercentatgeNoDuplicaLImport()
        Dim xInici As String = Nothing
        Dim xF As New frmPercentPressupostsDistrib With {.mTotalDistribuir = 1000,
            .mCenCodiInicial = {"A1", "A1"}, .mCenDescripcióInicial = {"Taller", "Taller"},
            .mPreCodiInicial = {"OBRA1", "OBRA1"}, .mPreDescripcióInicial = {"Obra u", "Obra u"},
            .mParCodiInicial = {"P1", "P1"}, .mParDescripcióInicial = {"Material", "Material"}}
        QuanSObri(Of frmPercentPressupostsDistrib)(Sub(f) xInici = f.dgv1.Rows.Cast(Of DataGridViewRow).Sum(Function(r) Val(r.Cells("Import").Value)) & " " & f.txtFaltaImp.Text)
        xF.ShowDialog()
        xF.Dispose()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("1000 0,00", xInici)
    End Sub

    ' The item picker opened on item P1 lists it.
    <Fact>
    Public Sub SeleccióDePartidaLaLlista()
        zPressupost()
        Dim xF As New frmSeleccionaPartida With {.mParCodi = "P1"}
        QuanSObri(Of frmSeleccionaPartida)(Sub(f) f.Close())
        xF.ShowDialog()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("P1", String.Join(" ", xF.dgvPartides.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ParCodi").Value))))
        xF.Dispose()
    End Sub

    ' The last report viewer opened.
    Private Shared Function zVisor() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Return Application.OpenForms.OfType(Of frmCrViewer).Last().mCryRpt
    End Function

    ' Extracte de moviments per Pressupost: the centres' range and the budget chosen go to the report;
    ' grouped by centre, a range given from T1 down to B2 reaches it padded (the typed upper code B2
    ' with nines) and then in order.
    <Fact>
    Public Sub ExtracteDeMovimentsPerPressupost()
        zPressupostAmbDespesa()
        Dim xRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        QuanSObri(Of frmExtractesPressupostCentres)(Sub(f)
                                                        f.txtPressupostA.Text = "OBRA1"
                                                        f.btnLlistar.PerformClick()
                                                        xRpt = zVisor()
                                                        f.chkCompta.Checked = True
                                                        f.txtCodiA.Text = "T1"
                                                        f.txtCodiZ.Text = "B2"
                                                        f.btnLlistar.PerformClick()
                                                    End Sub)
        Clicar(mMenú.ExtracteDeMovimentsPerPressupostToolStripMenuItem)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("ExtractesPressupost.rpt", Path.GetFileName(xRpt.FileName))
        Assert.Equal("A1", Paràmetre(xRpt, "pCompteA"))
        Assert.Equal("OBRA1", Paràmetre(xRpt, "pPressupostA"))
        Assert.Equal("OBRA1", Paràmetre(xRpt, "pPressupostZ"))
        Assert.Equal("ExtractesPressupostCCentre.rpt", Path.GetFileName(zVisor().FileName))
        Assert.Equal("B2999999999 T1", Paràmetre(zVisor(), "pCompteA") & " " & Paràmetre(zVisor(), "pCompteZ"))
    End Sub

    ' With no budget given the statement per budget warns and opens no report; so does the one per
    ' item with no item.
    <Fact>
    Public Sub ExtracteSensePressupostAvisa()
        zPressupostAmbDespesa()
        QuanSObri(Of frmExtractesPressupostCentres)(Sub(f) f.btnLlistar.PerformClick())
        Clicar(mMenú.ExtracteDeMovimentsPerPressupostToolStripMenuItem)
        QuanSObri(Of frmExtractesPartida)(Sub(f) f.btnLlistar.PerformClick())
        Clicar(mMenú.ExtracteDeMovimentsPerPartidaToolStripMenuItem)

        Assert.Equal({"Ompliu els camps de pressupost.", "Ompliu els camps de partida."}, MsgBoxes.Vistos)
        Assert.Empty(Application.OpenForms.OfType(Of frmCrViewer))
    End Sub

    ' Extracte de moviments per Partida: the item range, and with "per pressupost" ticked the budget
    ' range, go to the item report.
    <Fact>
    Public Sub ExtracteDeMovimentsPerPartida()
        zPressupostAmbDespesa()
        QuanSObri(Of frmExtractesPartida)(Sub(f)
                                              f.chkPressupost.Checked = True
                                              f.txtPartidaA.Text = "P1"
                                              f.txtPressupostA.Text = "OBRA1"
                                              f.btnLlistar.PerformClick()
                                          End Sub)
        Clicar(mMenú.ExtracteDeMovimentsPerPartidaToolStripMenuItem)

        Assert.Empty(MsgBoxes.Vistos)
        Dim xRpt = zVisor()
        Assert.Equal("ExtractesPressupostPartida.rpt", Path.GetFileName(xRpt.FileName))
        Assert.Equal("P1", Paràmetre(xRpt, "pPartidaZ"))
        Assert.Equal("OBRA1", Paràmetre(xRpt, "pPressupostZ"))
    End Sub

    ' Pèrdues i Guanys per Pressupost: the accounts set for each P&L heading (registry ComptesGastos)
    ' reach the report with the budget.
    <Fact>
    Public Sub PerduesIGuanysPerPressupost()
        zPressupostAmbDespesa()
        SaveSetting("ValteRen", "ComptesGastos", "CompteAprovisionament", "600, 629000001")
        QuanSObri(Of frmPerduesIGuanysPressupost)(Sub(f)
                                                      f.txtPressupostA.Text = "OBRA1"
                                                      f.btnLlistar.PerformClick()
                                                  End Sub)
        Clicar(mMenú.PerduesIGuanysPerPressupostToolStripMenuItem)

        Assert.Empty(MsgBoxes.Vistos)
        Dim xRpt = zVisor()
        Assert.Equal("ExtractesPerduesIGuanysPressupost.rpt", Path.GetFileName(xRpt.FileName))
        Assert.Equal("OBRA1", Paràmetre(xRpt, "pPressupostA"))
        Dim xAprov = xRpt.DataDefinition.ParameterFields.Cast(Of CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition).Single(Function(p) p.Name = "pCompteAprovisionament")
        Assert.Equal({"600", "629000001"}, xAprov.CurrentValues.Cast(Of CrystalDecisions.Shared.ParameterDiscreteValue).Select(Function(v) CStr(v.Value)))
    End Sub

    ' Pèrdues i Guanys per Pressupost grouped by centre, with the centres' range given from T1 down
    ' to B2: the report gets it padded and in order, as the statement per budget does.
    <Fact>
    Public Sub PerduesIGuanysOrdenaElRangDeCentres()
        zPressupostAmbDespesa()
        QuanSObri(Of frmPerduesIGuanysPressupost)(Sub(f)
                                                      f.chkCompta.Checked = True
                                                      f.txtCodiA.Text = "T1"
                                                      f.txtCodiZ.Text = "B2"
                                                      f.txtPressupostA.Text = "OBRA1"
                                                      f.btnLlistar.PerformClick()
                                                  End Sub)
        Clicar(mMenú.PerduesIGuanysPerPressupostToolStripMenuItem)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("B2999999999 T1", Paràmetre(zVisor(), "pCompteA") & " " & Paràmetre(zVisor(), "pCompteZ"))
    End Sub

    ' Adjudicacions > Assignar: with all lines loaded, the selected expense line is given the
    ' budget, its item and centre; Exportar a Excel then writes the line under the column of the
    ' budget and centre.
    <Fact>
    Public Sub AdjudicacióDUnaDespesaAlPressupost()
        Dim xPreId = zPressupostAmbDespesa()
        Dim xFitxer = Path.Combine(CarpetaTemporal(), "Adjudicacions.xls")
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        MsgBoxes.Respostes.Enqueue(DialogResult.No)
        QuanSObri(Of frmAdjudicacions)(Sub(f)
                                           f.chkCarregarTots.Checked = True
                                           f.mnuRefrescar.PerformClick()
                                           Assert.Equal(1, f.dgv1.Rows.Count)
                                           f.dgv1.Rows(0).Selected = True
                                           f.txtAssignaCentre.Text = "A1"
                                           f.txtAssignaPressupost.Text = "OBRA1"
                                           f.txtAssignaPartida.Text = "P1"
                                           f.btnAssignaValors.PerformClick()
                                           f.SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(xFitxer)
                                           TriarFitxer(f.SaveFileDialog1, xFitxer)
                                           f.btnGenerarExcel.PerformClick()
                                       End Sub)
        Clicar(mMenú.ToolStripButton2)

        Assert.Equal({"Segur que voleu actualitzar les 1 línies seleccionades ?", "Voleu visualitzar el document excel creat ?"}, MsgBoxes.Vistos)
        Assert.Equal(xPreId, CLng(ConsultaActual("Select PreId From AssentDet Where AsdCompte = ?", "629000001")))
        Assert.Equal(CLng(ConsultaActual("Select ParId From Partides Where ParCodi = ?", "P1")), CLng(ConsultaActual("Select PrePParId From AssentDet Where AsdCompte = ?", "629000001")))
        Using xLlibre As New ClosedXML.Excel.XLWorkbook(New MemoryStream(File.ReadAllBytes(xFitxer)))
            Dim xFull = xLlibre.Worksheet(1)
            Assert.Equal("OBRA1", xFull.Cell("O2").GetString())
            Assert.Equal("A1", xFull.Cell("O3").GetString())
            Assert.Equal("629000001", xFull.Cell("B12").GetString())
            Assert.Equal(250.0, xFull.Cell("O12").GetDouble())
            Assert.True(xFull.Cell("N12").IsEmpty())
        End Using
    End Sub

    ' Adjudicacions > the account picker, on a chart whose first level has 1 digit and an account of
    ' group 20: the tree shows it under account 2, beside group 6.
    <Fact>
    Public Sub TriaDeCompteMostraElGrup20SotaElCompte2()
        NovaComptabilitat(xNivells:="1249", xOpcions:=AddressOf AmbCostos)
        mMenú.zActivarMenú(True)
        MsgBoxes.Vigilar()
        CrearCompte("200000001")
        CrearCompte("629000001")
        Dim xArrels As String = Nothing
        QuanSObri(Of frmAdjudicacions)(Sub(f) f.btnTriaCompte.PerformClick())
        QuanSObri(Of frmComptesTriaAdj)(Sub(t) xArrels = String.Join(" ", t.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Name & "/" & n.Nodes.Count)))
        Clicar(mMenú.ToolStripButton2)

        Assert.Equal("2/1 6/1", xArrels)
        Assert.Empty(MsgBoxes.Vistos)
    End Sub

    ' Adjudicacions > the item and budget pickers of the assign panel, with the codes typed: once
    ' each picker is closed, no connection to the accounting is left open (SQLite then removes its
    ' -wal file).
    <Fact>
    Public Sub TriaDePartidaIPressupostAAssignarTancaLaConnexió()
        zPressupost()
        QuanSObri(Of frmSeleccionaPartides)(Sub(t) t.Close())
        QuanSObri(Of frmSeleccionaPressupost)(Sub(t) t.Close())
        Dim xOberta As New List(Of Boolean)
        QuanSObri(Of frmAdjudicacions)(Sub(f)
                                           f.txtAssignaPressupost.Text = "OBRA1"
                                           f.btnTriaPartida1.PerformClick()
                                           xOberta.Add(File.Exists(LaActual.Camí & "-wal"))
                                           f.txtAssignaPartida.Text = "P1"
                                           f.btnTriaPressupost1.PerformClick()
                                           xOberta.Add(File.Exists(LaActual.Camí & "-wal"))
                                       End Sub)
        Clicar(mMenú.ToolStripButton2)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal({False, False}, xOberta)
    End Sub

    ' Lines 3 and 4 of the expense entry: xImport more on 629000001 for centre xCentre, with the
    ' budget and item given, and its counterpart on 572000001.
    Private Shared Sub zLíniaDespesa(xImport As Double, xCentre As String, Optional xPreId As Long = 0, Optional xParId As Long = 0)
        Dim xCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        xCap.AscIdCap = CLng(ConsultaActual("Select AsdIdCap From AssentDet Where AsdCompte = ?", "629000001"))
        For Each xL In {({"629000001", "D", xCentre, xPreId, xParId}), ({"572000001", "H", "", 0L, 0L})}
            Dim xDet As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = If(xL(1) = "D", 3, 4),
                .AsdCompte = xL(0), .AsdDH = xL(1), .AsdImport = xImport, .AsdCentreCost = xL(2), .AsdDescripció = "Material taller",
                .PreId = xL(3), .PrePParId = xL(4)}
            Assert.True(xDet.CrearNouAssentDet())
        Next
    End Sub

    ' Adjudicacions > Assignar 20 % of an expense posted on two lines of centre A1 (250 and 100):
    ' the share of 70 is taken from one of them, and the account keeps its 350.
    <Fact>
    Public Sub AdjudicacióDUnPercentatgeConservaLImport()
        zPressupostAmbDespesa()
        zLíniaDespesa(100, "A1")
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        QuanSObri(Of frmAdjudicacions)(Sub(f)
                                           f.chkCarregarTots.Checked = True
                                           f.mnuRefrescar.PerformClick()
                                           f.dgv1.Rows(0).Selected = True
                                           f.txtAssignaCentre.Text = "A1"
                                           f.txtAssignaPressupost.Text = "OBRA1"
                                           f.txtAssignaPartida.Text = "P1"
                                           f.txtAssignaPercentatgePressupost.Text = "20"
                                           f.btnAssignaValors.PerformClick()
                                       End Sub)
        Clicar(mMenú.ToolStripButton2)

        Assert.Equal({"Segur que voleu actualitzar les 1 línies seleccionades ?"}, MsgBoxes.Vistos)
        Assert.Equal(70.0, CDbl(ConsultaActual("Select AsdImport From AssentDet Where AsdCompte = ? And PreId <> 0", "629000001")))
        Assert.Equal(350.0, CDbl(ConsultaActual("Select Sum(AsdImport) From AssentDet Where AsdCompte = ?", "629000001")))
    End Sub

    ' Adjudicacions > Esborrar, keeping the centres, on an entry whose line without a centre has the
    ' budget: each line loses it and keeps its amount (100 and 250).
    <Fact>
    Public Sub EsborrarConservantElsCentresConservaElsImports()
        Dim xPreId = zPressupostAmbDespesa()
        zLíniaDespesa(100, "", xPreId, CLng(ConsultaActual("Select ParId From Partides Where ParCodi = ?", "P1")))
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        QuanSObri(Of frmAdjudicacions)(Sub(f)
                                           f.chkCarregarTots.Checked = True
                                           f.mnuRefrescar.PerformClick()
                                           f.dgv1.Rows(0).Selected = True
                                           f.btnEsborraValors.PerformClick()
                                       End Sub)
        Clicar(mMenú.ToolStripButton2)

        Assert.Equal({"Segur que voleu actualitzar les 1 línies seleccionades ?", "Voleu conservar el centre de cost ?"}, MsgBoxes.Vistos)
        Assert.Equal(0L, CLng(ConsultaActual("Select Count(*) From AssentDet Where PreId <> 0")))
        Assert.Equal(100.0, CDbl(ConsultaActual("Select AsdImport From AssentDet Where AsdCompte = ? And AsdCentreCost = ''", "629000001")))
    End Sub

    ' Adjudicacions > Esborrar for centre A1 without keeping it: the A1 lines (250, and 100 with the
    ' budget) become one line of 350 without a centre.
    <Fact>
    Public Sub EsborrarSenseConservarElCentreAjuntaLesLínies()
        Dim xPreId = zPressupostAmbDespesa()
        zLíniaDespesa(100, "A1", xPreId, CLng(ConsultaActual("Select ParId From Partides Where ParCodi = ?", "P1")))
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        MsgBoxes.Respostes.Enqueue(DialogResult.No)
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        QuanSObri(Of frmAdjudicacions)(Sub(f)
                                           f.chkCarregarTots.Checked = True
                                           f.mnuRefrescar.PerformClick()
                                           f.dgv1.Rows(0).Selected = True
                                           f.txtAssignaCentre.Text = "A1"
                                           f.btnEsborraValors.PerformClick()
                                       End Sub)
        Clicar(mMenú.ToolStripButton2)

        Assert.Equal({"Segur que voleu actualitzar les 1 línies seleccionades ?", "Voleu conservar el centre de cost ?", "Atenció s'està filtrant per el C.C A1" & vbNewLine & " Voleu Continuar?"}, MsgBoxes.Vistos)
        Assert.Equal(1L, CLng(ConsultaActual("Select Count(*) From AssentDet Where AsdCompte = ?", "629000001")))
        Assert.Equal(350.0, CDbl(ConsultaActual("Select AsdImport From AssentDet Where AsdCompte = ? And AsdCentreCost = ''", "629000001")))
    End Sub

    ' An unknown centre to assign is refused before any line is touched.
    <Fact>
    Public Sub AdjudicacióAUnCentreQueNoExisteixEsRefusa()
        zPressupostAmbDespesa()
        QuanSObri(Of frmAdjudicacions)(Sub(f)
                                           f.chkCarregarTots.Checked = True
                                           f.mnuRefrescar.PerformClick()
                                           f.dgv1.Rows(0).Selected = True
                                           f.txtAssignaCentre.Text = "Z9"
                                           f.txtAssignaPressupost.Text = "OBRA1"
                                           f.btnAssignaValors.PerformClick()
                                       End Sub)
        Clicar(mMenú.ToolStripButton2)

        Assert.Equal({"El Centre no esxisteix."}, MsgBoxes.Vistos)
        Assert.Equal(0L, CLng(ConsultaActual("Select Count(*) From AssentDet Where PreId <> 0")))
    End Sub

End Class
