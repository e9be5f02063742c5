''' <summary>
''' Cost accounting, opened from the main menu of an accounting made with the cost
''' option (centres of 2 characters), with an expense posted to centre A1.
''' </summary>
<Collection("Programa")>
Public Class CostosTests

    Private ReadOnly mMenú As frmValteRenMenúGeneral

    Public Sub New()
        mMenú = MenúGeneral()
        NovaComptabilitat(xOpcions:=AddressOf AmbCostos)
        mMenú.zActivarMenú(True)
        MsgBoxes.Vigilar()
    End Sub

    ' Centre A1 "Taller" and an entry of 250 on expense account 629000001 for that centre, paid
    ' from 572000001, accumulated as the entry editor does.
    Friend Shared Sub zDespesaAlCentre()
        Dim xCentre As New clsGwCentreCost With {.ClsComptabilitat = LaActual, .CenCodi = "A1", .CenDescripció = "Taller"}
        Assert.True(xCentre.Crear())
        xCentre.Carregar(LaActual, "A1")
        CrearCompte("629000001", "Material")
        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, "629000001")
        xC.ComCostos = True
        Assert.True(xC.Desar(xC.ComCodi))
        Assert.True(xCentre.FerSubCost("629000001"))
        Dim xCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        xCap.BuscarNouAscNúmero("")
        xCap.AscData = LaActual.DataInici.AddDays(9)
        xCap.AscDescripció = "Material taller"
        Assert.True(xCap.CrearNouAssentCap())
        CrearCompte("572000001")
        Dim n = 0
        For Each xL In {({"629000001", "D", "A1"}), ({"572000001", "H", ""})}
            n += 1
            Dim xDet As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = n,
                .AsdCompte = xL(0), .AsdDH = xL(1), .AsdImport = 250, .AsdCentreCost = xL(2), .AsdDescripció = "Material taller"}
            Assert.True(xDet.CrearNouAssentDet())
            Assert.True(xDet.AcumularAssentament(1))
        Next
    End Sub

    ' Utilitats actual > Exportació de dades, journal lines by cost centre: an upper centre typed short
    ' takes in the centres beneath it, as in the export of balances.
    <Fact>
    Public Sub ExportacióDeMovimentsFinsAUnCentreCurt()
        zDespesaAlCentre()
        Dim xFitxer = Path.Combine(CarpetaTemporal(), "moviments.csv")
        QuanSObri(Of frmExportació)(Sub(f)
                                        f.optCostos.Checked = True
                                        f.optExtrMov.Checked = True
                                        f.optFormatCSV.PerformClick()
                                        f.txtNouFitxer.Text = xFitxer
                                        f.comboMesosA.SelectedIndex = 1
                                        f.txtCodiA.Text = "A" : f.txtCodiZ.Text = "A"
                                        f.btnAcceptar.PerformClick()
                                    End Sub)
        Clicar(mMenú.mnuUtilsActualExportació)

        Assert.Contains(File.ReadAllLines(xFitxer), Function(l) l.Contains(";629000001;A1;"))
    End Sub

    ' Arxius > Centres de Cost > Nou: the code asked for makes the centre, whose card opens at once
    ' to give it its description.
    <Fact>
    Public Sub CentreNouAmbLaSevaDescripció()
        QuanSObri(Of frmCentres)(Sub(f)
                                     QuanSObri(Of frmEntradaBox)(Sub(e)
                                                                     e.txtTextEntrat.Text = "b2"
                                                                     e.btnAcceptar.PerformClick()
                                                                 End Sub)
                                     QuanSObri(Of frmCentre)(Sub(c)
                                                                 c.txtCenDescripció.Text = "Botiga"
                                                                 c.btnSortir.PerformClick()
                                                             End Sub)
                                     f.btnNou.PerformClick()
                                     Assert.Equal("B2", f.TreeView1.SelectedNode?.Name)
                                 End Sub)
        Clicar(mMenú.mnuArxiusCentresDeCost)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("Botiga", ConsultaActual("Select CenDescripció From Centres Where CenCodi = ?", "B2"))
    End Sub

    ' Centres de Cost > Extracte: the statement of the selected centre lists its posting and totals.
    <Fact>
    Public Sub ExtracteDelCentreSeleccionat()
        zDespesaAlCentre()
        Dim xFiles = -1, xDeure = ""
        QuanSObri(Of frmCentres)(Sub(f)
                                     QuanSObri(Of frmExtracteFitxaCostos)(Sub(x)
                                                                              xFiles = x.dgv1.Rows.Count
                                                                              xDeure = x.lblTotalDeure.Text
                                                                          End Sub)
                                     f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find("A1", True).Single()
                                     f.btnImprimirExtracte.PerformClick()
                                 End Sub)
        Clicar(mMenú.mnuArxiusCentresDeCost)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(1, xFiles)
        Assert.Equal(Format(250, "#,0.00"), xDeure)
    End Sub

    ' The last report viewer opened.
    Private Shared Function zVisor() As frmCrViewer
        Return Application.OpenForms.OfType(Of frmCrViewer).Last()
    End Function

    ' A scalar query on the temporary database (GwWork.gw's copy) that a report is built on.
    Friend Shared Function zConsultaTemporal(xSql As String, ParamArray xValors() As Object) As Object
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaTemporal.CadenaConnexió), Common.DbConnection)
            xConn.Open()
            Using xCmd = xConn.CreateCommand()
                xCmd.CommandText = xSql
                For Each xValor In xValors
                    Dim xPar = xCmd.CreateParameter()
                    xPar.Value = xValor
                    xCmd.Parameters.Add(xPar)
                Next
                Return xCmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' Comptabilitat de Costos > Extracte per Centre: the range proposed is the centres' first and
    ' last code, handed to the centre statement report.
    <Fact>
    Public Sub ExtracteDeMovimentsPerCentre()
        zDespesaAlCentre()
        Clicar(mMenú.mnuCostosLlistatExtracteCentre)
        Dim f = Application.OpenForms.OfType(Of frmExtractesDeCentreLlistat).Single()
        f.btnLlistar.PerformClick()

        Dim xRpt = zVisor().mCryRpt
        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("ExtractesCCentre.rpt", Path.GetFileName(xRpt.FileName))
        Assert.Equal("A1", Paràmetre(xRpt, "pCompteA"))
        Assert.Equal("A1", Paràmetre(xRpt, "pCompteZ"))
        Assert.Equal(LaActual.DataInici, Paràmetre(xRpt, "pDataA"))
        Assert.Equal(False, Paràmetre(xRpt, "pVeureSumesAnteriors"))
    End Sub

    ' Comptabilitat de Costos > Balanç de Sumes i Saldos: with the check of the accumulated values
    ' on, a sound accounting goes straight to the report, over the cost accounts' range.
    <Fact>
    Public Sub SumesISaldosPerCentre()
        zDespesaAlCentre()
        Clicar(mMenú.mnuCostosSumesISaldos)
        Dim f = Application.OpenForms.OfType(Of frmCostosSumesiSaldosLlistat).Single()
        f.chkVerificació.Checked = True
        f.ListPeriodes.SelectedIndex = 12
        f.btnLlistar.PerformClick()

        Dim xRpt = zVisor().mCryRpt
        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("SumesiSaldosCost.rpt", Path.GetFileName(xRpt.FileName))
        Assert.Equal("A1", Paràmetre(xRpt, "pCentreA"))
        Assert.Equal("62", Paràmetre(xRpt, "pCompteA"))
        Assert.Equal("629000001", Paràmetre(xRpt, "pCompteZ"))
        Assert.Equal(12, Paràmetre(xRpt, "pPeriode"))
        Assert.Equal(2, Paràmetre(xRpt, "pNivellCentres"))
    End Sub

    ' Comptabilitat de Costos > Resum General d'Explotació: each centre gets a row of the
    ' temporary table with its expenses of the year.
    <Fact>
    Public Sub ResumGeneralDExplotació()
        zDespesaAlCentre()
        Clicar(mMenú.mnuCostosResumGeneralExplotació)
        Dim f = Application.OpenForms.OfType(Of frmCostosResumGeneralExplotació).Single()
        f.ListPeríodes.SelectedIndex = 12
        f.btnLlistar.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("ExplotacióCost.rpt", Path.GetFileName(zVisor().mCryRpt.FileName))
        Assert.Equal(250.0, CDbl(zConsultaTemporal("Select CoEx_DespeExer From CostosExplotació Where CoEx_Codi = ?", "A1")))
        Assert.Equal(0.0, CDbl(zConsultaTemporal("Select CoEx_IngreExer From CostosExplotació Where CoEx_Codi = ?", "A1")))
    End Sub

    ' Comptabilitat de Costos > Executar un balanç estructurat: a structure with the cost account
    ' and a total is run for centre A1 into the temporary table the report reads.
    <Fact>
    Public Sub BalançEstructuratDeCostos()
        zDespesaAlCentre()
        Dim xCap As New clsGwEstruBalCap With {.EstrCapId = 1, .EstrCapDescripció = "Costos taller"}
        Assert.True(xCap.Crear(LaActual, True))
        For Each xL In {({"COM", "629000001"}), ({"TT0", ""})}
            Dim xDet As New clsGwEstruBalDet With {.EstrDetBalanç = 1}
            xDet.EstrDetId = xDet.CrearNouRegistre(LaActual, True)
            xDet.EstrDetLínia = xDet.EstrDetId
            xDet.EstrDetTipus = xL(0)
            xDet.EstrDetCompte = xL(1)
            xDet.EstrDetDescripció = "Línia " & xL(0)
            xDet.EstrDetFormat = ""
            Assert.True(xDet.Desar(LaActual, True))
        Next
        Clicar(mMenú.mnuLlistatsBalançosEstructuratsCost)
        Dim f = Application.OpenForms.OfType(Of frmBalEstruExecCost).Single()
        f.ListPeriodes.SelectedIndex = 12
        f.dgvCentres.Rows(0).Selected = True
        f.btnLlistar.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("BalEstructuC_Net.rpt", Path.GetFileName(zVisor().mCryRpt.FileName))
        Assert.Equal(250.0, CDbl(zConsultaTemporal("Select EstrDetCImport From EstruBalDetC Where EstrDetCCentre = ? And EstrDetCTipus = ?", "A1", "COM")))
        Assert.Equal(250.0, CDbl(zConsultaTemporal("Select EstrDetCImport From EstruBalDetC Where EstrDetCCentre = ? And EstrDetCTipus = ?", "A1", "TT0")))
    End Sub

    ' Crear i modificar balanços estructurats de costos > Nova, importing the detail: the layouts
    ' offered are the cost ones, and the chosen one's line is copied into the new layout.
    <Fact>
    Public Sub BalançEstructuratDeCostosNouAmbElDetallImportat()
        Dim xCap As New clsGwEstruBalCap With {.EstrCapId = 1, .EstrCapDescripció = "Costos taller"}
        Assert.True(xCap.Crear(LaActual, True))
        Dim xDet As New clsGwEstruBalDet With {.EstrDetBalanç = 1}
        xDet.EstrDetId = xDet.CrearNouRegistre(LaActual, True)
        xDet.EstrDetLínia = 1 : xDet.EstrDetTipus = "COM" : xDet.EstrDetCompte = "629000001"
        xDet.EstrDetDescripció = "Compres" : xDet.EstrDetFormat = ""
        Assert.True(xDet.Desar(LaActual, True))
        QuanSObri(Of frmBalEstru)(
            Sub(f)
                QuanSObri(Of frmBalEstruAlta)(Sub(a)
                                                  a.txtEstrCapDescripció.Text = "Còpia"
                                                  a.optImportar.Checked = True
                                                  a.btnAcceptar.PerformClick()
                                              End Sub)
                f.btnNova.PerformClick()
            End Sub)
        Clicar(mMenú.mnuLlistatsBalançosEstructuratsCostosModificar)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("629000001", ConsultaActual("Select EstrDetCCompte From EstruBalDetC Where EstrDetCBalanç = 2"))
    End Sub

    ' The same run with the line given as a group of accounts (629******): the centre's accounts of
    ' that group are found after the centre itself, whose code sorts above the group's prefix.
    <Fact>
    Public Sub BalançEstructuratDeCostosAmbGrupDeComptes()
        zDespesaAlCentre()
        Dim xCap As New clsGwEstruBalCap With {.EstrCapId = 1, .EstrCapDescripció = "Costos taller"}
        Assert.True(xCap.Crear(LaActual, True))
        Dim xDet As New clsGwEstruBalDet With {.EstrDetBalanç = 1}
        xDet.EstrDetId = xDet.CrearNouRegistre(LaActual, True)
        xDet.EstrDetLínia = xDet.EstrDetId
        xDet.EstrDetTipus = "COM"
        xDet.EstrDetCompte = "629******"
        xDet.EstrDetDescripció = "Compres"
        xDet.EstrDetFormat = ""
        Assert.True(xDet.Desar(LaActual, True))
        Clicar(mMenú.mnuLlistatsBalançosEstructuratsCost)
        Dim f = Application.OpenForms.OfType(Of frmBalEstruExecCost).Single()
        f.ListPeriodes.SelectedIndex = 12
        f.dgvCentres.Rows(0).Selected = True
        f.btnLlistar.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(250.0, CDbl(zConsultaTemporal("Select EstrDetCImport From EstruBalDetC Where EstrDetCCentre = ? And EstrDetCCompte = ?", "A1", "629000001")))
    End Sub

End Class
