''' <summary>
''' The data layer (System.Data.OleDb over SQLite) through the program's own classes, on an
''' accounting the program created and loaded as the menu does: entries saved with their ids and
''' balances, the journal grid and period checks that read them back, the database password and
''' compaction.
''' </summary>
<Collection("Programa")>
Public Class OleDbTests

    Private ReadOnly mCamí As String

    Public Sub New()
        mCamí = NovaComptabilitat()
        MsgBoxes.Vigilar()
    End Sub

    ' An entry dated xData with a debit and a credit line of xImport, posted to the chart.
    Private Shared Function zAssentament(xData As Date, xDeure As String, xHaver As String, xImport As Double, Optional xControl As String = "") As List(Of clsGwAssentDet)
        Dim xCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        xCap.BuscarNouAscNúmero("")
        xCap.AscData = xData
        xCap.AscDescripció = "Cobrament factura"
        Assert.True(xCap.CrearNouAssentCap())
        Dim xDets As New List(Of clsGwAssentDet)
        For Each xL In {({xDeure, "D"}), ({xHaver, "H"})}
            CrearCompte(xL(0))
            Dim xDet As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = xDets.Count + 1,
                .AsdCompte = xL(0), .AsdDH = xL(1), .AsdImport = xImport, .AsdDescripció = "Cobrament", .AsdTipus = "", .AsdControl = xControl}
            Assert.True(xDet.CrearNouAssentDet())
            Assert.True(xDet.AcumularAssentament(1))
            xDets.Add(xDet)
        Next
        Return xDets
    End Function

    ' Each line gets the id the database gave it, under its header, and the amounts reach the
    ' month's column and the year's total of the account and of every account above it.
    <Fact>
    Public Sub AssentamentDesatRepElsSeusIdsIAcumulaElsSaldos()
        Dim xDets = zAssentament(LaActual.DataInici.AddMonths(1).AddDays(4), "572000001", "430000007", 1234567.89)

        Assert.True(xDets(0).AsdIdDet > 0)
        Assert.Equal(xDets(0).AsdIdDet + 1, xDets(1).AsdIdDet)
        Assert.Equal(xDets(0).clsAssentCap.AscIdCap, CLng(ConsultaActual("SELECT AsdIdCap FROM AssentDet WHERE AsdIdDet = ?", xDets(1).AsdIdDet)))
        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, "572000001")
        Assert.Equal(1234567.89, xC.ComDeure(2))
        Assert.Equal(1234567.89, xC.ComDeure(13))
        xC.Carregar(LaActual, "43")
        Assert.Equal(1234567.89, xC.ComHaver(2))
        Assert.Equal(0.0, xC.ComHaver(1))
    End Sub

    ' An accounting made and opened from the main menu takes an entry, and the journal window,
    ' opened with the menu's Arxius > Assentaments, lists its lines with number, accounts and amount.
    <Fact>
    Public Sub AssentamentApareixAlDiari()
        Dim xMenú = MenúGeneral()
        NovaComptabilitat()
        Dim xDets = zAssentament(LaActual.DataInici.AddDays(9), "572000001", "430000007", 250.5)

        xMenú.mnuArxiusAssentaments.PerformClick()
        Application.DoEvents()
        Dim xF = Application.OpenForms.OfType(Of frmAssentaments)().Single()
        Dim xFiles = xF.dgvAssentaments.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) {r.Cells("AscNúmero").Value, r.Cells("AsdCompte").Value, r.Cells("AsdImport").Value}).ToList()
        xF.Close()

        Assert.Equal(2, xFiles.Count)
        Assert.Equal(xDets(0).clsAssentCap.AscNúmero, CDbl(xFiles(0)(0)))
        Assert.Equal({"572000001", "430000007"}, xFiles.Select(Function(r) CStr(r(1))).ToArray())
        Assert.Equal(250.5, CDbl(xFiles(1)(2)))
    End Sub

    ' The check of the chart against the journal sums the entries up to each period's last day
    ' (dated queries over joined headers and lines): it agrees after entries in two months, and
    ' finds the account whose stored balance was changed behind its back.
    <Fact>
    Public Sub ComprovarAcumulatsSumaPerPeriode()
        zAssentament(LaActual.DataInici.AddDays(3), "572000001", "430000007", 100)
        zAssentament(LaActual.DataInici.AddMonths(4).AddDays(3), "572000001", "430000007", 40)
        For xPeriode = 1 To 13
            Assert.True(LaActual.ComprovarAcumulats(xPeriode))
        Next
        Assert.Empty(MsgBoxes.Vistos)

        ConsultaEscriure("UPDATE Comptes SET ComDeure03 = ComDeure03 + 1 WHERE ComCodi IN ('57', '572', '5720', '572000001')")
        Assert.True(LaActual.ComprovarAcumulats(2))
        Assert.False(LaActual.ComprovarAcumulats(3))
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.Contains("572000001"))
    End Sub

    ' The adjudications window, opened as the menu opens it and asked to load everything, lists the
    ' expense line of an invoice with the supplier's name (the first 40/41 line of the same
    ' invoice, a TOP 1 subquery) and the date of the invoice's last payment (dates over joins).
    <Fact>
    Public Sub AdjudicacionsLlistaLaDespesaAmbProveïdorIPagament()
        zAssentament(LaActual.DataInici.AddDays(9), "629000001", "410000003", 100, "F-7")
        zAssentament(LaActual.DataInici.AddMonths(2).AddDays(2), "410000003", "572000001", 100, "F-7")

        Dim xF As New frmAdjudicacions
        Dim xFiles As List(Of DataRowView) = Nothing
        AddHandler xF.Shown, Sub() xF.BeginInvoke(New MethodInvoker(
            Sub()
                xF.chkCarregarTots.Checked = True
                xF.zOmplirGrid("")
                xFiles = xF.dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)).ToList()
                xF.Close()
            End Sub))
        xF.ShowDialog()
        xF.Dispose()

        Dim xFila = Assert.Single(xFiles)
        Assert.Equal("629000001", xFila("AsdCompte"))
        Assert.Equal("Compte 410000003", xFila("ComDescripció"))
        Assert.Equal(100.0, CDbl(xFila("SumaDeAsdImport")))
        Assert.Equal(LaActual.DataInici.AddMonths(2).AddDays(2), CDate(xFila("MaxAscData")))
    End Sub

    ' With the generic password set by compaction, the empty password is refused and the generic
    ' one opens the file; with another password, a wrong one is refused and the right one opens.
    <Fact>
    Public Sub ContrasenyaErròniaRefusadaIGenèricaAcceptada()
        Assert.True(LaActual.Compactar("", pbPWgenèric, False))
        Assert.Equal(pbPWgenèric, LaActual.PasswordMDB)

        Assert.True(LaActual.Compactar(pbPWgenèric, "Clau-Prova", False))
        Dim xAltra As New clsGwComptabilitat
        Assert.False(xAltra.Carregar(mCamí, False, True, False, "Clau-Dolenta"))
        Assert.True(xAltra.Carregar(mCamí, False, True, False, "Clau-Prova"))
        Assert.Equal("Clau-Prova", xAltra.PasswordMDB)
    End Sub

    ' Compaction swaps the file for a compacted copy and keeps the old one as a backup: the entries
    ' and balances are all in the new file, which the program loads again.
    <Fact>
    Public Sub CompactacióConservaLesDades()
        zAssentament(LaActual.DataInici.AddDays(3), "572000001", "430000007", 75)
        Dim xAbans = CLng(ConsultaActual("SELECT Count(*) FROM AssentDet"))

        Assert.True(LaActual.Compactar("", "", False))

        Assert.Equal(mCamí, LaActual.Camí)
        Assert.True(File.Exists(Path.Combine(Path.GetTempPath(), "Prova.mdb.BAK")))
        Assert.Equal(xAbans, CLng(ConsultaActual("SELECT Count(*) FROM AssentDet")))
        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, "572")
        Assert.Equal(75.0, xC.ComDeure(13))
    End Sub

    ' A change made behind the program's back, on a read-write connection of its own OleDb classes.
    Private Shared Sub ConsultaEscriure(xSql As String)
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexió), Common.DbConnection)
            xConn.Open()
            Using xCmd = xConn.CreateCommand()
                xCmd.CommandText = xSql
                xCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
