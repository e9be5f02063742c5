''' <summary>
''' The VAT books, opened from the main menu on an accounting the program created.
''' </summary>
<Collection("Programa")>
Public Class IvaTests
    Implements IDisposable
    Private ReadOnly mCultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New()
        MenúGeneral()
        NovaComptabilitat()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ca-ES")
        MsgBoxes.Vigilar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = mCultura
    End Sub

    ' A sale posted as the entry editor posts it: client, sales and VAT lines; the VAT line opens
    ' frmIvaRepEdit for a new record, which is saved as filled in.
    Friend Shared Function zFacturaEmesa(xFactura As String, xBase As Double) As clsGwAssentDet
        CrearCompte("430000001", "Client Prova")
        Dim xDets = Assentament(LaActual.DataInici.AddDays(9), {"430000001", "D", xBase * 1.21, xFactura},
                                {"700000001", "H", xBase, xFactura}, {"477000001", "H", xBase * 0.21, xFactura})
        Dim xF As New frmIvaRepEdit With {.mAlta = True, .mClsAssentCap = xDets(2).clsAssentCap, .mClsAssentDet = xDets(2)}
        AddHandler xF.Shown, Sub() xF.BeginInvoke(New MethodInvoker(
            Sub()
                xF.btnDesar_i_Sortir.PerformClick()
                If xF.Visible Then xF.Close()
            End Sub))
        xF.ShowDialog()
        xF.Dispose()
        Return xDets(2)
    End Function

    ' Registre d'IVA > IVA Repercutit: the records made from two sales are listed; the two selected
    ' are locked as a block.
    <Fact>
    Public Sub IvaRepercutitBloquejaUnBloc()
        Dim xDet1 = zFacturaEmesa("F-1", 100)
        zFacturaEmesa("F-2", 200)
        Assert.Equal(New String() {}, MsgBoxes.Vistos)
        Assert.Equal(100.0, CDbl(ConsultaActual("Select IvRBase From IvaRep Where IvRAsdIdDet = ?", xDet1.AsdIdDet)))
        Assert.Equal(21.0, CDbl(ConsultaActual("Select IvRPercent From IvaRep Where IvRAsdIdDet = ?", xDet1.AsdIdDet)))
        Assert.Equal("Client Prova", ConsultaActual("Select IvRNom From IvaRep Where IvRAsdIdDet = ?", xDet1.AsdIdDet))
        Assert.Equal("R", ConsultaActual("Select AsdTipus From AssentDet Where AsdIdDet = ?", xDet1.AsdIdDet))

        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Modal(Of frmIvaRep)(Sub() pbfrmMenúGeneral.mnuArxiusIvaRep.PerformClick(),
                            Sub(f)
                                Assert.Equal(2, f.dgv1.Rows.Count)
                                For Each xRow As DataGridViewRow In f.dgv1.Rows : xRow.Selected = True : Next
                                f.mnuEditarBloquejarUnBloc.PerformClick()
                            End Sub)

        Assert.Equal({"Segur que voleu bloquejar les 2 línies seleccionades ?", "S'han bloquejat 2 nous registres"}, MsgBoxes.Vistos)
        Assert.Equal(2, CInt(ConsultaActual("Select Count(*) From IvaRep Where IvRBloquejat")))
    End Sub

    ' A locked record cannot be deleted: locked from its card (Modificar), then Eliminar refuses it.
    <Fact>
    Public Sub IvaRepercutitNoEsborraUnRegistreBloquejat()
        zFacturaEmesa("F-3", 50)
        Modal(Of frmIvaRep)(Sub() pbfrmMenúGeneral.mnuArxiusIvaRep.PerformClick(),
                            Sub(f)
                                Modal(Of frmIvaRepEdit)(Sub() f.mnuEditarModificar.PerformClick(),
                                                        Sub(e)
                                                            Assert.Equal(50.0, CDbl(e.txtIvRBase.Text))
                                                            e.chkIvRBloquejat.Checked = True
                                                            e.btnDesar_i_Sortir.PerformClick()
                                                        End Sub)
                                MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                                f.mnuEditarEliminar1.PerformClick()
                            End Sub)

        Assert.Equal({"registre bloquejat"}, MsgBoxes.Vistos)
        Assert.Equal(1, CInt(ConsultaActual("Select Count(*) From IvaRep Where IvRBloquejat")))
    End Sub

    ' A parameter the report got, as the Crystal stand-in keeps it.
    Friend Shared Function Paràmetre(xVisor As frmCrViewer, xNom As String) As Object
        Dim xPar = xVisor.mCryRpt.DataDefinition.ParameterFields.Single(Function(p) p.Name = xNom)
        Return CType(xPar.CurrentValues.Single(), CrystalDecisions.Shared.ParameterDiscreteValue).Value
    End Function

    ' Llistats > Registre d'IVA > IVA Repercutit by number range, then the VAT log: the viewer gets
    ' IvaRepercutit.rpt with the range, and the log lists what the records' saving wrote.
    <Fact>
    Public Sub LlistatIvaRepercutitPerNúmerosILogIva()
        zFacturaEmesa("F-1", 100)
        zFacturaEmesa("F-2", 200)
        Dim xLlistat = ValteRen.My.MyProject.Forms.frmIvaRepLlistat
        pbfrmMenúGeneral.mnuLlistatsIvaRep.PerformClick()
        Application.DoEvents()
        xLlistat.optNúmero.Checked = True
        xLlistat.txtNúmeroA.Text = "2"
        xLlistat.txtNúmeroZ.Text = "2"
        xLlistat.btnLlistar.PerformClick()
        Dim xVisor = Application.OpenForms.OfType(Of frmCrViewer).Single()
        xVisor.Close()
        xLlistat.Close()
        Assert.False(pbfrmMenúGeneral.mnuLlistatsIvaRep.Checked)
        Assert.Equal("IvaRepercutit.rpt", Path.GetFileName(xVisor.mCryRpt.FileName))
        Assert.Equal("N", Paràmetre(xVisor, "pSeleccióDataNúmero"))
        Assert.Equal(2L, Paràmetre(xVisor, "pNúmeroA"))
        Assert.Equal(2L, Paràmetre(xVisor, "pNúmeroZ"))
        Assert.Equal("", Paràmetre(xVisor, "pCodiResum"))
        Assert.Equal("*TOTS*", Paràmetre(xVisor, "pNif"))
        Assert.Equal("Fusteria Prova SL", Paràmetre(xVisor, "pNomEmpresa"))

        pbfrmMenúGeneral.mnuLogIVA.PerformClick()
        Application.DoEvents()
        Dim xLog = ValteRen.My.MyProject.Forms.frmIVALog
        Dim xFiles = xLog.dgv1.Rows.Count
        xLog.Close()
        Assert.Equal(New String() {}, MsgBoxes.Vistos)
        Assert.Equal(CInt(ConsultaActual("Select Count(*) From LogIVA")), xFiles)
        Assert.True(xFiles >= 2)
    End Sub

    ' A purchase posted as the entry editor posts it (supplier, expense, VAT), whose VAT line opens
    ' frmIvaSupEdit for a new record, saved as filled in.
    Private Shared Function zFacturaRebuda() As clsGwAssentDet
        CrearCompte("400000001", "Proveïdor Prova")
        Dim xDets = Assentament(LaActual.DataInici.AddDays(14), {"400000001", "H", 363.0, "P-7"},
                                {"600000001", "D", 300.0, "P-7"}, {"472000001", "D", 63.0, "P-7"})
        Dim xF As New frmIvaSupEdit With {.mAlta = True, .mClsAssentCap = xDets(2).clsAssentCap, .mClsAssentDet = xDets(2)}
        AddHandler xF.Shown, Sub() xF.BeginInvoke(New MethodInvoker(
            Sub()
                xF.btnDesar_i_Sortir.PerformClick()
                If xF.Visible Then xF.Close()
            End Sub))
        xF.ShowDialog()
        xF.Dispose()
        Return xDets(2)
    End Function

    ' IVA Suportat listing by number with a range that is not a number: the message and no report.
    <Fact>
    Public Sub LlistatIvaSuportatAmbNúmeroNoVàlidNoObreElVisor()
        zFacturaRebuda()
        MsgBoxes.Vigilar()
        pbfrmMenúGeneral.mnuLlistatsIvaSup.PerformClick()
        Application.DoEvents()
        Dim xLlistat = ValteRen.My.MyProject.Forms.frmIvaSupLlistat
        xLlistat.optNúmero.Checked = True
        xLlistat.txtNúmeroA.Text = "u"
        xLlistat.btnLlistar.PerformClick()
        Dim xVisors = Application.OpenForms.OfType(Of frmCrViewer).Count()
        xLlistat.Close()
        Assert.Equal(0, xVisors)
        Assert.Equal(1, MsgBoxes.Vistos.Count)
    End Sub

    ' Registre d'IVA > IVA Suportat: a purchase's record, made from its VAT line, gets a new
    ' registration date through "Modificar la data de registre d'un bloc".
    <Fact>
    Public Sub IvaSuportatCanviaLaDataDeRegistreDUnBloc()
        Dim xDet = zFacturaRebuda()
        Assert.Equal(300.0, CDbl(ConsultaActual("Select IvSBase From IvaSup Where IvSAsdIdDet = ?", xDet.AsdIdDet)))
        Assert.Equal(21.0, CDbl(ConsultaActual("Select IvSPercent From IvaSup Where IvSAsdIdDet = ?", xDet.AsdIdDet)))
        Assert.Equal(#1/15/2024#, CDate(ConsultaActual("Select IvSDataRegistreComptable From IvaSup")))

        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Modal(Of frmIvaSup)(Sub() pbfrmMenúGeneral.mnuArxiusIvaSup.PerformClick(),
                            Sub(f)
                                f.dgv1.Rows(0).Selected = True
                                Modal(Of Form)(Sub() f.mnuUtilitatsModificarDataRegistreBloc.PerformClick(),
                                               Sub(i)
                                                   i.Controls.OfType(Of TextBox).Single().Text = "05/02/2024"
                                                   i.AcceptButton.PerformClick()
                                               End Sub,
                                               Function(i) Not TypeOf i Is frmIvaSup AndAlso Not TypeOf i Is frmValteRenMenúGeneral)
                            End Sub)

        Assert.Equal({"Voleu aplicar la data 05/02/2024 com a data de registre comptable als 1 registres seleccionats?"}, MsgBoxes.Vistos)
        Assert.Equal(#2/5/2024#, CDate(ConsultaActual("Select IvSDataRegistreComptable From IvaSup")))
    End Sub

    ' Registre d'IVA > IVA Suportat > Eliminar of a record with no name, NIF or document yet, as a
    ' new record stays when its first save stops: the record goes.
    <Fact>
    Public Sub IvaSuportatEsborraUnRegistreSenseNom()
        Call New clsGwIvaSup().CrearNouRegistre(LaActual)
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Modal(Of frmIvaSup)(Sub() pbfrmMenúGeneral.mnuArxiusIvaSup.PerformClick(),
                            Sub(f) f.mnuEditarEliminar1.PerformClick())

        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From IvaSup")))
    End Sub

    ' Llistats > Registre d'IVA > IVA Suportat for one NIF picked from the list: the report gets
    ' the NIF alone, without the separator's space.
    <Fact>
    Public Sub LlistatIvaSuportatPerUnNif()
        Dim xR As New clsGwIvaSup
        xR.Carregar(LaActual, CStr(xR.CrearNouRegistre(LaActual)))
        xR.IvSNif = "B12345678"
        Assert.True(xR.Desar(LaActual))
        pbfrmMenúGeneral.mnuLlistatsIvaSup.PerformClick()
        Application.DoEvents()
        Dim xLlistat = ValteRen.My.MyProject.Forms.frmIvaSupLlistat
        xLlistat.comboNif.Text = xLlistat.comboNif.Items(1)
        xLlistat.btnLlistar.PerformClick()
        Dim xVisor = Application.OpenForms.OfType(Of frmCrViewer).Single()
        xVisor.Close()
        xLlistat.Close()
        Assert.Equal("B12345678", Paràmetre(xVisor, "pNif"))
    End Sub

    ' Registre d'IVA > IVA Suportat > Ordenar over a record with no entry yet (as a new record stays
    ' when its first save stops) and a purchase's record: both are numbered from 1.
    <Fact>
    Public Sub IvaSuportatOrdenaUnRegistreSenseAssentament()
        zFacturaRebuda()
        Call New clsGwIvaSup().CrearNouRegistre(LaActual)
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Modal(Of frmIvaSup)(Sub() pbfrmMenúGeneral.mnuArxiusIvaSup.PerformClick(),
                            Sub(f) Modal(Of frmIvaSupOrdenar)(Sub() f.mnuEditarOrdenar.PerformClick(),
                                                              Sub(o) o.btnAcceptar.PerformClick()))

        Assert.Equal("1|2", ConsultaActual("Select Group_Concat(IvSNúmero, '|') From (Select IvSNúmero From IvaSup Order By IvSNúmero)"))
        Assert.Equal(2, MsgBoxes.Vistos.Count)
    End Sub

    ' "Modificar la data de registre d'un bloc" on a record whose entry is on or before the
    ' company's lock date: the change is refused and the date stays.
    <Fact>
    Public Sub IvaSuportatNoCanviaLaDataDeRegistreDinsElPeríodeBloquejat()
        zFacturaRebuda()
        LaActual.DataBloqueig = #1/31/2024#
        MsgBoxes.Vigilar()
        RespondreInputBox("05/02/2024")
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Modal(Of frmIvaSup)(Sub() pbfrmMenúGeneral.mnuArxiusIvaSup.PerformClick(),
                            Sub(f)
                                f.dgv1.Rows(0).Selected = True
                                f.mnuUtilitatsModificarDataRegistreBloc.PerformClick()
                            End Sub)
        Oblidar()

        Assert.Equal({"Hi ha algun registre bloquejat" & vbCrLf & "Procés cancelat."}, MsgBoxes.Vistos)
        Assert.Equal(#1/15/2024#, CDate(ConsultaActual("Select IvSDataRegistreComptable From IvaSup")))
    End Sub

    ' Fields left null in the file, as older files hold them.
    Private Shared Sub zExecutar(xSql As String)
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexió), Common.DbConnection), xCmd = xConn.CreateCommand()
            xConn.Open()
            xCmd.CommandText = xSql
            xCmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Registre d'IVA > IVA Repercutit > Omplir dades per defecte over two records with no NIF and
    ' no issue date: both get their entry's date.
    <Fact>
    Public Sub IvaRepercutitOmpleLesDadesDeRegistresSenseNif()
        zFacturaEmesa("F-1", 100)
        zFacturaEmesa("F-2", 200)
        zExecutar("Update IvaRep Set IvRNif = Null, IvRDataExpedicióFactura = Null")
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Modal(Of frmIvaRep)(Sub() pbfrmMenúGeneral.mnuArxiusIvaRep.PerformClick(),
                            Sub(f)
                                For Each xRow As DataGridViewRow In f.dgv1.Rows : xRow.Selected = True : Next
                                f.mnuUtilitatsOmplirDades.PerformClick()
                            End Sub)

        Assert.Single(MsgBoxes.Vistos)
        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From IvaRep Where IvRDataExpedicióFactura Is Null")))
    End Sub

    ' A grid whose cell check fails opens its box again at every repaint: the grids are hidden
    ' once a box has shown, so that the test ends.
    Private Shared Function zGuarda() As Timer
        MsgBoxes.Vigilar()
        Dim xGuarda As New Timer With {.Interval = 50}
        AddHandler xGuarda.Tick, Sub()
                                     If MsgBoxes.Vistos.Count = 0 Then Return
                                     For Each xF In Application.OpenForms.OfType(Of frmIvaRep)() : xF.dgv1.Visible = False : Next
                                     For Each xF In Application.OpenForms.OfType(Of frmIvaRepSiiExcel)() : xF.dgv1.Visible = False : Next
                                     For Each xF In Application.OpenForms.OfType(Of frmIvaSup)() : xF.dgv1.Visible = False : Next
                                     For Each xF In Application.OpenForms.OfType(Of frmIvaSupSiiExcel)() : xF.dgv1.Visible = False : Next
                                 End Sub
        xGuarda.Start()
        Return xGuarda
    End Function

    ' A sale whose record has no identification type, country or special regime key, as files
    ' from before these fields hold it, on an accounting with SII.
    Private Shared Function zRegistreSensePaís() As Timer
        zFacturaEmesa("F-1", 100)
        zExecutar("Update IvaRep Set IvRPaís = Null, IvRTipusIdentificació = Null, IvRClauRègimEspecial = Null")
        LaActual.OpcióSII = True
        Return zGuarda()
    End Function

    ' Each cell of the grid's first row, formatted as a repaint formats it.
    Private Shared Sub zFormatar(xDgv As DataGridView)
        For Each xCell As DataGridViewCell In xDgv.Rows(0).Cells
            Dim x = xCell.FormattedValue
        Next
    End Sub

    ' Registre d'IVA > IVA Repercutit over that record: its cells show with no error.
    <Fact>
    Public Sub IvaRepercutitMostraUnRegistreSensePaís()
        Using zRegistreSensePaís()
            Modal(Of frmIvaRep)(Sub() pbfrmMenúGeneral.mnuArxiusIvaRep.PerformClick(), Sub(f) zFormatar(f.dgv1))
        End Using

        Assert.Equal(New String() {}, MsgBoxes.Vistos)
    End Sub

    ' Registre d'IVA > IVA Repercutit > traspàs SII over that record: its cells show with no error.
    <Fact>
    Public Sub TraspàsSiiMostraUnRegistreSensePaís()
        Using zRegistreSensePaís()
            Modal(Of frmIvaRep)(Sub() pbfrmMenúGeneral.mnuArxiusIvaRep.PerformClick(),
                                Sub(f) Modal(Of frmIvaRepSiiExcel)(Sub() f.mnuUtilitatsTraspàsSII.PerformClick(), Sub(s) zFormatar(s.dgv1)))
        End Using

        Assert.Equal(New String() {}, MsgBoxes.Vistos)
    End Sub

    ' The SII sales book opened from the command line (process XlsSiiRep) fills in the defaults of
    ' every record, those with no NIF too.
    <Fact>
    Public Sub TraspàsSiiDesDeLaLíniaDOrdresOmpleRegistresSenseNif()
        zFacturaEmesa("F-1", 100)
        zFacturaEmesa("F-2", 200)
        zExecutar("Update IvaRep Set IvRNif = Null, IvRDataExpedicióFactura = Null")
        pbComLinArgProcés = "XlsSiiRep"
        Using zGuarda()
            Modal(Of frmIvaRepSiiExcel)(Sub()
                                            Dim lFrm As New frmIvaRepSiiExcel
                                            lFrm.ShowDialog()
                                            lFrm.Dispose()
                                        End Sub, Sub(s) zFormatar(s.dgv1))
        End Using
        pbComLinArgProcés = ""

        Assert.Equal(New String() {}, MsgBoxes.Vistos)
        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From IvaRep Where IvRDataExpedicióFactura Is Null")))
    End Sub

    ' Registre d'IVA > IVA Suportat > Omplir dades per defecte over a record with no NIF and no
    ' issue date, then the SII purchase book opened from the command line (process XlsSiiSup)
    ' over it again: each time the record gets its entry's date.
    <Fact>
    Public Sub IvaSuportatOmpleLesDadesDeRegistresSenseNif()
        zFacturaRebuda()
        zExecutar("Update IvaSup Set IvSNif = Null, IvSDataExpedicióFactura = Null")
        Using zGuarda()
            MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
            Modal(Of frmIvaSup)(Sub() pbfrmMenúGeneral.mnuArxiusIvaSup.PerformClick(),
                                Sub(f)
                                    f.dgv1.Rows(0).Selected = True
                                    f.mnuUtilitatsOmplirDades.PerformClick()
                                End Sub)
            Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From IvaSup Where IvSDataExpedicióFactura Is Null")))
            zExecutar("Update IvaSup Set IvSNif = Null, IvSDataExpedicióFactura = Null")
            pbComLinArgProcés = "XlsSiiSup"
            Modal(Of frmIvaSupSiiExcel)(Sub()
                                            Dim lFrm As New frmIvaSupSiiExcel
                                            lFrm.ShowDialog()
                                            lFrm.Dispose()
                                        End Sub, Sub(s) zFormatar(s.dgv1))
        End Using
        pbComLinArgProcés = ""

        Assert.Single(MsgBoxes.Vistos)
        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From IvaSup Where IvSDataExpedicióFactura Is Null")))
    End Sub

    ' Registre d'IVA > IVA Suportat, and its traspàs SII, over a purchase whose record has no
    ' identification type or country, on an accounting with SII: its cells show with no error.
    <Fact>
    Public Sub IvaSuportatITraspàsSiiMostrenUnRegistreSensePaís()
        zFacturaRebuda()
        zExecutar("Update IvaSup Set IvSPaís = Null, IvSTipusIdentificació = Null")
        LaActual.OpcióSII = True
        Using zGuarda()
            Modal(Of frmIvaSup)(Sub() pbfrmMenúGeneral.mnuArxiusIvaSup.PerformClick(),
                                Sub(f)
                                    zFormatar(f.dgv1)
                                    Modal(Of frmIvaSupSiiExcel)(Sub() f.mnuUtilitatsTraspàsSII.PerformClick(), Sub(s) zFormatar(s.dgv1))
                                End Sub)
        End Using

        Assert.Equal(New String() {}, MsgBoxes.Vistos)
    End Sub

    ' generar Excel on a traspàs SII window for its first record, to xNom (.csv: the CSV file,
    ' else the sheet) in a folder of its own; opening the file is declined.
    Private Shared Sub zExportarSii(xNom As String, xCsv As RadioButton, xXls As RadioButton, xDgv As DataGridView, xDiàleg As SaveFileDialog, xGenerar As Button)
        Dim xFitxer = Path.Combine(CarpetaTemporal(), xNom)
        If xNom.EndsWith(".csv") Then xCsv.Checked = True Else xXls.Checked = True
        xDgv.Rows(0).Selected = True
        xDiàleg.InitialDirectory = Path.GetDirectoryName(xFitxer)
        TriarFitxer(xDiàleg, xFitxer)
        MsgBoxes.Respostes.Enqueue(DialogResult.No)
        xGenerar.PerformClick()
    End Sub

    ' IVA Suportat and IVA Repercutit > traspàs SII > generar Excel over a record with no
    ' identification type, country or special regime key, as older files hold it: both files are
    ' written.
    <Theory>
    <InlineData("Sii.csv")>
    <InlineData("Sii.xlsx")>
    Public Sub TraspàsSiiExportaRegistresSensePaís(xNom As String)
        zFacturaRebuda()
        zFacturaEmesa("F-1", 100)
        zExecutar("Update IvaSup Set IvSNif = 'B12345678', IvSDescripcióOperació = 'Compres', IvSTipusIdentificació = Null, IvSPaís = Null, IvSClauRègimEspecial = Null")
        zExecutar("Update IvaRep Set IvRNif = 'B12345678', IvRDescripcióOperació = 'Vendes', IvRTipusIdentificació = Null, IvRPaís = Null, IvRClauRègimEspecial = Null")
        MsgBoxes.Vigilar()
        Modal(Of frmIvaSup)(Sub() pbfrmMenúGeneral.mnuArxiusIvaSup.PerformClick(),
                            Sub(f) Modal(Of frmIvaSupSiiExcel)(Sub() f.mnuUtilitatsTraspàsSII.PerformClick(), Sub(s) zExportarSii(xNom, s.optCSV, s.optXLS, s.dgv1, s.SaveFileDialog1, s.btnGenerarExcel)))
        Modal(Of frmIvaRep)(Sub() pbfrmMenúGeneral.mnuArxiusIvaRep.PerformClick(),
                            Sub(f) Modal(Of frmIvaRepSiiExcel)(Sub() f.mnuUtilitatsTraspàsSII.PerformClick(), Sub(s) zExportarSii(xNom, s.optCSV, s.optXLS, s.dgv1, s.SaveFileDialog1, s.btnGenerarExcel)))

        Assert.Equal({"Voleu visualitzar el document excel creat ?", "Voleu visualitzar el document excel creat ?"}, MsgBoxes.Vistos)
    End Sub

    ' Utilitats > Tecles de funció saves the labels and says so.
    <Fact>
    Public Sub TeclesDeFuncióDesarTornaCert()
        LaActual.TeclesDeFunció(1) = "Pagament per banc"
        Assert.True(LaActual.TeclesDeFuncióDesar())
        Assert.Equal("Pagament per banc", ConsultaActual("Select TeclDescripció From Tecles Where TeclCodi = 3"))
    End Sub

End Class
