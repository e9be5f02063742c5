Imports System.Reflection
Imports ClosedXML.Excel

''' <summary>
''' The jobs that write and read spreadsheets, opened as their menu handlers open them, on an
''' accounting the program created and loaded as the menu does, with workbooks the tests make.
''' </summary>
<Collection("Programa")>
Public Class OfficeTests

    Public Sub New()
        NovaComptabilitat()
        MsgBoxes.Vigilar()
    End Sub

    ' Shows xForm modally as the menu does; once shown, xFer runs and the form is closed.
    Private Shared Sub zObrir(xForm As Form, xFer As Action)
        Dim xError As Exception = Nothing
        AddHandler xForm.Shown, Sub() xForm.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    xFer()
                Catch ex As Exception
                    xError = ex
                End Try
                If Not xForm.IsDisposed AndAlso xForm.Visible Then xForm.Close()
            End Sub))
        xForm.ShowDialog()
        xForm.Dispose()
        If xError IsNot Nothing Then Throw xError
    End Sub

    ' A full-length account under xArrel, with each missing account above it.
    Private Shared Function zCompte(xArrel As String, xFinal As String, xDescripció As String) As String
        Dim xCodi = xArrel.PadRight(LaActual.NivellMaxLong - Len(xFinal), "0"c) & xFinal
        Dim xC As New clsGwCompte
        For n As Integer = 0 To LaActual.NivellsQuants - 1
            xC.Carregar(LaActual, Left(xCodi, LaActual.Nivells(n)))
            If xC.ComCodi = "" Then
                xC.ComCodi = Left(xCodi, LaActual.Nivells(n))
                xC.ComDescripció = If(xC.ComCodi = xCodi, xDescripció, "Compte " & xC.ComCodi)
                Assert.True(xC.Crear())
            End If
        Next
        Return xCodi
    End Function

    Private Shared Function zExisteix(xCodi As String) As Boolean
        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, xCodi)
        Return xC.ComCodi = xCodi
    End Function

    ' A workbook whose first sheet holds xFiles from A1.
    Private Shared Function zLlibre(ParamArray xFiles As Object()()) As String
        Dim xFitxer = Path.Combine(Path.GetTempPath(), "office-" & Guid.NewGuid.ToString("N") & ".xlsx")
        Using xLlibre As New XLWorkbook
            Dim xFull = xLlibre.AddWorksheet("Full1")
            For f = 0 To xFiles.Length - 1
                For c = 0 To xFiles(f).Length - 1
                    xFull.Cell(f + 1, c + 1).Value = xFiles(f)(c)
                Next
            Next
            xLlibre.SaveAs(xFitxer)
        End Using
        Return xFitxer
    End Function

    Private Shared Function zSuma(xCompte As String, xDH As String) As Double
        Return CDbl(ConsultaActual("Select Sum(AsdImport) From AssentDet Where AsdCompte = ? And AsdDH = ?", xCompte, xDH))
    End Function

    ' Utilitats actual > Exportació de dades, as XLS, into a new file. With xEscape, Escape is held
    ' from the start and the question it brings is answered Yes.
    Private Shared Function zExportarXls(xEscape As Boolean) As XLWorkbook
        Dim xFitxer = Path.Combine(Path.GetTempPath(), "export-" & Guid.NewGuid.ToString("N") & ".xls")
        Dim f As New frmExportació
        zObrir(f, Sub()
                      f.optFormatXLS.PerformClick()
                      f.txtNouFitxer.Text = xFitxer
                      If xEscape Then
                          f.Timer1.Interval = 1
                          Dim xTecla As Object() = {Message.Create(f.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero)}
                          GetType(Form).GetMethod("ProcessKeyPreview", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, xTecla)
                          MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
                      End If
                      f.btnAcceptar.PerformClick()
                  End Sub)
        Return New XLWorkbook(New MemoryStream(File.ReadAllBytes(xFitxer)))
    End Function

    ' The workbook holds the company in B1, the titles on row 2, then a row per account with its
    ' code and description.
    <Fact>
    Public Sub ExportacióXlsEscriuElsComptes()
        Dim xBanc = zCompte("572", "1", "Banc de prova")
        Dim xLloguer = zCompte("621", "1", "Lloguer del local")

        Using xLlibre = zExportarXls(False)
            Dim xFull = xLlibre.Worksheet(1)
            Assert.Equal(LaActual.Nom, xFull.Cell(1, 2).GetString())
            Dim xFiles = xFull.RowsUsed().Skip(2).Select(Function(r) r.Cell(1).GetString() & " " & r.Cell(2).GetString()).ToList()
            Assert.Contains(xBanc & " Banc de prova", xFiles)
            Assert.Contains(xLloguer & " Lloguer del local", xFiles)
        End Using
    End Sub

    ' Escape held during the export asks whether to cancel, and Yes stops it between rows: the file
    ' is closed with the rows already written.
    <Fact>
    Public Sub ExportacióAturadaAmbEscape()
        zCompte("572", "1", "Banc de prova")
        Dim xLloguer = zCompte("621", "1", "Lloguer del local")

        Using xLlibre = zExportarXls(True)
            Assert.Equal(pbVoleuCancelar, MsgBoxes.Vistos.First())
            Assert.DoesNotContain(xLloguer, xLlibre.Worksheet(1).RowsUsed().Select(Function(r) r.Cell(1).GetString()))
        End Using
    End Sub

    ' Utilitats actual > Exportació de dades fiscals: an account's row carries the contact, phone and
    ' e-mail kept with its NIF.
    <Fact>
    Public Sub ExportacióDadesFiscalsPortaElContacteDelNif()
        Dim xD As New clsGwDadesFiscals With {.DadFisNif = "B12345678", .DadFisNom = "Client Gran SL", .DadFisPaís = "ES"}
        Assert.True(xD.Crear(LaActual))
        xD.DAN_contact = "Anna Puig" : xD.DAN_telef = "931234567" : xD.DAN_email = "anna@client.example"
        Assert.True(xD.Desar(LaActual))
        CrearCompte("430000001", "Client Gran", "B12345678")
        CrearAssentament(LaActual.DataInici.AddDays(10), "Venda", {"430000001", "D", 121.0}, {"700000001", "H", 121.0})
        Dim xFitxer = Path.Combine(Path.GetTempPath(), "fiscals-" & Guid.NewGuid.ToString("N") & ".xls")

        Dim f As New frmExportarDadesFiscals
        zObrir(f, Sub()
                      f.txtNouFitxer.Text = xFitxer
                      f.txtCodiA.Text = "430000001" : f.txtCodiZ.Text = "430000001"
                      f.btnAcceptar.PerformClick()
                  End Sub)

        Using xLlibre As New XLWorkbook(New MemoryStream(File.ReadAllBytes(xFitxer)))
            Dim xFila = xLlibre.Worksheet(1).Row(3)
            Assert.Equal("Anna Puig 931234567 anna@client.example", xFila.Cell(5).GetString() & " " & xFila.Cell(6).GetString() & " " & xFila.Cell(11).GetString())
        End Using
    End Sub

    ' Importar extracte bancari: each line of the sheet becomes an entry of two lines, the bank
    ' debited for a receipt and credited for a payment, its counter-account on the other side.
    <Fact>
    Public Sub ExtracteBancariCreaUnAssentamentPerLínia()
        Dim xBanc = zCompte("572", "1", "Banc de prova")
        Dim xLloguer = zCompte("621", "1", "Lloguer")
        Dim xClient = zCompte("430", "1", "Client")
        Dim xData = LaActual.DataInici.AddDays(40)
        Dim xFitxer = zLlibre({"Data", "Concepte", "Import", "Contrapartida"},
                              {xData, "Lloguer febrer", -500.0, xLloguer},
                              {xData.AddDays(1), "Cobrament factura 7", 1210.0, xClient})
        Dim xAbans = CLng(ConsultaActual("Select Count(*) From AssentCap"))

        Dim f As New frmImportarExtracteBanc
        zObrir(f, Sub()
                      f.DGV1.Rows.Clear()
                      f.txtArxiutxtCamí.Text = xFitxer
                      f.txtColData.Text = "A" : f.txtColDescripció.Text = "B" : f.txtColDescripció2.Text = ""
                      f.txtColImport.Text = "C" : f.txtColContrapartida.Text = "D"
                      f.txtColControl.Text = "" : f.txtColCCost.Text = ""
                      f.txtFilaPrimer.Text = "2" : f.txtFilaÚltim.Text = "3"
                      f.txtContrapartidaPerDefecte.Text = ""
                      f.btnLlegir.PerformClick()
                      Assert.Equal(2, f.DGV1.Rows.Count)
                      f.txtCompte.Text = xBanc
                      f.comboDiaris.SelectedIndex = 0
                      f.btnGenerarAssentaments.PerformClick()
                  End Sub)

        Assert.Contains(MsgBoxes.Vistos, Function(m) m.Contains("S'han creat 2 assentaments amb un total de 4 línies"))
        Assert.Equal(xAbans + 2, CLng(ConsultaActual("Select Count(*) From AssentCap")))
        Assert.Equal(500.0, zSuma(xBanc, "H"))
        Assert.Equal(1210.0, zSuma(xBanc, "D"))
        Assert.Equal(500.0, zSuma(xLloguer, "D"))
        Assert.Equal(1210.0, zSuma(xClient, "H"))
    End Sub

    ' A sheet whose date column holds no date stops the reading with the error shown, and no line
    ' is left to post.
    <Fact>
    Public Sub ExtracteBancariAmbDataMalFormadaNoLlegeixRes()
        Dim xFitxer = zLlibre({"ahir", "Lloguer", -500.0})
        Dim xFiles As Integer = -1

        Dim f As New frmImportarExtracteBanc
        zObrir(f, Sub()
                      f.DGV1.Rows.Clear()
                      f.txtArxiutxtCamí.Text = xFitxer
                      f.txtColData.Text = "A" : f.txtColDescripció.Text = "B" : f.txtColImport.Text = "C"
                      f.txtFilaPrimer.Text = "1" : f.txtFilaÚltim.Text = "1"
                      f.btnLlegir.PerformClick()
                      xFiles = f.DGV1.Rows.Count
                  End Sub)

        Assert.Equal(0, xFiles)
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.StartsWith("frmImportarExtracteBanc_btnLlegir"))
    End Sub

    ' A line with no date and no amount continues the description of the line above.
    <Fact>
    Public Sub ExtracteBancariLíniaSenseDataContinuaLaDescripció()
        Dim xFitxer = zLlibre({LaActual.DataInici.AddDays(40), "Lloguer", -500.0}, {"", "febrer", ""})
        Dim xDescripcions As New List(Of String)

        Dim f As New frmImportarExtracteBanc
        zObrir(f, Sub()
                      f.DGV1.Rows.Clear()
                      f.txtArxiutxtCamí.Text = xFitxer
                      f.txtColData.Text = "A" : f.txtColDescripció.Text = "B" : f.txtColDescripció2.Text = "" : f.txtColImport.Text = "C"
                      f.txtColContrapartida.Text = "" : f.txtColControl.Text = "" : f.txtColCCost.Text = ""
                      f.txtFilaPrimer.Text = "1" : f.txtFilaÚltim.Text = "2"
                      f.btnLlegir.PerformClick()
                      xDescripcions.AddRange(f.DGV1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Descripció").Value)))
                  End Sub)

        Assert.Equal({"Lloguer febrer"}, xDescripcions)
    End Sub

    ' Canvi de codis de comptes des d'Excel: a pair whose old code exists and whose new code is free
    ' is renamed; a pair whose new code is taken is left as it was.
    <Fact>
    Public Sub CanviCodisDesDExcelNomésCanviaAUnCodiLliure()
        Dim xVell = zCompte("430", "1", "Client u")
        Dim xNou = Left(xVell, Len(xVell) - 1) & "8"
        Dim xAltre = zCompte("430", "2", "Client dos")
        Dim xOcupat = zCompte("430", "3", "Client tres")
        Dim xFitxer = zLlibre({xVell, xNou}, {xAltre, xOcupat})
        Dim f As New frmCanviCodiComptesExcel
        ' Under the program's name, as it reads them (Mono's Application.ProductName is the caller's).
        SaveSetting("ValteRen", f.Name, "Arxiu", xFitxer)
        SaveSetting("ValteRen", f.Name, "FilaPrimerMov", "1")
        SaveSetting("ValteRen", f.Name, "FilaÚltimMov", "2")
        SaveSetting("ValteRen", f.Name, "ColCodiAntic", "A")
        SaveSetting("ValteRen", f.Name, "ColCodiNou", "B")

        zObrir(f, Sub()
                      f.btnLlegir.PerformClick()
                      f.btnProcessar.PerformClick()
                  End Sub)

        Assert.False(zExisteix(xVell))
        Assert.True(zExisteix(xNou))
        Assert.True(zExisteix(xAltre))
        Assert.True(zExisteix(xOcupat))
    End Sub

End Class
