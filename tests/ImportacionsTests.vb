Imports System.Globalization
Imports System.Threading
Imports ClosedXML.Excel

''' <summary>
''' The journal-entry imports, each opened from the main menu's Utilitats actual >
''' Importació de dades on an accounting the program created, with an input file made as the
''' importer reads it.
''' </summary>
<Collection("Programa")>
Public Class ImportacionsTests
    Implements IDisposable

    ''' <summary>
    ''' The main menu form. Each test clicks one of its import items on it, and zComptabilitat
    ''' enables its items before any click.
    ''' </summary>
    Private ReadOnly mMenú As frmValteRenMenúGeneral
    ''' <summary>
    ''' Captured when the instance is built, before zComptabilitat switches the thread to ca-ES, so
    ''' that Dispose can put back the culture the thread had before this test.
    ''' </summary>
    Private ReadOnly mCultura As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts from its own menu and
        ' its own saved culture.
        mMenú = MenúGeneral()
    End Sub

    ' The accounting, opened and the menu enabled as after opening it, its users' culture.
    Private Sub zComptabilitat(Optional xOpcions As Action(Of frmComptabilitatCrearBuida) = Nothing)
        ' xOpcions lets a test tick options on the creation form before the accounting is made,
        ' such as cost accounting, client due dates, supplier due dates or withholdings.
        NovaComptabilitat(xOpcions:=xOpcions)
        mMenú.zActivarMenú(True)
        ' The fixed-format lines write dates day first, and a test expects "12/04/2024" to come
        ' back as 12 April, which holds under ca-ES. zSuma's CDbl also parses with this culture.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("ca-ES")
        ' Called after the accounting is set up. One test asserts that MsgBoxes.Vistos holds
        ' exactly "Procés finalitzat", so nothing from the setup may show up in it.
        MsgBoxes.Vigilar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The culture switch is made on the test thread, so it has to be undone here or later
        ' tests would run under ca-ES.
        Thread.CurrentThread.CurrentCulture = mCultura
    End Sub

    ' A fixed-width line: each pair is a 1-based column and the text that starts there.
    Private Shared Function zLínia(ParamArray xCamps() As Object) As String
        ' The 800 spaces let every field overwrite its columns in place. Remove then Insert of the
        ' same length keeps later columns from shifting. A field that ran past column 800 would
        ' make Remove throw, and an odd number of arguments would index past the array.
        Dim xL As New Text.StringBuilder(New String(" "c, 800))
        For i = 0 To xCamps.Length - 1 Step 2
            Dim xText = CStr(xCamps(i + 1))
            ' Fields are applied in argument order, so a later field overlapping an earlier one
            ' overwrites it. For example, zLínia(1, "GEMWIN", 19, "V03.01") puts GEMWIN in columns
            ' 1 to 6, spaces in 7 to 18 and V03.01 in 19 to 24.
            xL.Remove(CInt(xCamps(i)) - 1, xText.Length).Insert(CInt(xCamps(i)) - 1, xText)
        Next
        ' Trailing spaces are cut, so the line ends at its last non-blank field. Right-aligned
        ' amounts made with PadLeft keep their leading spaces.
        Return xL.ToString().TrimEnd()
    End Function

    Private Shared Function zFitxer(xNom As String, ParamArray xLínies() As String) As String
        ' Input files go in the folder of the accounting file, overwriting any earlier file of the
        ' same name. The returned full path is what each test gives to the import form.
        Dim xCamí = Path.Combine(Path.GetDirectoryName(LaActual.Camí), xNom)
        File.WriteAllLines(xCamí, xLínies)
        Return xCamí
    End Function

    Private Shared Function zSuma(xCompte As String, xDH As String) As Double
        ' Sum gives Null when no line matches. Prefixing "0" turns that case into "0", which is 0,
        ' while a sum of 300 becomes "0300", still 300. This relies on the sums here never being
        ' negative.
        Return CDbl("0" & ConsultaActual("Select Sum(AsdImport) From AssentDet Where AsdCompte = ? And AsdDH = ?", xCompte, xDH))
    End Function

    ' Excel: rows of one entry number make one entry; an account missing but of a valid level is
    ' created with the description of its column.
    <Fact>
    Public Sub ExcelCreaLAssentamentIElCompteNou()
        zComptabilitat()
        CrearCompte("600000001", "Compres")
        Dim xCamí = Path.Combine(Path.GetDirectoryName(LaActual.Camí), "Assentaments.xlsx")
        Using xLlibre As New XLWorkbook
            Dim xFull = xLlibre.AddWorksheet("Full1")
            xFull.Cell(2, 1).Value = 7 : xFull.Cell(2, 2).Value = 1 : xFull.Cell(2, 3).Value = #3/5/2024#
            xFull.Cell(2, 4).Value = "Fusta" : xFull.Cell(2, 5).Value = "600000001" : xFull.Cell(2, 7).Value = 300
            xFull.Cell(3, 1).Value = 7 : xFull.Cell(3, 2).Value = 2 : xFull.Cell(3, 3).Value = #3/5/2024#
            ' Account 400000001 is not created above, so it is the missing account. It shares its
            ' first three digits with no existing account, but the test expects it to be created
            ' from column F.
            xFull.Cell(3, 4).Value = "Fusta" : xFull.Cell(3, 5).Value = "400000001" : xFull.Cell(3, 6).Value = "Fusta del Nord SL"
            xFull.Cell(3, 8).Value = 300 : xFull.Cell(3, 9).Value = "F-22"
            xLlibre.SaveAs(xCamí)
        End Using
        ' The test fills no path field on the form, so this setting is how the form gets the
        ' workbook to read.
        SaveSetting("ValteRen", "ImportarExcelAssent", "Arxiu", xCamí)
        Dim xErrors As New List(Of String)

        ' The handler is registered before the menu click that opens the form, and it runs against
        ' that form.
        QuanSObri(Of frmImportarExcelAssent)(Sub(f)
                                                 f.txtFilaPrimer.Text = "2" : f.txtFilaÚltim.Text = "3"
                                                 ' Each pair names a field and its column letter. An
                                                 ' empty letter, as for CCost, leaves that field
                                                 ' without a column. Controls.Find searches nested
                                                 ' containers, and indexing (0) throws if no text box
                                                 ' has that name.
                                                 For Each xCol In {"NúmAss:A", "LínAss:B", "Data:C", "Descripció:D", "Compte:E", "CompteDescripció:F", "CCost:", "ImportD:G", "ImportH:H", "Control:I"}
                                                     f.Controls.Find("txtCol" & xCol.Split(":"c)(0), True)(0).Text = xCol.Split(":"c)(1)
                                                 Next
                                                 f.btnLlegir.PerformClick()
                                                 ' Only the first two characters of each row's Error
                                                 ' cell are kept. An empty cell gives "", so a row
                                                 ' without error shows as an empty string.
                                                 xErrors.AddRange(f.DGV1.Rows.Cast(Of DataGridViewRow).Select(Function(r) Left(CStr(r.Cells("Error").Value), 2)))
                                                 f.btnGenerarAssentaments.PerformClick()
                                             End Sub)
        Clicar(mMenú.mnuUtilsActualImportacióAssentamentsExcel)

        ' The first row has no error. The second, on the account not yet in the chart, carries
        ' code 11, yet the message below shows that both rows were still posted.
        Assert.Equal({"", "11"}, xErrors)
        ' Both rows share entry number 7, so one entry with two lines is expected.
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.Contains("S'han creat 1 assentaments amb un total de 2 línies"))
        Assert.Equal("Fusta del Nord SL", ConsultaActual("Select ComDescripció From Comptes Where ComCodi = ?", "400000001"))
        Assert.Equal(300.0, zSuma("600000001", "D"))
        Assert.Equal("F-22", ConsultaActual("Select AsdControl From AssentDet Where AsdCompte = ? And AsdDH = 'H' And AsdImport = 300", "400000001"))
    End Sub

    ' Excel: a line dated outside the fiscal year is a critical error, so no entry can be made.
    <Fact>
    Public Sub ExcelAmbDataForaDeLExerciciNoGenera()
        zComptabilitat()
        CrearCompte("600000001", "Compres")
        CrearCompte("572000001", "Banc")
        Dim xCamí = Path.Combine(Path.GetDirectoryName(LaActual.Camí), "AssentsFora.xlsx")
        Using xLlibre As New XLWorkbook
            Dim xFull = xLlibre.AddWorksheet("Full1")
            ' Both rows are dated one year before the fiscal year's start date, so both are out of
            ' the year whatever year the accounting has.
            xFull.Cell(2, 1).Value = 7 : xFull.Cell(2, 2).Value = LaActual.DataInici.AddYears(-1) : xFull.Cell(2, 3).Value = "600000001" : xFull.Cell(2, 4).Value = 300
            xFull.Cell(3, 1).Value = 7 : xFull.Cell(3, 2).Value = LaActual.DataInici.AddYears(-1) : xFull.Cell(3, 3).Value = "572000001" : xFull.Cell(3, 5).Value = 300
            xLlibre.SaveAs(xCamí)
        End Using
        SaveSetting("ValteRen", "ImportarExcelAssent", "Arxiu", xCamí)
        ' Starts as True, so the assertion below fails unless the form really opened and reported
        ' a disabled button.
        Dim xGenerar As Boolean = True

        QuanSObri(Of frmImportarExcelAssent)(Sub(f)
                                                 f.txtFilaPrimer.Text = "2" : f.txtFilaÚltim.Text = "3"
                                                 ' Only the entry number, date, account, debit and
                                                 ' credit have columns. Line number, description and
                                                 ' control are left unmapped.
                                                 For Each xCol In {"NúmAss:A", "LínAss:", "Data:B", "Descripció:", "Compte:C", "CompteDescripció:", "CCost:", "ImportD:D", "ImportH:E", "Control:"}
                                                     f.Controls.Find("txtCol" & xCol.Split(":"c)(0), True)(0).Text = xCol.Split(":"c)(1)
                                                 Next
                                                 f.btnLlegir.PerformClick()
                                                 xGenerar = f.btnGenerarAssentaments.Enabled
                                             End Sub)
        Clicar(mMenú.mnuUtilsActualImportacióAssentamentsExcel)

        Assert.False(xGenerar)
    End Sub

    ' Tax data from Excel: each row of two makes the fiscal data of its NIF, with the name and town
    ' of the columns given.
    <Fact>
    Public Sub ExcelDadesFiscalsDeDuesFiles()
        zComptabilitat()
        Dim xCamí = Path.Combine(Path.GetDirectoryName(LaActual.Camí), "DadesFiscals.xlsx")
        Using xLlibre As New XLWorkbook
            Dim xFull = xLlibre.AddWorksheet("Clients")
            xFull.Cell(2, 1).Value = "B17000003" : xFull.Cell(2, 2).Value = "Fustes del Ter SL" : xFull.Cell(2, 3).Value = "Girona"
            xFull.Cell(3, 1).Value = "B17000004" : xFull.Cell(3, 2).Value = "Serradora Fluvià SL" : xFull.Cell(3, 3).Value = "Besalú"
            xLlibre.SaveAs(xCamí)
        End Using
        SaveSetting("ValteRen", "ImportarDadesFiscals", "Arxiu", xCamí)

        QuanSObri(Of frmImportarExcelDadesFiscals)(Sub(f)
                                                       f.txtFilaPrimer.Text = "2" : f.txtFilaÚltim.Text = "3"
                                                       ' Only NIF, name and town are mapped. Every other
                                                       ' fiscal field stays without a column.
                                                       For Each xCol In {"Nif:A", "Nom:B", "Població:C", "Carrer:", "CodiPostal:", "País:", "Clave:", "Observacions:", "ComCodi:", "Contacte:", "Email:", "Telèfon:", "IBAN:", "BIC:"}
                                                           f.Controls.Find("txtCol" & xCol.Split(":"c)(0), True)(0).Text = xCol.Split(":"c)(1)
                                                       Next
                                                       f.btnLlegir.PerformClick()
                                                       f.btnAnexionar.PerformClick()
                                                   End Sub)
        Clicar(mMenú.mnuUtilsActualImportarDadesFiscalsIComplementàries)

        ' Exact equality means that reading and adding the two rows raised no message but the
        ' final one.
        Assert.Equal({"Procés finalitzat"}, MsgBoxes.Vistos)
        Assert.Equal("Fustes del Ter SL", ConsultaActual("Select DadFisNom From DadesFiscals Where DadFisNif = ?", "B17000003"))
        Assert.Equal("Besalú", ConsultaActual("Select DadFisPoblació From DadesFiscals Where DadFisNif = ?", "B17000004"))
    End Sub

    ' Tax data from Excel with a country written out in full, not as a code: it cannot be added.
    <Fact>
    Public Sub ExcelDadesFiscalsAmbPaísErroniNoSAnexiona()
        zComptabilitat()
        Dim xCamí = Path.Combine(Path.GetDirectoryName(LaActual.Camí), "DadesFiscalsPaís.xlsx")
        Using xLlibre As New XLWorkbook
            Dim xFull = xLlibre.AddWorksheet("Clients")
            ' Column C holds a country name spelled out, and it is mapped to País below, where a
            ' code is expected.
            xFull.Cell(2, 1).Value = "B17000003" : xFull.Cell(2, 2).Value = "Fustes del Ter SL" : xFull.Cell(2, 3).Value = "Espanya"
            xLlibre.SaveAs(xCamí)
        End Using
        SaveSetting("ValteRen", "ImportarDadesFiscals", "Arxiu", xCamí)
        ' True at start, for the same reason as xGenerar: the form must open and report the button
        ' hidden.
        Dim xAnexionar As Boolean = True

        QuanSObri(Of frmImportarExcelDadesFiscals)(Sub(f)
                                                       f.txtFilaPrimer.Text = "2" : f.txtFilaÚltim.Text = "2"
                                                       For Each xCol In {"Nif:A", "Nom:B", "Població:", "Carrer:", "CodiPostal:", "País:C", "Clave:", "Observacions:", "ComCodi:", "Contacte:", "Email:", "Telèfon:", "IBAN:", "BIC:"}
                                                           f.Controls.Find("txtCol" & xCol.Split(":"c)(0), True)(0).Text = xCol.Split(":"c)(1)
                                                       Next
                                                       f.btnLlegir.PerformClick()
                                                       ' This import hides its add button rather than
                                                       ' disabling it, so Visible is the property checked.
                                                       xAnexionar = f.btnAnexionar.Visible
                                                   End Sub)
        Clicar(mMenú.mnuUtilsActualImportarDadesFiscalsIComplementàries)

        Assert.False(xAnexionar)
    End Sub

    ' ContaPlus: the sub-account file brings the customer missing from the chart, with its tax
    ' data; the output-VAT line becomes a VAT record whose name and NIF come from its counterpart.
    <Fact>
    Public Sub ContaPlusCreaElClientIElRegistreDIva()
        zComptabilitat()
        CrearCompte("700000001", "Vendes")
        CrearCompte("477000001", "IVA repercutit")
        ' Journal: entry 1 of 5 March 2024; every amount field is filled, as ContaPlus writes them.
        Dim xDiari = Function(xCompte As String, xContra As String, xD As String, xH As String, xBase As String, xIva As String)
                         ' Columns used: 1 entry number, 7 date as yyyyMMdd, 15 account, 27
                         ' counterpart, 120 VAT rate, 239 debit, 255 credit and 271 base. Each
                         ' amount is right-aligned in 16 columns.
                         Return zLínia(1, "     1", 7, "20240305", 15, xCompte, 27, xContra, 39, "0", 55, "Factura 15", 80, "0",
                                       104, "0", 120, xIva, 125, "0", 130, "15", 163, "0", 179, "0", 195, "0", 222, "0",
                                       239, xD.PadLeft(16), 255, xH.PadLeft(16), 271, xBase.PadLeft(16))
                     End Function
        ' The three lines balance: 121 debit on the customer against 100 of sales and 21 of VAT.
        ' The VAT line has a base of 100 at 21 and the customer as its counterpart.
        Dim xDiariCamí = zFitxer("XDiario.txt",
                                 xDiari("430000001", "", "121", "0", "0", "0"),
                                 xDiari("700000001", "430000001", "0", "100", "0", "0"),
                                 xDiari("477000001", "430000001", "0", "21", "100", "21"))
        ' The sub-account line: code at 1, name at 13, NIF at 53, street at 68, town at 103,
        ' postcode at 148. Only customer 430000001 is described, as it is the one account missing
        ' from the chart.
        Dim xSubCamí = zFitxer("XSubcta.txt", zLínia(1, "430000001", 13, "Mobles Roca SL", 53, "B17000001", 68, "C/ Nou 3", 103, "Olot", 148, "17800"))

        QuanSObri(Of frmImportarContaPlus)(Sub(f)
                                               f.txtArxiuDiariCamí.Text = xDiariCamí
                                               f.txtArxiuSubcomptesCamí.Text = xSubCamí
                                               f.btnLlegir.PerformClick()
                                               ' The range is set after reading, so only entry 1 of
                                               ' the read file is generated.
                                               f.txtImportarNumAssA.Text = "1" : f.txtImportarNumAssZ.Text = "1"
                                               f.btnGenerarAssentaments.PerformClick()
                                           End Sub)
        Clicar(mMenú.ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem)

        ' The message is looked up through Trad, so the assertion holds whatever text that
        ' translation entry gives.
        Assert.Contains(Trad(201, "Procés finalitzat", False), MsgBoxes.Vistos)
        Assert.Equal("B17000001", ConsultaActual("Select ComNif From Comptes Where ComCodi = ?", "430000001"))
        Assert.Equal("Olot", ConsultaActual("Select DadFisPoblació From DadesFiscals Where DadFisNif = ?", "B17000001"))
        Assert.Equal(121.0, zSuma("430000001", "D"))
        Assert.Equal(100.0, zSuma("700000001", "H"))
        ' The VAT record is found by the customer's NIF and base 100. This shows that name and NIF
        ' came from the counterpart's sub-account data.
        Assert.Equal("Mobles Roca SL", ConsultaActual("Select IvRNom From IvaRep Where IvRNif = ? And IvRBase = 100", "B17000001"))
    End Sub

    ' KAIS: the mask drops digits 4 to 6 of the file's 12-digit codes; a code missing from the
    ' chart but with siblings is created when the user agrees, and the entry is then posted.
    <Fact>
    Public Sub KaisCreaElCompteNouIPostaLAssentament()
        zComptabilitat()
        CrearCompte("430000001", "Client u")
        CrearCompte("700000001", "Vendes")
        ' An x marks a digit to drop. With this mask, 430000000002 loses its "000" at positions 4
        ' to 6 and becomes 430000002, and 700000000001 becomes 700000001, which exists.
        SaveSetting("ValteRen", "TxtKaisImport", "SupresDig", "000xxx000000")
        Dim xKais = Function(xCompte As String, xD As String, xH As String, xNom As String)
                        ' Columns: 1 entry number, 7 and 15 dates as yyyyMMdd, 23 document, 35
                        ' description, 65 debit, 81 credit, 97 account, 117 name. The name of the
                        ' new account's line becomes its description.
                        Return zLínia(1, "     1", 7, "20240310", 15, "20240310", 23, "A-31", 35, "Factura A-31",
                                      65, xD.PadLeft(16), 81, xH.PadLeft(16), 97, xCompte, 111, "     1", 117, xNom)
                    End Function
        Dim xCamí = zFitxer("Kais.txt", xKais("430000000002", "242", "", "Client dos"), xKais("700000000001", "", "242", ""))
        ' Queued before the click, so the question about creating new accounts, asserted below, is
        ' answered Yes.
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)

        QuanSObri(Of frmImportarTxtKais)(Sub(f)
                                             f.txtArxiuTxtCamí.Text = xCamí
                                             f.btnLlegir.PerformClick()
                                             f.btnGenerarAssentaments.PerformClick()
                                         End Sub)
        Clicar(mMenú.mnuUtilsActualImportarTxtKais)

        Assert.Contains("Hi ha 1 comptes nous. Voleu donar-los d'alta automàticament?", MsgBoxes.Vistos)
        Assert.Equal("Client dos", ConsultaActual("Select ComDescripció From Comptes Where ComCodi = ?", "430000002"))
        Assert.Equal(242.0, zSuma("430000002", "D"))
        Assert.Equal(242.0, zSuma("700000001", "H"))
    End Sub

    ' KAIS: a line dated outside the year is a serious error; the import stops there and posts
    ' nothing.
    <Fact>
    Public Sub KaisAmbDataForaDeLExerciciNoPostaRes()
        zComptabilitat()
        CrearCompte("430000001", "Client u")
        ' An all-zero mask drops no digit, so the 9-digit code in the file is taken as written and
        ' is an existing account.
        SaveSetting("ValteRen", "TxtKaisImport", "SupresDig", "000000000000")
        ' Dated 10 March 2023, while the other tests post in 2024.
        Dim xCamí = zFitxer("Kais.txt", zLínia(1, "     1", 7, "20230310", 65, "242".PadLeft(16), 97, "430000001", 111, "     1"))
        Dim xGenerar As Boolean = True

        QuanSObri(Of frmImportarTxtKais)(Sub(f)
                                             f.txtArxiuTxtCamí.Text = xCamí
                                             f.btnLlegir.PerformClick()
                                             xGenerar = f.btnGenerarAssentaments.Visible
                                         End Sub)
        Clicar(mMenú.mnuUtilsActualImportarTxtKais)

        Assert.Contains("Hi ha 1 errors greus. Procés cancel·lat!", MsgBoxes.Vistos)
        Assert.False(xGenerar)
        ' Not one line exists afterwards, so the stop happens before anything is posted.
        Assert.Equal(0L, CLng(ConsultaActual("Select Count(*) From AssentDet")))
    End Sub

    ' KAIS: ticking the second digit's box changes the mask, which is saved on closing.
    <Fact>
    Public Sub KaisDesaLaMàscaraAmbElSegonDígit()
        zComptabilitat()
        ' Starting from an all-zero mask makes the single change from the check box visible in the
        ' saved value.
        SaveSetting("ValteRen", "TxtKaisImport", "SupresDig", "000000000000")

        QuanSObri(Of frmImportarTxtKais)(Sub(f) f.chkDg2.Checked = True)
        Clicar(mMenú.mnuUtilsActualImportarTxtKais)

        ' Only position 2 turns to x, the rest of the mask stays as it was.
        Assert.Equal("0x0000000000", GetSetting("ValteRen", "TxtKaisImport", "SupresDig"))
    End Sub

    ' Fixed-format txt on a cost accounting: the tax-data line adds the third party; a line on an
    ' account that asks for a cost centre posts with its centre, whose sub-cost rows are made.
    <Fact>
    Public Sub TxtAmbCentreDeCostIDadesFiscals()
        ' AmbCostos is passed as the option action, so the accounting is created with cost
        ' accounting on.
        zComptabilitat(AddressOf AmbCostos)
        Assert.True(New clsGwCentreCost With {.ClsComptabilitat = LaActual, .CenCodi = "A1", .CenDescripció = "Taller"}.Crear())
        CrearCompte("629000001", "Material")
        CrearCompte("572000001", "Banc")
        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, "629000001")
        ' With this flag, a line on 629000001 needs a cost centre, which its line gives in column
        ' 29.
        xC.ComCostos = True
        Assert.True(xC.Desar(xC.ComCodi))
        Dim xLínia = Function(xCompte As String, xCentre As String, xDH As String)
                         ' Columns: 1 entry number, 6 line type (blank for an ordinary line), 8
                         ' date, 19 account, 29 cost centre, 39 D or H, 41 description, 77
                         ' control, 93 amount in 12 digits with two implied decimals. For example,
                         ' 000000025000 is 250.00, the amount asserted below.
                         Return zLínia(1, "   1", 6, " ", 8, "12/03/2024", 19, xCompte, 29, xCentre, 39, xDH, 41, "Material taller", 77, "T-5", 93, "000000025000")
                     End Function
        ' The first line is the header with GEMWIN at 1 and the version at 19. The next has F in
        ' the type column 6 and carries the third party: NIF at 8, name 24, street 65, town 116,
        ' postcode 167, country 178.
        Dim xCamí = zFitxer("Traspas.txt", zLínia(1, "GEMWIN", 19, "V03.01"),
                            zLínia(1, "FFFF F", 8, "B17000002", 24, "Ferros Garrotxa SL", 65, "C/ Vell 1", 116, "Olot", 167, "17800", 178, "ES"),
                            xLínia("629000001", "A1", "D"), xLínia("572000001", "", "H"))
        SaveSetting("ValteRen", "Settings", "FileTxt", xCamí)
        Dim xErrors As New List(Of String)

        ' The fiscal registration dialog opens during the import. Its handler checks only that it
        ' shows the NIF from the tax line.
        QuanSObri(Of frmImportarTxtAltaFiscal)(Sub(d) Assert.Equal("B17000002", d.txtNIF.Text))
        QuanSObri(Of frmImportarTxt)(Sub(f)
                                         f.btnAcceptar0.PerformClick()
                                         ' Each error row's last cell is read. An empty list means
                                         ' the preview found no error on any line.
                                         xErrors.AddRange(f.dgvErrors.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(r.Cells.Count - 1).Value)))
                                         f.btnAcceptar2.PerformClick()
                                     End Sub)
        Clicar(mMenú.mnuUtilsActualImportarArxiuTxt)

        Assert.Empty(xErrors)
        Assert.Equal("Ferros Garrotxa SL", ConsultaActual("Select DadFisNom From DadesFiscals Where DadFisNif = ?", "B17000002"))
        Assert.Equal("A1", ConsultaActual("Select AsdCentreCost From AssentDet Where AsdCompte = ? And AsdDH = 'D' And AsdImport = 250", "629000001"))
        ' The sub-cost row's code joins the centre and the account, so "A1" with "629000001" gives
        ' A1629000001, with the account's description "Material".
        Assert.Equal("Material", ConsultaActual("Select CenDescripció From Centres Where CenCodi = ?", "A1629000001"))
        ' After posting, the input file's first line starts with this marker.
        Assert.StartsWith("##COMPTABILITZAT##", File.ReadAllLines(xCamí)(0))
    End Sub

    ' Fixed-format txt with a client's due date: the preview shows the due-date line's date in its
    ' column, and posting makes the entry and the client's due-date record, due on that date.
    <Fact>
    Public Sub TxtAmbVencimentDelClient()
        ' Client due dates are ticked at creation, and the V line below relies on that option.
        zComptabilitat(Sub(f) f.chkVenCli.Checked = True)
        CrearCompte("430000001", "Client u")
        CrearCompte("700000001", "Vendes")
        Dim xLínia = Function(xCompte As String, xDH As String, xTipusCor As String)
                         ' The client line has V at column 123, pointing to the due-date line that
                         ' follows it. The sales line leaves that column empty. 000000012100 is
                         ' 121.00 on each side.
                         Return zLínia(1, "   1", 6, " ", 8, "12/03/2024", 19, xCompte, 39, xDH, 41, "Factura 7", 77, "F-7", 93, "000000012100", 123, xTipusCor)
                     End Function
        ' The V line: date at 8, due date at 19, client at 30, amount at 45, control at 75. It has
        ' the client's entry number and control F-7.
        Dim xCamí = zFitxer("Traspas.txt", zLínia(1, "GEMWIN", 19, "V03.01"), xLínia("430000001", "D", "V"),
                            zLínia(1, "   1", 6, "V", 8, "12/03/2024", 19, "12/04/2024", 30, "430000001", 45, "000000012100", 75, "F-7"),
                            xLínia("700000001", "H", ""))
        SaveSetting("ValteRen", "Settings", "FileTxt", xCamí)
        ' Stays Nothing if the due-date column is hidden, which then fails the date assertion.
        Dim xVenciment As Object = Nothing

        QuanSObri(Of frmImportarTxt)(Sub(f)
                                         f.btnAcceptar0.PerformClick()
                                         ' Single requires exactly one preview row of type V, the
                                         ' due-date line.
                                         If f.dgvAssentaments.Columns("Txt_Venciment").Visible Then xVenciment = f.dgvAssentaments.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Txt_TipusLin").Value) = "V").Cells("Txt_Venciment").Value
                                         f.btnAcceptar2.PerformClick()
                                     End Sub)
        Clicar(mMenú.mnuUtilsActualImportarArxiuTxt)

        Assert.DoesNotContain(MsgBoxes.Vistos, Function(m) m.Contains("zConfigurarDgvAssentaments"))
        Assert.Equal(#4/12/2024#, xVenciment)
        Assert.Equal(121.0, zSuma("430000001", "D"))
        Assert.Equal(121.0, CDbl(ConsultaActual("Select VenCobImport From VencimCobr Where VenCobClient = ?", "430000001")))
        Assert.Equal(#4/12/2024#, CDate(ConsultaActual("Select VenCobVenciment From VencimCobr Where VenCobClient = ?", "430000001")))
    End Sub

    ' Fixed-format txt with two entries, each with its withholding (I) line: both make their
    ' retention record, numbered 1 and 2.
    <Fact>
    Public Sub TxtAmbDuesRetencionsIRPF()
        zComptabilitat(Sub(f) f.chkIRPF.Checked = True)
        CrearCompte("623000001", "Honoraris")
        CrearCompte("475100001", "Retencions")
        CrearCompte("410000001", "Advocat")
        Dim xLínia = Function(xNúm As String, xCompte As String, xDH As String, xImport As String)
                         Return zLínia(1, xNúm, 6, " ", 8, "12/03/2024", 19, xCompte, 39, xDH, 41, "Honoraris", 77, "H-" & xNúm.Trim(), 93, xImport)
                     End Function
        Dim xAssentament = Function(xNúm As String) {xLínia(xNúm, "623000001", "D", "000000100000"),
                                                        xLínia(xNúm, "475100001", "H", "000000015000"),
                                                        zLínia(1, xNúm, 6, "I", 8, "Advocat Prova", 39, "12345678Z", 49, "000000100000", 62, "08", 65, "G"),
                                                        xLínia(xNúm, "410000001", "H", "000000085000")}
        ' Header first, then the four lines of entry 1, then the four of entry 2, all in one file.
        Dim xCamí = zFitxer("Traspas.txt", {zLínia(1, "GEMWIN", 19, "V03.01")}.Concat(xAssentament("   1")).Concat(xAssentament("   2")).ToArray())
        SaveSetting("ValteRen", "Settings", "FileTxt", xCamí)

        QuanSObri(Of frmImportarTxt)(Sub(f)
                                         f.btnAcceptar0.PerformClick()
                                         f.btnAcceptar2.PerformClick()
                                     End Sub)
        Clicar(mMenú.mnuUtilsActualImportarArxiuTxt)

        Assert.DoesNotContain(MsgBoxes.Vistos, Function(m) m.Contains("BuscarNouRetNúmero"))
        ' Two records numbered 1 and 2 show that the second withholding got its own number, not a
        ' repeat of the first.
        Assert.Equal(2L, CLng(ConsultaActual("Select Count(*) From RetenIRPF Where RetNúmero In (1, 2)")))
    End Sub

    ' Fixed-format txt with an invoice to the client portfolio: a concept line of the full 40
    ' columns is kept whole as the bill's concept.
    <Fact>
    Public Sub TxtAmbConcepteDeLEfecte()
        zComptabilitat()
        ' Stored as a key of the accounting. The accounting is then reloaded from its own path, so
        ' the open accounting has the key loaded.
        LaActual.DesarClau("DadOpCarCli", "True")
        Assert.True(LaActual.Carregar(LaActual.Camí))
        CrearCompte("430000001", "Client u")
        CrearCompte("700000001", "Vendes")
        Dim xLínia = Function(xCompte As String, xDH As String, xTipusCor As String)
                         Return zLínia(1, "   1", 6, " ", 8, "12/03/2024", 19, xCompte, 39, xDH, 41, "Factura 7", 77, "7", 93, "000000012100", 123, xTipusCor)
                     End Function
        ' The client line has C at 123, followed by its C line and then a K line. The K line's
        ' text at column 8 is exactly 40 characters, filling columns 8 to 47.
        Dim xCamí = zFitxer("Traspas.txt", zLínia(1, "GEMWIN", 19, "V03.01"), xLínia("430000001", "D", "C"),
                            zLínia(1, "   1", 6, "C", 8, "A", 19, "7", 35, "12/03/2024", 46, "430000001", 76, "000000012100", 106, "12/04/2024", 117, "000000012100"),
                            zLínia(1, "   1", 6, "K", 8, "Portes i finestres de la casa del carrer"),
                            xLínia("700000001", "H", ""))
        SaveSetting("ValteRen", "Settings", "FileTxt", xCamí)

        QuanSObri(Of frmImportarTxt)(Sub(f)
                                         f.btnAcceptar0.PerformClick()
                                         f.btnAcceptar2.PerformClick()
                                     End Sub)
        Clicar(mMenú.mnuUtilsActualImportarArxiuTxt)

        ' The subquery expects the portfolio to hold the one bill made by this import.
        Assert.Equal("Portes i finestres de la casa del carrer", ConsultaActual("Select CarConcDescripció From ccCarteraConceptes Where CarConcEfecte = (Select CarId From ccCartera)"))
    End Sub

    ' Fixed-format txt paying a supplier linked to bills to pay: the debit on the supplier marks
    ' its pending bill of the same control and amount as paid, and the bill keeps its payment method.
    <Fact>
    Public Sub TxtAmbPagamentDUnEfecteAPagar()
        zComptabilitat(Sub(f) f.chkVenPro.Checked = True)
        CrearCompte("400000001", "Proveïdor u")
        CrearCompte("572000001", "Banc")
        QuanSObri(Of frmAssignacioComptesEspecials)(Sub(f)
                                                        ' The cell is chosen by column and row index, and
                                                        ' the handler nested below answers the account
                                                        ' picker that this choice leads to.
                                                        f.dgvTipus.CurrentCell = f.dgvTipus(1, 7)
                                                        QuanSObri(Of frmComptesTria)(Sub(t)
                                                                                         ' Find searches the whole tree, and Single fails
                                                                                         ' unless exactly one node has the supplier's code.
                                                                                         t.TreeView1.SelectedNode = t.TreeView1.Nodes.Find("400000001", True).Single()
                                                                                         t.btnAcceptar.PerformClick()
                                                                                     End Sub)
                                                        f.btnNou.PerformClick()
                                                    End Sub)
        Clicar(mMenú.mnuUtilsActualAssignacioComptesEspecials)
        ' The pending bill is built by hand: id from CrearNouRegistre, then supplier, control F-9,
        ' 250 and method TR.
        Dim xEfecte As New clsGwVencimPaga
        xEfecte.Buidar()
        xEfecte.VenPagId = xEfecte.CrearNouRegistre(LaActual)
        xEfecte.VenPagProveidor = "400000001"
        xEfecte.VenPagControl = "F-9"
        xEfecte.VenPagImport = 250
        xEfecte.VenPagFormaPaga = "TR"
        Assert.True(xEfecte.Desar(LaActual))
        Dim xLínia = Function(xCompte As String, xDH As String)
                         ' Control F-9 at 77 and 000000025000, that is 250.00 at 93, are the two
                         ' values matched against the pending bill.
                         Return zLínia(1, "   1", 6, " ", 8, "12/03/2024", 19, xCompte, 39, xDH, 41, "Pagament F-9", 77, "F-9", 93, "000000025000")
                     End Function
        Dim xCamí = zFitxer("Traspas.txt", zLínia(1, "GEMWIN", 19, "V03.01"), xLínia("400000001", "D"), xLínia("572000001", "H"))
        SaveSetting("ValteRen", "Settings", "FileTxt", xCamí)

        QuanSObri(Of frmImportarTxt)(Sub(f)
                                         f.btnAcceptar0.PerformClick()
                                         f.btnAcceptar2.PerformClick()
                                     End Sub)
        Clicar(mMenú.mnuUtilsActualImportarArxiuTxt)

        Assert.Equal("PG", ConsultaActual("Select VenPagSituació From VencimPaga Where VenPagId = ?", xEfecte.VenPagId))
        ' The payment method set on the bill is checked to be the same after the payment is
        ' posted.
        Assert.Equal("TR", ConsultaActual("Select VenPagFormaPaga From VencimPaga Where VenPagId = ?", xEfecte.VenPagId))
    End Sub

End Class
