''' <summary>
''' Received invoices read into the grid of the two imports, each opened from the main menu:
''' frmImportarExcelFactures from an .xlsx, frmImportarXmlFactures from an e-invoice XML file.
''' </summary>
<Collection("Programa")>
Public Class ImportarFacturesTests

    ''' <summary>
    ''' Main menu form whose items each test clicks to open the import forms.
    ''' </summary>
    Private ReadOnly mMenú As frmValteRenMenúGeneral

    ''' <summary>
    ''' Each test gets a new instance under xUnit, so each test starts from a new accounting with
    ''' message boxes watched from the start.
    ''' </summary>
    Public Sub New()
        mMenú = MenúGeneral()
        NovaComptabilitat()
        mMenú.zActivarMenú(True)
        MsgBoxes.Vigilar()
        ' These are the accounts the tests type into the forms or post to: 600000001 and 472000001
        ' for the purchase and VAT lines, and 629000001 from the sheet's second invoice.
        CrearCompte("600000001")
        CrearCompte("629000001")
        CrearCompte("472000001")
    End Sub

    Private Shared Function zFitxer(xNom As String) As String
        ' Test files go in the folder of the accounting that was just created, next to its file.
        Return Path.Combine(Path.GetDirectoryName(LaActual.Camí), xNom)
    End Function

    ' Invoice F-1 of supplier B12345678: base 100.00 at 21 %, total xTotal (121.00).
    Private Shared Function zXml(Optional xTotal As String = "121.00") As String
        ' F-1.xml is rewritten on each call, and only the total changes. The base of 100.00 plus
        ' the 21.00 VAT gives the default 121.00. The issue date is 2024-01-16, while the line's
        ' transaction date is 2024-01-15.
        Dim xCamí = zFitxer("F-1.xml")
        File.WriteAllText(xCamí,
            "<?xml version=""1.0"" encoding=""UTF-8""?><fe:Facturae xmlns:fe=""http://www.facturae.es/Facturae/2014/v3.2.1/Facturae"">" &
            "<Parties><SellerParty><TaxIdentification><TaxIdentificationNumber>B12345678</TaxIdentificationNumber></TaxIdentification>" &
            "<LegalEntity><CorporateName>Fusta del Nord SL</CorporateName><AddressInSpain><Address>Carrer Major 1</Address><PostCode>17800</PostCode></AddressInSpain></LegalEntity></SellerParty>" &
            "<BuyerParty><TaxIdentification><TaxIdentificationNumber>B87654321</TaxIdentificationNumber></TaxIdentification><LegalEntity><CorporateName>Fusteria Prova SL</CorporateName></LegalEntity></BuyerParty></Parties>" &
            "<Invoices><Invoice><InvoiceHeader><InvoiceNumber>F-1</InvoiceNumber></InvoiceHeader>" &
            "<InvoiceIssueData><IssueDate>2024-01-16</IssueDate><InvoiceCurrencyCode>EUR</InvoiceCurrencyCode></InvoiceIssueData>" &
            "<TaxesOutputs><Tax><TaxTypeCode>01</TaxTypeCode><TaxRate>21.00</TaxRate><TaxableBase><TotalAmount>100.00</TotalAmount></TaxableBase><TaxAmount><TotalAmount>21.00</TotalAmount></TaxAmount></Tax></TaxesOutputs>" &
            "<InvoiceTotals><TotalGrossAmount>100.00</TotalGrossAmount><TotalGrossAmountBeforeTaxes>100.00</TotalGrossAmountBeforeTaxes><TotalTaxOutputs>21.00</TotalTaxOutputs><InvoiceTotal>" & xTotal & "</InvoiceTotal></InvoiceTotals>" &
            "<Items><InvoiceLine><ItemDescription>Taulons</ItemDescription><Quantity>4</Quantity><UnitPriceWithoutTax>25.00</UnitPriceWithoutTax><TotalCost>100.00</TotalCost>" &
            "<TransactionDate>2024-01-15</TransactionDate></InvoiceLine></Items></Invoice></Invoices></fe:Facturae>")
        Return xCamí
    End Function

    ' The grid's rows, read before the menu disposes the form: column name -> value.
    Private Shared Function zFiles(xDgv As DataGridView) As IEnumerable(Of Dictionary(Of String, Object))
        ' The new-row placeholder is skipped. ToList takes a snapshot, so the values outlive the
        ' form. A repeated column name would make ToDictionary throw.
        Return xDgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(
            Function(r) r.Cells.Cast(Of DataGridViewCell).ToDictionary(Function(c) c.OwningColumn.Name, Function(c) c.Value)).ToList()
    End Function

    ' Reads the XML file into the grid and returns its rows.
    Private Function zLlegirXml(Optional xTotal As String = "121.00") As List(Of Dictionary(Of String, Object))
        ' The list is filled inside the callback and returned only after the menu click has run
        ' the form.
        Dim xFiles As New List(Of Dictionary(Of String, Object))
        ' The callback is registered before the click at the end of this method, which is the
        ' click that opens the form.
        QuanSObri(Of frmImportarXmlFactures)(Sub(f)
                                                 f.txtArxiuXmlCamí.Text = zXml(xTotal)
                                                 f.txtTagNúmFra.Text = "InvoiceNumber"
                                                 f.txtDefVenComCompte0.Text = "600000001"
                                                 f.txtSeleccionaIvaCompte1.Text = "472000001"
                                                 ' This rate matches the TaxRate of 21.00 in the
                                                 ' file.
                                                 f.numIvaPerc1.Value = 21
                                                 f.btnLlegirXML.PerformClick()
                                                 xFiles.AddRange(zFiles(f.DGV1))
                                             End Sub)
        Clicar(mMenú.ImportarAssentamentsXMLToolStripMenuItem)
        Return xFiles
    End Function

    <Fact>
    Public Sub FacturaXmlLlegidaALaGraella()
        ' The file holds one invoice, so exactly one row is expected, and that row is returned.
        Dim xFila = Assert.Single(zLlegirXml())

        Assert.Equal("F-1", xFila("NúmFra"))
        ' The expected date is 15 January, the line's TransactionDate, not the IssueDate of the
        ' 16th.
        Assert.Equal(#1/15/2024#, xFila("DataFra"))
        Assert.Equal("B12345678 Fusta del Nord SL", xFila("CliProNif") & " " & xFila("CliProNom"))
        Assert.Equal(121.0, xFila("TotalFra"))
        Assert.Equal("600000001 100", xFila("VenComCompte0") & " " & xFila("VenComImport0"))
        ' The four parts are account, base, percent and quota: 100 at 21 % gives 21.
        Assert.Equal("472000001 100 21 21", xFila("IvaCompte1") & " " & xFila("Base1") & " " & xFila("IvaPerc1") & " " & xFila("IvaQuota1"))
        ' Appending "" turns a null cell into text. "(As." is the duplicate marker checked in
        ' FacturaJaComptabilitzadaEsMarcaComDuplicada, so it must be absent here.
        Assert.DoesNotContain("(As.", xFila("ERROR") & "")
    End Sub

    ' A total 0.30 above base plus VAT marks the total as wrong.
    <Fact>
    Public Sub FacturaXmlAmbTotalQueNoQuadraEsMarca()
        ' 121.30 is 0.30 above 100.00 + 21.00.
        Dim xFila = Assert.Single(zLlegirXml("121.30"))

        Assert.Contains("(12)", xFila("ERROR") & "")
    End Sub

    ' The invoice is already posted (its purchase line: account, document and amount): the row is
    ' marked with that entry and the user is warned.
    <Fact>
    Public Sub FacturaJaComptabilitzadaEsMarcaComDuplicada()
        ' The header takes the next free entry number and is dated 15 days after the accounting's
        ' start.
        Dim xCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        xCap.BuscarNouAscNúmero("")
        xCap.AscData = LaActual.DataInici.AddDays(15)
        Assert.True(xCap.CrearNouAssentCap())
        ' The debit of 100 to 600000001 with control F-1 repeats the XML invoice's account, number
        ' and base, so the import finds it.
        Dim xDet As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = 1,
            .AsdCompte = "600000001", .AsdDH = "D", .AsdImport = 100, .AsdControl = "F-1"}
        Assert.True(xDet.CrearNouAssentDet())

        Dim xFila = Assert.Single(zLlegirXml())

        ' The row names the matching entry by its number.
        Assert.Contains("(As. " & xCap.AscNúmero & ")", xFila("ERROR") & "")
        ' StartsWith is used so that only the message's opening is fixed. Trad picks the text for
        ' the current language.
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.StartsWith(Trad("Hi ha/n assentament/s similars entrats, possible duplicat.{ES}Hay asientos similares entrados, posible duplicidad")))
    End Sub

    ' Two invoices in rows 2 and 3, row 4 empty; the first leaves the purchase and VAT accounts to the
    ' template's defaults.
    <Fact>
    Public Sub FacturesExcelLlegidesALaGraella()
        ' The workbook is written beside the accounting and saved as .xlsx.
        Dim xCamí = zFitxer("Factures.xlsx")
        Dim xApp As New Microsoft.Office.Interop.Excel.Application
        Dim xLlibre = xApp.Workbooks.Add()
        Dim xFull = xLlibre.Worksheets(1)
        ' Row 1 is the header. R-10 leaves Compte empty so the template default applies. Row 4
        ' stays empty.
        Dim xDades As Object()() = {
            New Object() {"Número", "Data", "Proveïdor", "Nom", "Total", "Compte", "Import", "Base IVA", "% IVA", "Quota IVA"},
            New Object() {"R-10", #2/3/2024#, "400000001", "Fusta del Nord SL", 121, "", 100, 100, 21, 21},
            New Object() {"R-11", #2/10/2024#, "400000001", "Fusta del Nord SL", 60.5, "629000001", 50, 50, 21, 10.5}}
        For f = 0 To xDades.Length - 1
            For c = 0 To xDades(f).Length - 1
                ' Excel cells are one-based, so xDades(1), the R-10 row, lands in sheet row 2.
                xFull.Cells(f + 1, c + 1).Value = xDades(f)(c)
            Next
        Next
        xLlibre.SaveAs(xCamí)
        ' The workbook is closed without saving again, since SaveAs already wrote it.
        xLlibre.Close(False)

        Dim xFiles As New List(Of Dictionary(Of String, Object))
        QuanSObri(Of frmImportarExcelFactures)(Sub(xF)
                       xF.optRebudes.Checked = True
                       xF.txtArxiuExcelCamí.Text = xCamí
                       xF.comboFulls.Items.Clear()
                       ' Data starts at row 2, below the header.
                       xF.txtFilaPrimer.Text = "2"
                       xF.chkTots.Checked = True
                       ' The template boxes start empty, whatever an earlier run saved.
                       Dim xPila As New Stack(Of Control)({xF})
                       ' Controls lists only direct children, so a stack walks every nested
                       ' container.
                       While xPila.Count > 0
                           Dim xC = xPila.Pop()
                           For Each xFill As Control In xC.Controls
                               xPila.Push(xFill)
                           Next
                           ' Only the txtCol and txtDef boxes are cleared. Other settings keep
                           ' their values.
                           If TypeOf xC Is TextBox AndAlso (xC.Name.StartsWith("txtCol") OrElse xC.Name.StartsWith("txtDef")) Then xC.Text = ""
                       End While
                       ' Each entry is "grid column:sheet column". For example, "TotalFra:E" puts
                       ' E into txtColTotalFra.
                       For Each xCol In {"NúmFra:A", "DataFra:B", "CliProCompte:C", "CliProNom:D", "TotalFra:E", "VenComCompte0:F", "VenComImport0:G", "IvaBase0:H", "IvaPerc0:I", "IvaQuota0:J"}
                           ' Find searches nested controls. (0) throws if no box has that name.
                           xF.Controls.Find("txtCol" & xCol.Split(":"c)(0), True)(0).Text = xCol.Split(":"c)(1)
                       Next
                       ' The defaults fill in where the sheet cell is empty, so R-10 gets
                       ' 600000001.
                       xF.txtDefVenComCompte0.Text = "600000001"
                       xF.txtDefIvaCompte0.Text = "472000001"
                       xF.btnLlegir.PerformClick()
                       xFiles.AddRange(zFiles(xF.DGV1))
                   End Sub)
        Clicar(mMenú.mnuUtilsActualImportacióFacturesExcel)

        ' Only two rows are read, because the read stops at the empty row 4.
        Assert.Equal({"R-10", "R-11"}, xFiles.Select(Function(r) CStr(r("NúmFra"))))
        Assert.Equal(#2/3/2024#, xFiles(0)("DataFra"))
        Assert.Equal({121.0, 60.5}, xFiles.Select(Function(r) CDbl(r("TotalFra"))))
        Assert.Equal({"600000001", "629000001"}, xFiles.Select(Function(r) CStr(r("VenComCompte0"))))
        ' The XLS column keeps the sheet's raw value, which is empty for R-10, while VenComCompte0
        ' holds the default.
        Assert.Equal({"", "629000001"}, xFiles.Select(Function(r) CStr(r("VenComCompte0XLS"))))
        Assert.True(xFiles(0).ContainsKey("CCost2XLS"))
        Assert.Equal("472000001 100 21 21", xFiles(0)("IvaCompte0") & " " & xFiles(0)("IvaBase0") & " " & xFiles(0)("IvaPerc0") & " " & xFiles(0)("IvaQuota0"))
    End Sub

End Class
