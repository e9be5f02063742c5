''' <summary>
''' Fixed assets ("Amortitzacions"), opened from the main menu of an accounting with the
''' depreciation option, as a user opens them.
''' </summary>
<Collection("Programa")>
Public Class AmortitzacionsTests
    Implements IDisposable

    Private ReadOnly mMenú As frmValteRenMenúGeneral
    Private ReadOnly mDialegs As New Dialegs

    Public Sub New()
        mMenú = MenúGeneral()
        NovaComptabilitat()
        LaActual.DesarClau("DadOpAmort", "True")
        Assert.True(LaActual.Carregar(LaActual.Camí))
        mMenú.zActivarMenú(True)
        For Each xCodi In {"213000001", "281300001", "681000001"}
            CrearCompte(xCodi)
        Next
        MsgBoxes.Vigilar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mDialegs.Dispose()
    End Sub

    ' Amortitzacions > Nou: an installation of 12,000 at 10% a year, depreciated from 1 January; the
    ' depreciation proposed on 31 December counts the 366 days of 2024, 1 January included (1,200),
    ' and Comptabilitzar posts it to the expense and the accumulated depreciation accounts.
    <Fact>
    Public Sub AmortitzacioDeLAnyComptabilitzada()
        Dim xFi = LaActual.DataFi
        mDialegs.EnObrir(Of frmAmortitzacio)(
            Sub(f)
                f.txtACDescripcioBe.Text = "Instal·lació elèctrica"
                f.txtACData.Text = CStr(LaActual.DataInici)
                f.txtACIniciAmortitzacio.Text = CStr(LaActual.DataInici)
                f.ComboTipusDespesa.SelectedIndex = 2
                f.txtACValorAdquisicio.Text = "12000"
                f.txtACCompteImmob.Focus()
                f.txtACCompteImmob.Text = "213000001"
                f.txtACCompteAmortAcum.Focus()
                f.txtACCompteAmortAcum.Text = "281300001"
                f.txtACCompteDespesa.Text = "681000001"
                f.btnDesar_i_Sortir.PerformClick()
            End Sub)
        mDialegs.EntrarText(CStr(xFi))
        mDialegs.EnObrir(Of frmAmortitzacioCtb)(
            Sub(f)
                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                f.btGeneraAssentament.PerformClick()
            End Sub)
        mDialegs.EnObrir(Of frmAmortitzacions)(
            Sub(f)
                f.tsbtnNou.PerformClick()
                f.btAmortitzacions.PerformClick()
                f.btAssentaments.PerformClick()
            End Sub)
        mMenú.mnuAmortitzacions.PerformClick()

        Assert.Equal({"Nombre d'amortitzacions seleccionades: 1" & vbCrLf & vbCrLf & "Voleu fer-ne la comptabilització?", "Procés finalitzat"}, MsgBoxes.Vistos)
        Assert.Equal("Instal·lació elèctrica 213000001 12000 120 10", ConsultaActual("Select ACDescripcioBe & ' ' & ACCompteImmob & ' ' & ACValorAdquisicio & ' ' & ACMesos & ' ' & ACPercentAnual From AmortCap"))
        Assert.Equal(1200.0, CDbl(ConsultaActual("Select ADImport From AmortDet")))
        Assert.Equal("681000001 D 1200|281300001 H 1200", String.Join("|", {1, 2}.Select(Function(n) ConsultaActual(
            "Select AsdCompte & ' ' & AsdDH & ' ' & AsdImport From AssentDet Where AsdLínia = ?", n))))
    End Sub

    ' An asset of 12,000 at 10%, depreciated from 1 January, with its depreciation up to 30 June posted.
    Private Shared Function zImmobilitzat() As Long
        Dim xA As New clsGwAmortCap
        xA.Carregar(LaActual, xA.CrearNouRegistre(LaActual))
        xA.ACDescripcioBe = "Furgoneta" : xA.ACData = LaActual.DataInici : xA.ACIniciAmortitzacio = LaActual.DataInici
        xA.ACValorAdquisicio = 12000 : xA.ACPercentAnual = 10 : xA.ACMesos = 120
        xA.ACCompteImmob = "213000001" : xA.ACCompteAmortAcum = "281300001" : xA.ACCompteDespesa = "681000001"
        Assert.True(xA.Desar(LaActual))
        Assert.True(xA.CrearNovaAmortitzacio(LaActual, LaActual.DataInici.AddMonths(6).AddDays(-1)))
        Dim xD = xA.UltimaAmortitzacio(LaActual, xA.ACId, "ADID")
        xD.ADAsdIdDet = 1
        xD.mImportAnterior = xD.ADImport
        Assert.True(xD.Desar(LaActual))
        Return xA.ACId
    End Function

    ' A new proposal must come after the asset's last depreciation: one on the same date is refused
    ' and nothing is added.
    <Fact>
    Public Sub PropostaNoPosteriorALaDarreraRefusada()
        Dim xId = zImmobilitzat()
        mDialegs.EntrarText(CStr(LaActual.DataInici.AddMonths(6).AddDays(-1)))
        mDialegs.EnObrir(Of frmAmortitzacions)(Sub(f) f.btAmortitzacions.PerformClick())
        mMenú.mnuAmortitzacions.PerformClick()

        Assert.Equal({"El immobilitzat " & xId & " ja té una amortització amb una data igual o superior a la proposada"}, MsgBoxes.Vistos)
        Assert.Equal(1, CInt(ConsultaActual("Select Count(*) From AmortDet")))
    End Sub

    ' Amortitzacions > Nou (detail) on an asset whose last line is posted: the manual line opens,
    ' and its date and amount typed as a user types them are saved.
    <Fact>
    Public Sub LíniaManualDesada()
        Dim xId = zImmobilitzat()
        mDialegs.EnObrir(Of frmAmortitzacioDet)(
            Sub(f)
                f.txtADData.Text = CStr(LaActual.DataFi)
                f.txtADImport.Text = "600,50"
                f.btnDesar_i_Sortir.PerformClick()
            End Sub)
        mDialegs.EnObrir(Of frmAmortitzacions)(Sub(f) f.tsbtnNouDet.PerformClick())
        mMenú.mnuAmortitzacions.PerformClick()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(600.5, CDbl(ConsultaActual("Select ADImport From AmortDet Where ADACId = ? And ADAsdIdDet = -1", xId)))
    End Sub

    ' Amortitzacions > Editar (detail) on the asset's unposted proposal line.
    Private Sub zEditarProposta()
        mDialegs.EnObrir(Of frmAmortitzacions)(
            Sub(f)
                f.dgvDet.CurrentCell = f.dgvDet.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ADAsdIdDet").Value) = 0).Cells("ADImport")
                f.tsbtnEditarDet.PerformClick()
            End Sub)
        mMenú.mnuAmortitzacions.PerformClick()
    End Sub

    ' Amortitzacions > Editar (detail) on the asset's unposted proposal: the annual percentage typed
    ' over the proposed 10%, with the amount left as it was, is saved.
    <Fact>
    Public Sub PercentatgeDeLíniaEditadaDesat()
        Dim xA As New clsGwAmortCap
        xA.Carregar(LaActual, zImmobilitzat())
        Assert.True(xA.CrearNovaAmortitzacio(LaActual, LaActual.DataFi))
        mDialegs.EnObrir(Of frmAmortitzacioDet)(
            Sub(f)
                f.txtADPercentAnual.Text = "12"
                f.btnDesar_i_Sortir.PerformClick()
            End Sub)
        zEditarProposta()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(12.0, CDbl(ConsultaActual("Select ADPercentAnual From AmortDet Where ADACId = ? And ADAsdIdDet = 0", xA.ACId)))
    End Sub

    ' The same proposal given an amount above what is pending: the user first answers No to the
    ' warning, then saves again and answers Yes; the asset's total stays the sum of its lines.
    <Fact>
    Public Sub ImportDeLíniaDesatAlSegonIntentSumaAlTotal()
        Dim xA As New clsGwAmortCap
        xA.Carregar(LaActual, zImmobilitzat())
        Assert.True(xA.CrearNovaAmortitzacio(LaActual, LaActual.DataFi))
        mDialegs.EnObrir(Of frmAmortitzacioDet)(
            Sub(f)
                f.txtADImport.Text = "20000"
                MsgBoxes.Respostes.Enqueue(DialogResult.No)
                f.btnDesar_i_Sortir.PerformClick()
                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                f.btnDesar_i_Sortir.PerformClick()
            End Sub)
        zEditarProposta()

        Assert.Equal(20000.0, CDbl(ConsultaActual("Select ADImport From AmortDet Where ADACId = ? And ADAsdIdDet = 0", xA.ACId)))
        Assert.Equal(CDbl(ConsultaActual("Select Sum(ADImport) From AmortDet Where ADACId = ?", xA.ACId)),
                     CDbl(ConsultaActual("Select ACTotalAmortitzat From AmortCap Where ACId = ?", xA.ACId)), 2)
    End Sub

    ' Importar de l'exercici anterior from an older accounting that has no lines table: the copy
    ' fails, and the current assets stay as they were.
    <Fact>
    Public Sub ImportacioFallidaConservaElsImmobilitzats()
        Dim xActual = LaActual.Camí
        Dim xAnterior = NovaComptabilitat("Fusteria Prova SL", 2023)
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexió), Common.DbConnection)
            xConn.Open()
            Using xCmd = xConn.CreateCommand()
                xCmd.CommandText = "Drop Table AmortDet"
                xCmd.ExecuteNonQuery()
            End Using
        End Using
        Assert.True(LaActual.Carregar(xActual))
        mMenú.zActivarMenú(True)
        Call New clsGwAmortCap().CrearNouRegistre(LaActual)
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        mDialegs.TriarFitxer(xAnterior)
        mDialegs.EnObrir(Of frmAmortitzacions)(Sub(f) f.mnuImportarAmortExerciciAnterior.PerformClick())
        mMenú.mnuAmortitzacions.PerformClick()

        Assert.StartsWith("frmAmortitzacionsmnuImportarAmortExerciciAnterior", MsgBoxes.Vistos.Last())
        Assert.Equal(1, CInt(ConsultaActual("Select Count(*) From AmortCap")))
    End Sub

    ' Importar de l'exercici anterior: the previous accounting's two assets replace the current one.
    <Fact>
    Public Sub ImportacioDeLExerciciAnteriorCopiaElsImmobilitzats()
        Dim xActual = LaActual.Camí
        Dim xAnterior = NovaComptabilitat("Fusteria Prova SL", 2023)
        Call New clsGwAmortCap().CrearNouRegistre(LaActual)
        Call New clsGwAmortCap().CrearNouRegistre(LaActual)
        Assert.True(LaActual.Carregar(xActual))
        mMenú.zActivarMenú(True)
        Call New clsGwAmortCap().CrearNouRegistre(LaActual)
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        mDialegs.TriarFitxer(xAnterior)
        mDialegs.EnObrir(Of frmAmortitzacions)(Sub(f) f.mnuImportarAmortExerciciAnterior.PerformClick())
        mMenú.mnuAmortitzacions.PerformClick()

        Assert.DoesNotContain(MsgBoxes.Vistos, Function(m) m.StartsWith("frmAmortitzacions"))
        Assert.Equal(2, CInt(ConsultaActual("Select Count(*) From AmortCap")))
    End Sub

    Private Shared Function zParàmetre(xRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument, xNom As String) As Object
        Return CType(xRpt.DataDefinition.ParameterFields.Single(Function(p) p.Name = xNom).CurrentValues(0), CrystalDecisions.Shared.ParameterDiscreteValue).Value
    End Function

    ' Llistats > Llistat general: ImmobilitzatGeneral.rpt opens in the viewer with the chosen options.
    <Fact>
    Public Sub LlistatGeneralObreElVisor()
        zImmobilitzat()
        Dim xVisor As frmCrViewer = Nothing
        mDialegs.EnObrir(Of frmAmortitzacioLlistatGeneral)(
            Sub(f)
                f.chkDetall.Checked = True
                f.chkBaixesOcultar.Checked = True
                f.btnLlistar.PerformClick()
                xVisor = Application.OpenForms.OfType(Of frmCrViewer).SingleOrDefault()
            End Sub)
        mDialegs.EnObrir(Of frmAmortitzacions)(Sub(f) f.mnuLlistatGeneral.PerformClick())
        mMenú.mnuAmortitzacions.PerformClick()

        Assert.NotNull(xVisor)
        Try
            Assert.Empty(MsgBoxes.Vistos)
            Assert.Equal("ImmobilitzatGeneral.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
            Assert.Equal(True, zParàmetre(xVisor.mCryRpt, "pDetall"))
            Assert.Equal(False, zParàmetre(xVisor.mCryRpt, "pBaixes"))
            Assert.Equal("Fusteria Prova SL", zParàmetre(xVisor.mCryRpt, "pNomEmpresa"))
        Finally
            xVisor.Close()
        End Try
    End Sub

End Class
