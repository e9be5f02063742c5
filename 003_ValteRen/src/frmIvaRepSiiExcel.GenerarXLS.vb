' Builds an .xls workbook through Excel automation from the rows selected in dgv1, with one
' spreadsheet line per invoice under a fixed 62-column heading. zGenerarXLS first asks for the
' target path, then writes a title block and two heading rows. It then walks the selected grid
' rows: it opens a new line whenever the invoice key (expedition date, AscIdCap, full
' series/number, client NIF) changes, and otherwise folds the row into one of up to four tax
' blocks of the current line. One read-only OleDb connection is shared by every fiscal-data load
' inside the loop. Afterwards it writes the line count, shades placeholder columns, saves, quits
' Excel and offers to open the file.
Imports Gw = ValteRen.modGemWinComú
Imports XL = Microsoft.Office.Interop.Excel

Partial Public Class frmIvaRepSiiExcel
    Inherits System.Windows.Forms.Form


    Private Sub zGenerarXLS()

        ' Holds the path chosen in the dialog; it is used for SaveAs, for the optional open and
        ' for mExcelCami.
        Dim fExcelCami As String = ""

        ' The Excel instance and workbook exist before the dialog, so every exit path (cancel,
        ' success, exception) must close the workbook and call Quit to release the process.
        Dim ObjEx As New XL.Application
        Dim ObjBk As XL.Workbook = ObjEx.Workbooks.Add
        Dim ObjSh As New XL.Worksheet
        ObjSh = ObjBk.Sheets(1)

        Dim lExcelCnn As OleDb.OleDbConnection = Nothing

        Try
            Dim pAra As Date = Now

            With SaveFileDialog1
                ' When the program was launched with the XlsSiiRep process argument (compared
                ' case-insensitively), the suggested name comes from the third command-line
                ' option. Otherwise it is built from a translated label plus a yyyyMMdd_hhmmss
                ' stamp taken from pAra.
                If UCase(Gw.pbComLinArgProcés) = UCase("XlsSiiRep") Then
                    .FileName = Gw.pbComLinArgOpció3
                Else
                    .FileName = "GwSii-" & Gw.Trad("Emeses{ES}Emitidas") & Trim(Format(pAra, "yyyyMMdd_hhmmss")) & ".xls"
                End If
                .DefaultExt = ".xls"
                .Filter = "Excel Files(*.xls)|*.xls|All files (*.*)|*.*"
                .FilterIndex = 1
                ' No overwrite prompt is shown, so choosing an existing file leads SaveAs to
                ' target that path at the end.
                .OverwritePrompt = False
                Select Case .ShowDialog
                    Case Windows.Forms.DialogResult.OK : fExcelCami = .FileName
                    Case Else
                        ' On cancel, nothing has been written yet; the workbook is closed without
                        ' saving and Excel is quit before leaving.
                        ObjBk.Close(False)
                        ObjEx.Quit()
                        Exit Sub
                End Select
            End With

            '--- Capçalera:
            Dim fIniFra As Integer = 1
            Dim fCol As Integer = 0
            Dim lMovtosAgr As New clsGwIvaSup
            ' These are the columns whose headings are only "-" or "_" (4, 16, 17, 48, 50, 55,
            ' 56); after the loop they are shaded gray on every data line.
            Dim SIIRectCols() As Integer = {4, 16, 17, 48, 50, 55, 56}

            With ObjSh
                .Cells.EntireColumn.Font.Size = 9
                .Cells(1, 1) = pAra.Date()
                .Cells(1, 2) = "E"
                .Cells(1, 3) = "A0"
                .Cells(1, 5) = "Enviament"
                .Cells(1, 11) = Gw.Trad("ALTA DE FACTURES EMESES{ES}ALTA DE FACTURAS EMITIDAS")
                .Cells(1, 1).EntireRow.Font.Bold = True
                .Cells(1, 1).EntireRow.HorizontalAlignment = XL.Constants.xlCenter
                .Cells(2, 1) = Format(pAra, "HH:mm:ss")
                ' A "T" sending type prints Trimestral; any other value, including empty, prints
                ' Mensual.
                .Cells(2, 5) = IIf(LaActual.SIITipusEnviament_MT = "T", "Trimestral", "Mensual")
                .Cells(2, 1).EntireRow.HorizontalAlignment = XL.Constants.xlCenter
                .Cells(3, 10) = "NIF"
                .Cells(3, 11) = Gw.Trad(3020.111, "Nom / Raó Social")
                .Cells(4, 7) = "Titular:"
                .Cells(4, 10) = LaActual.NIF
                .Cells(4, 11) = LaActual.NomFiscal
                .Cells(4, 11).Font.Bold = True

                ' Rows 4 and 5 of column A form a small counter box: the label here, and the
                ' invoice-line count written after the loop at row fIniFra - 2.
                .Cells(4, 1) = Gw.Trad("n.fres{ES}n.fras")
                .Range("A4", "A5").HorizontalAlignment = XL.Constants.xlCenter
                .Range("A4", "A5").Font.Bold = True

                '--- Titulars:
                fIniFra = 7
                ' Headings occupy rows 7 and 8 (fIniFra and fIniFra + 1), and data lines start at
                ' row 9 because fLn is incremented before each new line is written.
                .Cells(fIniFra, 1) = Gw.Trad("Exercici{ES}Ejercicio")
                .Cells(fIniFra + 1, 1) = " / Mes"
                .Cells(fIniFra, 2) = "Número"
                .Cells(fIniFra + 1, 2) = "reg.Iva"
                .Cells(fIniFra, 3) = "Sèrie / Número"
                .Cells(fIniFra + 1, 3) = "de la factura"
                .Cells(fIniFra, 4) = "-"
                .Cells(fIniFra, 5) = Gw.Trad("Data{ES}Fecha")
                .Cells(fIniFra + 1, 5) = Gw.Trad("Expedició{ES}Expedición")
                .Cells(fIniFra, 6) = Gw.Trad("Data{ES}Fecha")
                .Cells(fIniFra + 1, 6) = Gw.Trad("Assentament{ES}Asiento")
                .Cells(fIniFra, 7) = "NIF"
                .Cells(fIniFra, 8) = "País"
                .Cells(fIniFra, 9) = "Tip."
                .Cells(fIniFra + 1, 9) = "Id."
                .Cells(fIniFra, 10) = Gw.Trad("Altres{ES}Otros")
                .Cells(fIniFra + 1, 10) = "Identific."
                .Cells(fIniFra, 11) = Gw.Trad("Nom o Raó Social{ES}Nombre o Razón social")
                .Cells(fIniFra + 1, 11) = "del Cliente"
                .Cells(fIniFra, 12) = "Tip."
                .Cells(fIniFra + 1, 12) = "Fra."
                .Cells(fIniFra, 13) = Gw.Trad("Clau{ES}Clave")
                .Cells(fIniFra + 1, 13) = "Règ.esp."
                .Cells(fIniFra, 14) = "Invers. de"
                .Cells(fIniFra + 1, 14) = "subj.passiu"
                .Cells(fIniFra, 15) = "Total"
                .Cells(fIniFra + 1, 15) = "Factura"
                .Cells(fIniFra, 16) = "_"
                .Cells(fIniFra, 17) = "_"
                ' Columns 18-41 are four repeated tax blocks of six columns each (base, VAT rate,
                ' VAT quota, RE rate, RE quota, exemption cause), filled in order as an invoice
                ' accumulates rows.
                .Cells(fIniFra, 18) = "Base imp."
                .Cells(fIniFra, 19) = "Tipus IVA"
                .Cells(fIniFra, 20) = "Quota IVA"
                .Cells(fIniFra, 21) = "Tipus REq"
                .Cells(fIniFra, 22) = "Quota REq"
                .Cells(fIniFra, 23) = "Causa"
                .Cells(fIniFra + 1, 23) = Gw.Trad("exemc.{ES}exenc.")
                .Cells(fIniFra, 24) = "Base imp."
                .Cells(fIniFra, 25) = "Tipus IVA"
                .Cells(fIniFra, 26) = "Quota IVA"
                .Cells(fIniFra, 27) = "Tipus REq"
                .Cells(fIniFra, 28) = "Quota REq"
                .Cells(fIniFra, 29) = "Causa"
                .Cells(fIniFra + 1, 29) = Gw.Trad("exemc.{ES}exenc.")
                .Cells(fIniFra, 30) = "Base imp."
                .Cells(fIniFra, 31) = "Tipus IVA"
                .Cells(fIniFra, 32) = "Quota IVA"
                .Cells(fIniFra, 33) = "Tipus REq"
                .Cells(fIniFra, 34) = "Quota REq"
                .Cells(fIniFra, 35) = "Causa"
                .Cells(fIniFra + 1, 35) = Gw.Trad("exemc.{ES}exenc.")
                .Cells(fIniFra, 36) = "Base imp."
                .Cells(fIniFra, 37) = "Tipus IVA"
                .Cells(fIniFra, 38) = "Quota IVA"
                .Cells(fIniFra, 39) = "Tipus REq"
                .Cells(fIniFra, 40) = "Quota REq"
                .Cells(fIniFra, 41) = "Causa"
                .Cells(fIniFra + 1, 41) = Gw.Trad("exemc.{ES}exenc.")
                .Cells(fIniFra, 42) = "Fac.Rect."
                .Cells(fIniFra + 1, 42) = "Tipus"
                .Cells(fIniFra, 43) = "Fac.Rect."
                .Cells(fIniFra + 1, 43) = "Sèrie/Número"
                .Cells(fIniFra, 44) = "Fac.Rect."
                .Cells(fIniFra + 1, 44) = "Data Exped."
                .Cells(fIniFra, 45) = "Fac.Rect."
                .Cells(fIniFra + 1, 45) = "Base"
                .Cells(fIniFra, 46) = "Fac.Rect."
                .Cells(fIniFra + 1, 46) = "Quota"
                .Cells(fIniFra, 47) = "Fac.Rect."
                .Cells(fIniFra + 1, 47) = "Qu.Rec.Eq."
                .Cells(fIniFra, 48) = "_"
                .Cells(fIniFra, 49) = "Tip."
                .Cells(fIniFra + 1, 49) = "Oper"
                .Cells(fIniFra, 50) = "_"
                .Cells(fIniFra, 51) = "Sit."
                .Cells(fIniFra + 1, 51) = "inm."
                .Cells(fIniFra, 52) = "Refer."
                .Cells(fIniFra + 1, 52) = "Catas."
                ' Rows 4 and 5 above columns 53-54 carry extra labels; column 54 later receives
                ' "L" on non-subject lines.
                .Cells(fIniFra - 3, 53) = "artíc.7,14,...:"
                .Cells(fIniFra - 2, 53) = "reglas localiz.:"
                .Cells(fIniFra, 53) = Gw.Trad("Import{ES}Importe")
                .Cells(fIniFra + 1, 53) = Gw.Trad("No Subjecte{ES}No Sujeto")

                .Cells(fIniFra - 3, 54) = "A"
                .Cells(fIniFra - 2, 54) = "L"
                .Cells(fIniFra, 54) = Gw.Trad("Tipus{ES}Tipo")
                .Cells(fIniFra + 1, 54) = Gw.Trad("no sub.{ES}no suj.")
                .Cells(fIniFra, 55) = "_"
                .Cells(fIniFra, 56) = "_"
                .Cells(fIniFra + 1, 56) = ""
                .Cells(fIniFra, 57) = "No ex."
                .Cells(fIniFra + 1, 57) = "tip."
                .Cells(fIniFra, 58) = Gw.Trad("Fact.emesa{ES}Fact.emit.")
                .Cells(fIniFra + 1, 58) = Gw.Trad("per tercers{ES}por terceros")
                ' Padding the heading with 50 underscores widens the description column when
                ' AutoFit runs at the end.
                .Cells(fIniFra, 59) = Gw.Trad(1620.021, "Descripció de l'operació ").PadRight(50, "_"c)
                .Cells(fIniFra, 60) = "Fact.Simpl."
                .Cells(fIniFra + 1, 60) = "art.7.2 i 7.3"
                .Cells(fIniFra, 61) = "Fact.sin ident."
                .Cells(fIniFra + 1, 61) = "destin.art.6.1.d"
                .Cells(fIniFra, 62) = "Fact.disp.ad.3a"
                .Cells(fIniFra + 1, 62) = "mercado gas"

                '--- Format de les capçaleres
                For fCol = 1 To 62
                    ' Row 6 numbers every column 1 to 62; column BJ is the 62nd, so the ranges
                    ' below cover exactly the heading width.
                    .Cells(6, fCol) = fCol
                Next
                .Range("A6", "BJ6").Font.Size = 8
                .Range("A6", "BJ8").Interior.ColorIndex = XLColor.LightLavender
                ' The alternating colors follow the four tax blocks: R-W is columns 18-23, X-AC is
                ' 24-29, AD-AI is 30-35 and AJ-AO is 36-41.
                .Range("R6", "W8").Interior.ColorIndex = XLColor.SkyBlue
                .Range("X6", "AC8").Interior.ColorIndex = XLColor.Lavender
                .Range("AD6", "AI8").Interior.ColorIndex = XLColor.SkyBlue
                .Range("AJ6", "AO8").Interior.ColorIndex = XLColor.Lavender
                .Range("A6", "BJ8").HorizontalAlignment = XL.Constants.xlCenter
                ' BG is column 59, the operation description, which is left-aligned unlike the
                ' other headings.
                .Range("BG6", "BG8").HorizontalAlignment = XL.Constants.xlLeft
                .Range("A1", "BJ8").Font.Name = "Arial"
                ' BA-BB are columns 53-54, matching the small labels written in rows 4-5 above
                ' them.
                .Range("BA4", "BB5").Interior.ColorIndex = XLColor.LightYellow
                .Range("BB4", "BB5").HorizontalAlignment = XL.Constants.xlCenter
                .Range("BA4", "BA5").HorizontalAlignment = XL.Constants.xlRight
                .Range("BA4", "BA5").Font.Size = 7
            End With

            '-------------- [Excel - Dades dels clients] ----------------

            Const fIniCliRec As Integer = 8
            ' fLn always points at the last line written; it starts on the last heading row so the
            ' first new invoice lands on row 9.
            Dim fLn As Integer = fIniCliRec
            ' These variables keep the key of the invoice on the current line (fAscNúmero holds
            ' the previous client NIF, fAscNúmeroAnt the previous series/number), plus its running
            ' total and tax-block position.
            Dim fAscData As Date = pbDataBuida
            Dim fAscIdCap As Long = 0
            Dim fAscNúmero As String = ""
            Dim fAscNúmeroAnt As String = ""
            Dim fIvRTotal As Double = 0.0
            Dim fIvRBase As Double = 0.0
            Dim fIvRQuota As Double = 0.0
            Dim fIvRTipus As Single = 0
            Dim fPosició As Integer = 0
            Dim fNúmerosLínia As String = ""
            Dim lDadesFiscals As New clsGwDadesFiscals

            ' The wait cursor is reset both on success and in the Catch block.
            Me.Cursor = Cursors.WaitCursor

            ' A single read-only connection is opened once and reused by every
            ' lDadesFiscals.Carregar call in the loop; it is closed right after the loop.
            lExcelCnn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            lExcelCnn.Open()

            ' Only selected rows are exported, in grid order. Rows of the same invoice merge only
            ' when they are adjacent among the selected rows, because the key is compared with the
            ' immediately preceding invoice line.
            For Each fLín In dgv1.Rows
                If fLín.Selected Then
                    Dim fIvRNoExemptaTipus As String = fLín.Cells("IvRNoExemptaTipus").Value
                    Dim fAscDataCap As Date = fLín.Cells("IvRDataExpedicióFactura").Value ' ojo data expedició, que és la que ve al SII
                    Dim fAscDataAsnt As Date = fLín.Cells("AscData").Value
                    Dim fAscIdCer As Long = fLín.Cells("AscIdCap").Value
                    Dim fAscClientNIF As String = Trim(fLín.Cells("IvRNif").Value)
                    ' Loads the fiscal flags for this row's NIF; only the flags read when a new
                    ' line is opened reach the sheet (columns 58, 60-62).
                    lDadesFiscals.Carregar(LaActual, fAscClientNIF, lExcelCnn)
                    Dim fAscNúmeroComplet As String

                    ' The full number is "series/document" when a series exists, otherwise just
                    ' the document. For example, series A and document 15 give "A/15".
                    If Trim(fLín.Cells("IvRSerieFactura").Value) <> "" Then
                        fAscNúmeroComplet = Trim(fLín.Cells("IvRSerieFactura").Value) & "/" & Trim(fLín.Cells("IvRDocument").Value)
                    Else
                        fAscNúmeroComplet = Trim(fLín.Cells("IvRDocument").Value)
                    End If

                    ' Refresh forces the label to repaint, since the loop runs on the UI thread
                    ' without yielding.
                    lblProcésEnCurs.Text = fAscClientNIF & "   Fra: " & fAscNúmeroComplet
                    lblProcésEnCurs.Refresh()

                    ' A true IvRRecEquiv marks a row as the surcharge part of a tax block rather
                    ' than a new base.
                    Dim fAmbIVA As Boolean = fLín.Cells("IvRRecEquiv").Value

                    ' Values are rounded to two decimals before any sum, so totals add rounded
                    ' figures.
                    fIvRBase = Math.Round(fLín.Cells("IvRBase").Value, 2)
                    fIvRQuota = Math.Round(fLín.Cells("AsdImport").Value, 2)
                    fIvRTipus = Math.Round(fLín.Cells("IvRPercent").Value, 2)

                    ' Appending an empty string makes a missing cell value compare as "" in the
                    ' tests below.
                    Dim fIvRTipusIdentificació As String = fLín.Cells("IvRTipusIdentificació").Value & ""

                    '--- Comprovar si es una factura diferent, en aquest cas saltar a la linia nou
                    If fAscDataCap = fAscData And fAscIdCer = fAscIdCap And fAscNúmeroComplet = fAscNúmeroAnt And fAscClientNIF = fAscNúmero Then
                        ' The register numbers of all merged rows accumulate in column 2 as a
                        ' comma-separated list, for example "101, 102".
                        fNúmerosLínia += ", " & fLín.Cells("IvRNúmero").Value
                        ObjSh.Cells(fLn, 2) = fNúmerosLínia
                        ' A surcharge row adds only its quota to the total and fills the RE
                        ' rate/quota of the current block without advancing fPosició. For example,
                        ' a total of 121 plus an RE quota of 2.6 gives 121 + 2.6 = 123.6.
                        If fAmbIVA Then
                            fIvRTotal += Math.Round(fIvRQuota, 2)
                            ObjSh.Cells(fLn, 15) = fIvRTotal
                            Select Case fPosició
                                Case 1
                                    ObjSh.Cells(fLn, 21) = fIvRTipus
                                    ObjSh.Cells(fLn, 22) = fIvRQuota
                                Case 2
                                    ObjSh.Cells(fLn, 27) = fIvRTipus
                                    ObjSh.Cells(fLn, 28) = fIvRQuota
                                Case 3
                                    ObjSh.Cells(fLn, 33) = fIvRTipus
                                    ObjSh.Cells(fLn, 34) = fIvRQuota
                                Case Else
                                    ObjSh.Cells(fLn, 39) = fIvRTipus
                                    ObjSh.Cells(fLn, 40) = fIvRQuota
                            End Select
                        Else
                            ' A non-surcharge row moves to the next block before writing. Position
                            ' 2 fills columns 24-26, 3 fills 30-32, and 4 or more fills 36-38, so
                            ' a fifth or later block overwrites the fourth. For example, 121 plus
                            ' base 50 and quota 5 gives 176.
                            fPosició += 1
                            fIvRTotal += Math.Round(fIvRBase + fIvRQuota, 2)
                            ObjSh.Cells(fLn, 15) = fIvRTotal
                            Select Case fPosició
                                Case 2
                                    ObjSh.Cells(fLn, 24) = fIvRBase
                                    ObjSh.Cells(fLn, 25) = fIvRTipus
                                    ObjSh.Cells(fLn, 26) = fIvRQuota
                                Case 3
                                    ObjSh.Cells(fLn, 30) = fIvRBase
                                    ObjSh.Cells(fLn, 31) = fIvRTipus
                                    ObjSh.Cells(fLn, 32) = fIvRQuota
                                Case Else
                                    ObjSh.Cells(fLn, 36) = fIvRBase
                                    ObjSh.Cells(fLn, 37) = fIvRTipus
                                    ObjSh.Cells(fLn, 38) = fIvRQuota
                            End Select
                        End If
                        ' The exemption cause goes to the Causa column of the current block; any
                        ' position other than 2 or 3, including 1, writes column 41.
                        If fLín.Cells("IvRExempta").Value Then
                            Select Case fPosició
                                Case 2 : ObjSh.Cells(fLn, 29) = fLín.Cells("IvRCausaExempció").Value
                                Case 3 : ObjSh.Cells(fLn, 35) = fLín.Cells("IvRCausaExempció").Value
                                Case Else
                                    ObjSh.Cells(fLn, 41) = fLín.Cells("IvRCausaExempció").Value
                            End Select
                        End If

                        '--- Dades de n/ no subjecta
                        If fIvRNoExemptaTipus <> "" Then
                            ObjSh.Cells(fLn, 57) = fIvRNoExemptaTipus
                        End If
                    Else
                        '--- Moure a la línia següent
                        fLn += 1

                        ' Column 1 shows the posting date (AscData) as year/month, while column 5
                        ' holds the expedition date used in the key.
                        ObjSh.Cells(fLn, 1) = Format(fAscDataAsnt, "yyyy/MM")
                        ObjSh.Cells(fLn, 1).HorizontalAlignment = XL.Constants.xlCenter

                        fNúmerosLínia = fLín.Cells("IvRNúmero").Value
                        ObjSh.Cells(fLn, 2) = fNúmerosLínia
                        ObjSh.Cells(fLn, 2).HorizontalAlignment = XL.Constants.xlRight

                        '--- Capçalera de la factura
                        ObjSh.Cells(fLn, 3) = "'" & fAscNúmeroComplet
                        ObjSh.Cells(fLn, 4) = ""
                        ObjSh.Cells(fLn, 5) = fAscDataCap
                        ObjSh.Cells(fLn, 6) = fAscDataAsnt
                        ' With an empty identification type the NIF goes to column 7; otherwise it
                        ' goes to column 10, so only one of the two is filled.
                        ObjSh.Cells(fLn, 7) = IIf(fIvRTipusIdentificació = "", "'" & fLín.Cells("IvRNif").Value, "") ' NIF Cliente (nacional)
                        ObjSh.Cells(fLn, 8) = fLín.Cells("IvRPaís").Value
                        ObjSh.Cells(fLn, 8).HorizontalAlignment = XL.Constants.xlCenter
                        ' A numeric identification type is prefixed with an apostrophe so a value
                        ' such as "02" keeps its leading zero.
                        ObjSh.Cells(fLn, 9) = IIf(IsNumeric(fIvRTipusIdentificació), "'" & fIvRTipusIdentificació, fIvRTipusIdentificació) ' Tipo Identificación Fiscal
                        ObjSh.Cells(fLn, 9).HorizontalAlignment = XL.Constants.xlCenter
                        ObjSh.Cells(fLn, 10) = IIf(fIvRTipusIdentificació = "", "", "'" & fLín.Cells("IvRNif").Value) ' NIF Cliente (Extracomunitario)
                        ObjSh.Cells(fLn, 11) = fLín.Cells("IvRNom").Value
                        ObjSh.Cells(fLn, 12) = fLín.Cells("IvRTipusFactura").Value ' Tip. Fra.
                        ObjSh.Cells(fLn, 13) = "'" & fLín.Cells("IvRClauRègimEspecial").Value

                        '--- Calculam la Col.Inverso subj.pasiu
                        If fLín.Cells("IvRNoExemptaTipus").Value = "S2" Then
                            ObjSh.Cells(fLn, 14) = "X"
                        Else
                            ObjSh.Cells(fLn, 14) = ""
                        End If

                        ' ---- Centrar
                        For fCol = 12 To 14
                            ObjSh.Cells(fLn, fCol).HorizontalAlignment = XL.Constants.xlCenter
                        Next

                        ' Each new line starts in the first tax block (columns 18-20), with a
                        ' total of base plus quota. For example, 100 + 21 = 121.
                        fPosició = 1
                        fIvRTotal = Math.Round(fIvRBase + fIvRQuota, 2)

                        ObjSh.Cells(fLn, 15) = fIvRTotal
                        ObjSh.Cells(fLn, 18) = fIvRBase
                        ObjSh.Cells(fLn, 19) = fIvRTipus
                        ObjSh.Cells(fLn, 20) = fIvRQuota

                        '--- 'Exenta'
                        If fLín.Cells("IvRExempta").Value Then
                            ObjSh.Cells(fLn, 23) = fLín.Cells("IvRCausaExempció").Value
                        End If
                        ' The Causa columns of all four blocks are centered up front, since merged
                        ' rows may fill the later ones.
                        ObjSh.Cells(fLn, 23).HorizontalAlignment = XL.Constants.xlCenter
                        ObjSh.Cells(fLn, 29).HorizontalAlignment = XL.Constants.xlCenter
                        ObjSh.Cells(fLn, 35).HorizontalAlignment = XL.Constants.xlCenter
                        ObjSh.Cells(fLn, 41).HorizontalAlignment = XL.Constants.xlCenter

                        ' Dades de rectificació de la Factura
                        ObjSh.Cells(fLn, 42) = fLín.Cells("IvRRectTipus").Value
                        ObjSh.Cells(fLn, 42).HorizontalAlignment = XL.Constants.xlCenter
                        ' Rectifying amounts are rounded to two decimals, like the line's own
                        ' amounts.
                        ObjSh.Cells(fLn, 43) = "'" & fLín.Cells("IvRRectNumSerieFactura").Value ' Sèrie i número
                        ObjSh.Cells(fLn, 44) = fLín.Cells("IvRRectDataExpedFactura").Value
                        ObjSh.Cells(fLn, 45) = Math.Round(fLín.Cells("IvRRectBaseRectificada").Value, 2)
                        ObjSh.Cells(fLn, 46) = Math.Round(fLín.Cells("IvRRectQuotaRectificada").Value, 2)
                        ObjSh.Cells(fLn, 47) = Math.Round(fLín.Cells("IvRRectQuotaRecarRectificada").Value, 2)

                        ' The operation type is written only for a country other than ES, a NIF
                        ' starting with "N", or special regime key "02".
                        If (fLín.Cells("IvRPaís").Value & "" <> "ES" Or Strings.Left(fLín.Cells("IvRNif").Value, 1) = "N") Or fLín.Cells("IvRClauRègimEspecial").Value & "" = "02" Then
                            ObjSh.Cells(fLn, 49) = fLín.Cells("IvRTipusOperació").Value
                        End If

                        ' Dades de localització
                        ObjSh.Cells(fLn, 51) = fLín.Cells("IvRArrSit").Value
                        ObjSh.Cells(fLn, 52) = fLín.Cells("IvRArrRefCad").Value

                        ' A non-subject line shows the total as it stands when the line opens;
                        ' rows merged later do not update this cell.
                        ObjSh.Cells(fLn, 53) = IIf(fLín.Cells("IvRNoSubjecta").Value, fIvRTotal, "")
                        ObjSh.Cells(fLn, 53).NumberFormat = "#,##0.00;[Red]-#,##0.00;-"
                        ObjSh.Cells(fLn, 54) = IIf(fLín.Cells("IvRNoSubjecta").Value, "L", "")
                        ObjSh.Cells(fLn, 55) = "" 'dejar vacio
                        ObjSh.Cells(fLn, 56) = ""

                        ObjSh.Cells(fLn, 57) = fIvRNoExemptaTipus 'n/ no subjecta tip.

                        ' These X flags come from the fiscal data loaded for this row's NIF, not
                        ' from grid cells.
                        ObjSh.Cells(fLn, 58) = IIf(lDadesFiscals.DAN_IvRFacturaEmesaPerTercers, "X", "") ' si es una factura emitida per tercers

                        ObjSh.Cells(fLn, 59) = fLín.Cells("IvRDescripcióOperació").Value ' descripció de l'operació
                        ObjSh.Cells(fLn, 60) = IIf(lDadesFiscals.DAN_IvRFactSimplArt7_2i7_3, "X", "") ' simplificades art.7_2 i 7_3
                        ObjSh.Cells(fLn, 61) = IIf(lDadesFiscals.DAN_IvRFactSenseIdDestinArt6_1_d, "X", "") ' factures sin identificació destinatario art.6.1.d
                        ObjSh.Cells(fLn, 62) = IIf(lDadesFiscals.DAN_IvRFactDispAdic3a6aGas, "X", "") ' Facturas disp.adicional 3a mercado de gas

                        ' Stores this line's key so the following selected row can be compared
                        ' with it.
                        fAscData = fAscDataCap
                        fAscIdCap = fAscIdCer
                        fAscNúmero = fAscClientNIF
                        fAscNúmeroAnt = fAscNúmeroComplet
                        ' format al excel en general
                        For fCol = 15 To 40
                            ObjSh.Cells(fLn, fCol).NumberFormat = "#,##0.00;[Red]-#,##0.00;-"
                        Next
                        For fCol = 45 To 47
                            ObjSh.Cells(fLn, fCol).NumberFormat = "#,##0.00;[Red]-#,##0.00;-"
                        Next
                        ObjSh.Cells(fLn, 49).HorizontalAlignment = XL.Constants.xlCenter
                        For fCol = 54 To 58
                            ObjSh.Cells(fLn, fCol).HorizontalAlignment = XL.Constants.xlCenter
                        Next
                        For fCol = 60 To 62
                            ObjSh.Cells(fLn, fCol).HorizontalAlignment = XL.Constants.xlCenter
                        Next

                        ' Top vertical alignment keeps cells in line when AutoFit makes some cells
                        ' in the row taller.
                        ObjSh.Cells(fLn, 1).EntireRow.VerticalAlignment = XL.Constants.xlTop
                        ObjSh.Cells(fLn, 1).Entirerow.Font.Name = "Arial"

                    End If
                End If
            Next
            ' The connection is released as soon as no more fiscal data is needed; on an exception
            ' the Catch block disposes it instead.
            lExcelCnn.Close()
            lExcelCnn.Dispose()

            '--- Nombre de línies
            ObjSh.Cells(fIniFra - 2, 1) = fLn - fIniCliRec

            '--- Format de la planyola
            Do While fLn > fIniCliRec
                For Each fCol In SIIRectCols
                    ObjSh.Cells(fLn, fCol).Interior.ColorIndex = XLColor.Gray25
                Next
                fLn -= 1
            Loop

            ' AutoFit runs after all data is written so column widths account for every value.
            ObjSh.Cells.EntireColumn.AutoFit()

            lblProcésEnCurs.Text = "-"
            lblProcésEnCurs.Refresh()

            Me.Cursor = Cursors.Default

            ObjSh = Nothing

            ' xlExcel8 saves in the legacy .xls format, matching the extension offered in the
            ' dialog.
            ObjBk.SaveAs(fExcelCami, XL.XlFileFormat.xlExcel8)
            ObjBk.Close()
            ' Setting the references to Nothing after closing makes the Catch checks skip them if
            ' a later step, such as the message box, throws.
            ObjBk = Nothing
            ObjEx.Quit()
            ObjEx = Nothing

            ' The file is already saved and Excel is closed, so the created file is passed to
            ' ObrirAmbElSistema only when the user answers yes.
            Dim fMsg As String = Gw.Trad("Voleu visualitzar el document excel creat ?{ES}Desea visualizar el documento excel creado ?")
            If MsgBox(fMsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1) = MsgBoxResult.Yes Then
                ObrirAmbElSistema(fExcelCami)
            End If
            ' mExcelCami receives the path only when the whole export succeeded.
            mExcelCami = fExcelCami

        Catch ex As Exception
            ' On any failure the cursor is restored, the message is shown, and the connection,
            ' workbook and Excel instance are released if they are still referenced.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            If lExcelCnn IsNot Nothing Then lExcelCnn.Dispose()
            If ObjBk IsNot Nothing Then ObjBk.Close()
            If ObjEx IsNot Nothing Then ObjEx.Quit()
        End Try

    End Sub

End Class
