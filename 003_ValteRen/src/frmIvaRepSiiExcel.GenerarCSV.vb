' Exports the selected rows of dgv1 to a .csv file whose path comes from SaveFileDialog1. It
' writes a block of title and header lines, then one line per invoice. Rows belong to the same
' invoice when their expedition date, AscIdCap, series/document and NIF match those of the
' previous selected row. A first pass counts the invoices so the count can go into the header. A
' second pass fills the 62-column buffer LiniaFitxer with those rows and prints the buffer each
' time the invoice key changes. It prints the buffer once more after the loop.
Imports System.IO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic.DateAndTime

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmIvaRepSiiExcel
    Inherits System.Windows.Forms.Form

#Region "Excel"

    ''' <summary>
    ''' Rows are only merged with the invoice already in the buffer, so two rows with the same key
    ''' that are separated by a row of another invoice give two output lines, both in the count and
    ''' in the data.
    ''' </summary>
    Private Sub zGenerarCSV()   ' Exemple 2 (Simplifiquem columnes Excel)

        Dim nFile As Integer
        Dim Fitxer As String = ""
        Dim Linia As String


        Dim LiniaAct As Integer
        Dim LiniaActTotals As Integer
        Dim Fitx As clsGwIvaSup
        Dim ColumnesSimplificables() As Integer = {4, 16, 17, 48, 50, 55, 56}
        ' Columns are addressed as LiniaFitxer(1) to LiniaFitxer(62), which matches the [1]..[62]
        ' numbering row printed in the header.
        Dim LiniaFitxer(62) As Object
        Dim pbRecarg As Boolean
        Dim NFacturesExcel As Integer

        ' Tc_ variables hold the key of the invoice now in the buffer, and AlbAct_ variables hold
        ' the key of the current row. Starting from pbDataBuida and empty values makes the first
        ' selected row count as a new invoice unless it carries exactly those values.
        Dim Tc_DataFactura As Date = pbDataBuida
        Dim Tc_IdCap As Long = 0
        Dim Tc_NifClient As String = ""
        Dim Tc_NAlbarànAgrupat As String = ""

        Dim AlbAct_DataFactura As Date = pbDataBuida
        Dim AlbAct_Data As Date = pbDataBuida
        Dim AlbAct_IdCap As Long = 0
        Dim AlbAct_NifClient As String = ""
        Dim AlbAct_NAlbarànAgrupat As String = ""

        Dim Import_Base As Double = 0
        Dim Import_Total As Double = 0
        Dim Import_RecarEq1 As Double = 0
        ' Import_RecarEq is filled from IvRPercent and written to the rate columns.
        ' Import_RecarEq1 holds the running invoice total written to column 15.
        Dim Import_RecarEq As Single = 0
        Dim Tipo_IVA As String
        Dim S_NDocuments As String = ""

        Dim LiniesFactura As Integer = 0
        Dim CnTmp As OleDbConnection = Nothing

        Try


            ' Obtenim un nom de document exel i el directori.
            Dim D As Date = Now
            With SaveFileDialog1
                ' When the process argument is XlsSiiRep (compared case-insensitively),
                ' pbComLinArgOpció3 is only the proposed name; the dialog is still shown and the
                ' user can change it.
                If UCase(pbComLinArgProcés) = UCase("XlsSiiRep") Then
                    .FileName = pbComLinArgOpció3
                Else
                    .FileName = "GwSii-" & Trad("Emeses{ES}Emitidas") & Trim(Format(D, "yyyyMMdd_hhmmss")) & ".csv"
                End If
                .DefaultExt = ".csv"
                .Filter = "Excel Files(*.csv)|*.csv|All files (*.*)|*.*"
                .FilterIndex = 1

                If .ShowDialog() = DialogResult.OK Then
                    Fitxer = .FileName
                    ' Any file with the chosen name is deleted before it is opened for output.
                    If File.Exists(Fitxer) Then
                        File.Delete(Fitxer)
                    End If
                    ' A nonzero nFile marks the file as open, so Finally closes it only in that
                    ' case.
                    nFile = FreeFile()
                    FileOpen(nFile, Fitxer, OpenMode.Output)
                Else
                    ' Cancel writes nothing. Finally still runs with nFile = 0 and CnTmp =
                    ' Nothing, so nothing is closed.
                    Exit Sub  ' Si no mostra el nom del document, sortim.
                End If
            End With

            LiniaAct = 1
            LiniaActTotals = 0

            Fitx = New clsGwIvaSup

            '======================================================================
            ' 1ª PAS: Afegim les factures simplificades
            ' Fer la primera passada per les línies de factura i comptabilitzar les que cal simplificar 

            For Each fila In dgv1.Rows
                ' Only selected rows are counted. The key-building code here must stay in step
                ' with the same code in the second pass, or the invoice count in the header will
                ' not match the number of data lines.
                If fila.Selected Then
                    AlbAct_DataFactura = fila.Cells("IvRDataExpedicióFactura").Value
                    AlbAct_IdCap = fila.Cells("AscIdCap").Value
                    AlbAct_NifClient = Trim(fila.Cells("IvRNif").Value)

                    If Trim(fila.Cells("IvRSerieFactura").Value) <> "" Then
                        ' The document key is "serie/document" when a series exists, otherwise
                        ' just the document. For example, series A and document 15 give "A/15".
                        AlbAct_NAlbarànAgrupat = Trim(fila.Cells("IvRSerieFactura").Value) + "/" + Trim(fila.Cells("IvRDocument").Value)
                    Else
                        AlbAct_NAlbarànAgrupat = Trim(fila.Cells("IvRDocument").Value)
                    End If

                    ' For example, two rows dated the same day, with the same AscIdCap, "A/15" and
                    ' the same NIF, add 1 to the count. A third row with "A/16" adds another.
                    If AlbAct_DataFactura = Tc_DataFactura And
                       AlbAct_IdCap = Tc_IdCap And
                       AlbAct_NAlbarànAgrupat = Tc_NAlbarànAgrupat And
                       AlbAct_NifClient = Tc_NifClient Then
                        ' línia de la mateixa factura
                    Else
                        NFacturesExcel = NFacturesExcel + 1
                        Tc_DataFactura = AlbAct_DataFactura
                        Tc_IdCap = AlbAct_IdCap
                        Tc_NifClient = AlbAct_NifClient
                        Tc_NAlbarànAgrupat = AlbAct_NAlbarànAgrupat
                    End If
                End If
            Next

            ' The key is reset so that the second pass treats its first selected row as a new
            ' invoice, just as the first pass did.
            Tc_DataFactura = pbDataBuida
            Tc_IdCap = 0
            Tc_NifClient = ""
            Tc_NAlbarànAgrupat = ""
            ' zBuidarArray resets the buffer before each header line, so no value carries over
            ' into the next line.
            zBuidarArray(LiniaFitxer)

            LiniaFitxer(1) = D.Date
            LiniaFitxer(2) = "E"    ' Emeses
            LiniaFitxer(3) = "A0"   ' Si fem informació SII
            LiniaFitxer(5) = "Enviament"
            LiniaFitxer(11) = Trad("ALTA DE FACTURES EMESES{ES}ALTA DE FACTURAS EMITIDAS")
            Linia = zLiniaCompleta(LiniaFitxer)
            PrintLine(nFile, Linia)
            zBuidarArray(LiniaFitxer)

            LiniaFitxer(1) = Format(D, "HH:mm:ss")
            ' "T" gives Trimestral; any other value gives Mensual.
            LiniaFitxer(5) = IIf(LaActual.SIITipusEnviament_MT = "T", "Trimestral", "Mensual")
            Linia = zLiniaCompleta(LiniaFitxer)
            PrintLine(nFile, Linia)
            zBuidarArray(LiniaFitxer)

            LiniaFitxer(10) = "NIF"
            LiniaFitxer(11) = Trad(3020.111, "Nom / Raó Social")
            Linia = zLiniaCompleta(LiniaFitxer)
            PrintLine(nFile, Linia)
            zBuidarArray(LiniaFitxer)

            LiniaFitxer(1) = Trad("n.fres{ES}n.fras") '"n.Factures"
            LiniaFitxer(7) = "Titular:"
            LiniaFitxer(10) = LaActual.NIF
            LiniaFitxer(11) = LaActual.NomFiscal

            ' Columns 53 and 54 of the header lines act as a legend for the letters used in the
            ' not-subject columns.
            LiniaFitxer(53) = "artíc.7,14,...:"
            LiniaFitxer(54) = "A"

            Linia = zLiniaCompleta(LiniaFitxer)
            PrintLine(nFile, Linia)
            zBuidarArray(LiniaFitxer)
            ' This is the invoice count from the first pass, which is why that pass must run
            ' before any header is printed.
            LiniaFitxer(1) = NFacturesExcel
            LiniaFitxer(53) = "reglas localiz.:"
            LiniaFitxer(54) = "L"
            Linia = zLiniaCompleta(LiniaFitxer)
            PrintLine(nFile, Linia)
            zBuidarArray(LiniaFitxer)

            ' This row prints a label [n] for each column so every data column can be identified
            ' by number.
            For n As Integer = 1 To 62
                LiniaFitxer(n) = "[" & CStr(n) & "]"
            Next
            Linia = zLiniaCompleta(LiniaFitxer)
            PrintLine(nFile, Linia)
            zBuidarArray(LiniaFitxer)

            ' The column titles span two lines. Columns 4, 16, 17, 48, 50, 55 and 56 get only "-"
            ' or "_" as titles. In data lines, 4, 55 and 56 are written empty, and 16, 17, 48 and
            ' 50 are never filled.
            LiniaFitxer(1) = Trad("Exercici{ES}Ejercicio")  '"Exercici"
            LiniaFitxer(2) = "Número"   '"Número"
            LiniaFitxer(3) = "Sèrie / Número"  '"Sèrie / Número"
            LiniaFitxer(4) = "-"
            LiniaFitxer(5) = Trad("Data{ES}Fecha")  '"Data FROM"
            LiniaFitxer(6) = Trad("Data{ES}Fecha")  '"Data FROM"
            LiniaFitxer(7) = "NIF"  '"NIF"
            LiniaFitxer(8) = "País"   '"País"
            LiniaFitxer(9) = "Tip."     '"Tip.Id.Fiscal"
            LiniaFitxer(10) = Trad("Altres{ES}Otros")   '"Identific."
            LiniaFitxer(11) = Trad("Nom o Raó Social{ES}Nombre o Razón social")   '"Nom o Raó Social"
            LiniaFitxer(12) = "Tip."    '"Tipo Fra"
            LiniaFitxer(13) = Trad("Clau{ES}Clave")      '"Clau Règim Especial o materia"
            LiniaFitxer(14) = "Invers. de"      '"Invers. de subjecte passiu"
            LiniaFitxer(15) = "Total"
            LiniaFitxer(16) = "_"    '"Base imposable"
            LiniaFitxer(17) = "_"      '"% Tipus impositiu"
            LiniaFitxer(18) = "Base imp."
            LiniaFitxer(19) = "Tipus IVA"
            LiniaFitxer(20) = "Quota IVA"
            LiniaFitxer(21) = "Tipus REq"
            LiniaFitxer(22) = "Quota REq"
            LiniaFitxer(23) = "Causa"
            LiniaFitxer(24) = "Base imp."
            LiniaFitxer(25) = "Tipus IVA"
            LiniaFitxer(26) = "Quota IVA"
            LiniaFitxer(27) = "Tipus REq"
            LiniaFitxer(28) = "Quota REq"
            LiniaFitxer(29) = "Causa"
            LiniaFitxer(30) = "Base imp."
            LiniaFitxer(31) = "Tipus IVA"
            LiniaFitxer(32) = "Quota IVA"
            LiniaFitxer(33) = "Tipus REq"
            LiniaFitxer(34) = "Quota REq"
            LiniaFitxer(35) = "Causa"
            LiniaFitxer(36) = "Base imp."
            LiniaFitxer(37) = "Tipus IVA"
            LiniaFitxer(38) = "Quota IVA"
            LiniaFitxer(39) = "Tipus REq"
            LiniaFitxer(40) = "Quota REq"
            LiniaFitxer(41) = "Causa"
            LiniaFitxer(42) = "Fac.Rect."
            LiniaFitxer(43) = "Fac.Rect."
            LiniaFitxer(44) = "Fac.Rect."
            LiniaFitxer(45) = "Fac.Rect."
            LiniaFitxer(46) = "Fac.Rect."
            LiniaFitxer(47) = "Fac.Rect."
            LiniaFitxer(48) = "_"   '"Operació Assimilada a Exportació"
            LiniaFitxer(49) = "Tip."
            LiniaFitxer(50) = "_"
            LiniaFitxer(51) = "Sit."
            LiniaFitxer(52) = "Refer."
            LiniaFitxer(53) = Trad("Import{ES}Importe")
            LiniaFitxer(54) = Trad("Tipus{ES}Tipo")
            LiniaFitxer(55) = "_"
            LiniaFitxer(56) = "_"
            LiniaFitxer(57) = "No ex."
            LiniaFitxer(58) = Trad("Fact.emesa{ES}Fact.emit.")
            ' The description title is padded with underscores to 50 characters.
            LiniaFitxer(59) = Trad(1620.021, "Descripció de l'operació ").PadRight(50, "_")
            LiniaFitxer(60) = "Fact.Simpl."
            LiniaFitxer(61) = "Fact.sin ident."
            LiniaFitxer(62) = "Fact.disp.ad.3a"

            Linia = zLiniaCompleta(LiniaFitxer)
            PrintLine(nFile, Linia)

            zBuidarArray(LiniaFitxer)
            LiniaFitxer(1) = " / Mes"    '"Exercici"
            LiniaFitxer(2) = "reg.Iva"   '"Número"
            LiniaFitxer(3) = "de la factura"  '""
            LiniaFitxer(5) = Trad("Expedició{ES}Expedición")  '"data FROM expedició"
            LiniaFitxer(6) = Trad("Assentament{ES}Asiento")  '"data FROM assentament"
            LiniaFitxer(9) = "Id."     '"Tip.Id.Fiscal"
            LiniaFitxer(10) = "Identific."   '"Identific."
            LiniaFitxer(11) = "del Cliente"
            LiniaFitxer(12) = "Fra."    '"Tipo Fra"
            LiniaFitxer(13) = "Règ.esp."      '"Clau Règim Especial o materia"
            LiniaFitxer(14) = "subj.passiu"      '"Invers. de subjecte passiu"
            LiniaFitxer(15) = "Factura"
            LiniaFitxer(23) = Trad("exemc.{ES}exenc.")
            LiniaFitxer(29) = Trad("exemc.{ES}exenc.")
            LiniaFitxer(35) = Trad("exemc.{ES}exenc.")
            LiniaFitxer(41) = Trad("exemc.{ES}exenc.")
            LiniaFitxer(42) = "Tipus"
            LiniaFitxer(43) = "Sèrie/Número"
            LiniaFitxer(44) = "Data Exped."
            LiniaFitxer(45) = "Base"
            LiniaFitxer(46) = "Quota"
            LiniaFitxer(47) = "Qu.Rec.Eq."
            LiniaFitxer(49) = "Oper"
            LiniaFitxer(51) = "inm."
            LiniaFitxer(52) = "Catas."
            LiniaFitxer(53) = Trad("No Subjecte{ES}No Sujeto")
            LiniaFitxer(54) = Trad("no sub.{ES}no suj.")
            LiniaFitxer(56) = ""
            LiniaFitxer(57) = "tip."
            LiniaFitxer(58) = Trad("per tercers{ES}por terceros")
            LiniaFitxer(60) = "art.7.2 i 7.3"
            LiniaFitxer(61) = "destin.art.6.1.d"
            LiniaFitxer(62) = "mercado gas"

            Linia = zLiniaCompleta(LiniaFitxer)
            PrintLine(nFile, Linia)

            ' LiniaAct = 8 marks the end of the header. Any greater value means an invoice has
            ' been buffered and must still be printed.
            LiniaAct = 8
            zBuidarArray(LiniaFitxer)
            '======================================================================

            ' 2ª PAS

            Dim Regim As New clsGwDadesFiscals

            ' The wait cursor is reset at the end and in Catch.
            Cursor = Cursors.WaitCursor

            ' One read-only connection is opened for the whole loop and passed to Regim.Carregar
            ' for every row.
            CnTmp = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            CnTmp.Open()
            For Each fila In dgv1.Rows
                If fila.Selected Then
                    ' Despite its prefix, this holds the current row's IvRNoExemptaTipus. It is
                    ' written to column 57 for a new invoice, and for merged rows only when it is
                    ' not empty.
                    Dim Tc_TipusFactura As String = fila.Cells("IvRNoExemptaTipus").Value

                    AlbAct_DataFactura = fila.Cells("IvRDataExpedicióFactura").Value
                    AlbAct_Data = fila.Cells("AscData").Value
                    AlbAct_IdCap = fila.Cells("AscIdCap").Value
                    AlbAct_NifClient = Trim(fila.Cells("IvRNif").Value)

                    ' The client's fiscal data is reloaded on each row, but its flags are only
                    ' read when a row starts a new invoice.
                    Regim.Carregar(LaActual, AlbAct_NifClient, CnTmp)

                    If Trim(fila.Cells("IvRSerieFactura").Value) <> "" Then
                        AlbAct_NAlbarànAgrupat = Trim(fila.Cells("IvRSerieFactura").Value) + "/" + Trim(fila.Cells("IvRDocument").Value)
                    Else
                        AlbAct_NAlbarànAgrupat = Trim(fila.Cells("IvRDocument").Value)
                    End If

                    ' Refresh repaints the label at once, so the progress is visible while the
                    ' loop runs.
                    lblProcésEnCurs.Text = AlbAct_NifClient & "   Fra: " & AlbAct_NAlbarànAgrupat
                    lblProcésEnCurs.Refresh()

                    ' IvRRecEquiv decides whether the row is an equivalence-surcharge line.
                    ' AsdImport goes into the quota columns and IvRPercent into the rate columns.
                    pbRecarg = fila.Cells("IvRRecEquiv").Value
                    Import_Base = Math.Round(fila.Cells("IvRBase").Value, 2)
                    Import_Total = Math.Round(fila.Cells("AsdImport").Value, 2)
                    Import_RecarEq = Math.Round(fila.Cells("IvRPercent").Value, 2)

                    ' Concatenating with "" turns a missing identification type into an empty
                    ' string, which the NIF placement below relies on.
                    Tipo_IVA = fila.Cells("IvRTipusIdentificació").Value & ""

                    If AlbAct_DataFactura = Tc_DataFactura And
                       AlbAct_IdCap = Tc_IdCap And
                       AlbAct_NAlbarànAgrupat = Tc_NAlbarànAgrupat And
                       AlbAct_NifClient = Tc_NifClient Then
                        ' línia de la mateixa factura
                        S_NDocuments += ", " & fila.Cells("IvRNúmero").Value  ' la data i el nº de factura és el mateix
                        ' The document numbers of the merged rows build up separated by commas.
                        ' For example, "12" becomes "12, 13" and then "12, 13, 14".
                        LiniaFitxer(2) = S_NDocuments

                        ' A surcharge row does not open a new tax block. Its rate and quota fill
                        ' the REq columns of the current block: block 1 uses 21/22, 2 uses 27/28,
                        ' 3 uses 33/34 and 4 or more uses 39/40. Only the quota is added to the
                        ' total. For example, 121 plus a quota of 5.2 gives 126.2.
                        If pbRecarg Then
                            ' Recarrec Equivalencia.
                            Import_RecarEq1 = Import_RecarEq1 + Math.Round(Import_Total, 2)
                            LiniaFitxer(15) = Import_RecarEq1
                            Select Case LiniesFactura
                                Case 1
                                    LiniaFitxer(21) = Import_RecarEq
                                    LiniaFitxer(22) = Import_Total
                                Case 2
                                    LiniaFitxer(27) = Import_RecarEq
                                    LiniaFitxer(28) = Import_Total
                                Case 3
                                    LiniaFitxer(33) = Import_RecarEq
                                    LiniaFitxer(34) = Import_Total
                                Case Else
                                    LiniaFitxer(39) = Import_RecarEq
                                    LiniaFitxer(40) = Import_Total
                            End Select
                        Else
                            ' Any other row opens the next tax block. Blocks 2 and 3 start at
                            ' columns 24 and 30, and from the fourth on every block writes to 36
                            ' to 38, so a fifth block overwrites the fourth. Base plus quota is
                            ' added to the total. For example, 121 + 50 + 10.5 gives 181.5.
                            LiniesFactura = LiniesFactura + 1
                            Import_RecarEq1 = Import_RecarEq1 + Math.Round(Import_Base + Import_Total, 2)
                            LiniaFitxer(15) = Import_RecarEq1
                            Select Case LiniesFactura
                                Case 2
                                    LiniaFitxer(24) = Import_Base
                                    LiniaFitxer(25) = Import_RecarEq
                                    LiniaFitxer(26) = Import_Total
                                Case 3
                                    LiniaFitxer(30) = Import_Base
                                    LiniaFitxer(31) = Import_RecarEq
                                    LiniaFitxer(32) = Import_Total
                                Case Else
                                    LiniaFitxer(36) = Import_Base
                                    LiniaFitxer(37) = Import_RecarEq
                                    LiniaFitxer(38) = Import_Total
                            End Select

                            '->Columna de exempcions
                            If fila.Cells("IvRExempta").Value Then
                                ' The exemption cause goes into the Causa column of the block just
                                ' opened.
                                Select Case LiniesFactura
                                    Case 2
                                        LiniaFitxer(29) = fila.Cells("IvRCausaExempció").Value
                                    Case 3
                                        LiniaFitxer(35) = fila.Cells("IvRCausaExempció").Value
                                    Case Else
                                        LiniaFitxer(41) = fila.Cells("IvRCausaExempció").Value
                                End Select
                            End If
                        End If

                        '->Columna de No Sujectes
                        If Tc_TipusFactura <> "" Then
                            LiniaFitxer(57) = Tc_TipusFactura
                        End If

                    Else  ' Línia d'un nou document

                        '->Imprimir el buffer de la línia anterior.
                        If LiniaAct > 8 Then
                            Linia = zLiniaCompleta(LiniaFitxer)
                            PrintLine(nFile, Linia)
                        End If
                        '-> S'assigna els valors per defecte.
                        zBuidarArray(LiniaFitxer)

                        LiniaAct = LiniaAct + 1
                        '-> & Serie del Document / Número document
                        LiniaFitxer(1) = Format(AlbAct_Data, "yyyy/MM")
                        ' This starts the list of document numbers that merged rows extend.
                        S_NDocuments = fila.Cells("IvRNúmero").Value
                        LiniaFitxer(2) = S_NDocuments
                        ' A leading apostrophe is added to columns 3, 7, 9 (only when numeric),
                        ' 10, 13 and 43.
                        LiniaFitxer(3) = "'" & AlbAct_NAlbarànAgrupat
                        LiniaFitxer(4) = ""

                        LiniaFitxer(5) = AlbAct_DataFactura
                        LiniaFitxer(6) = AlbAct_Data
                        '-> Nif
                        LiniaFitxer(7) = IIf(Tipo_IVA = "", "'" & fila.Cells("IvRNif").Value, "")

                        LiniaFitxer(8) = fila.Cells("IvRPaís").Value
                        ' The NIF goes to column 7 when there is no identification type, otherwise
                        ' to column 10 beside the type in column 9.
                        LiniaFitxer(9) = IIf(IsNumeric(Tipo_IVA), "'" & Tipo_IVA, Tipo_IVA)

                        LiniaFitxer(10) = IIf(Tipo_IVA = "", "", "'" & fila.Cells("IvRNif").Value)  ' 06 - Otros
                        LiniaFitxer(11) = fila.Cells("IvRNom").Value
                        LiniaFitxer(12) = fila.Cells("IvRTipusFactura").Value
                        LiniaFitxer(13) = "'" & fila.Cells("IvRClauRègimEspecial").Value
                        ' An IvRNoExemptaTipus of S2 marks column 14 with X.
                        If fila.Cells("IvRNoExemptaTipus").Value = "S2" Then LiniaFitxer(14) = "X" Else LiniaFitxer(14) = ""

                        ' IVA
                        LiniesFactura = 1
                        ' The first row fills block 1. For example, a base of 100 with a quota of
                        ' 21 gives a total of 121 in column 15.
                        Import_RecarEq1 = Math.Round(Import_Base + Import_Total, 2)
                        LiniaFitxer(15) = Import_RecarEq1
                        LiniaFitxer(18) = Import_Base
                        LiniaFitxer(19) = Import_RecarEq
                        LiniaFitxer(20) = Import_Total

                        '->Columna de exempcions
                        If fila.Cells("IvRExempta").Value Then LiniaFitxer(23) = fila.Cells("IvRCausaExempció").Value

                        ' Columns 42 to 47 copy the rectification data. Amounts are rounded to 2
                        ' decimals.
                        LiniaFitxer(42) = fila.Cells("IvRRectTipus").Value
                        LiniaFitxer(43) = "'" & fila.Cells("IvRRectNumSerieFactura").Value
                        'Data de Factura expedició de la rectificativa
                        LiniaFitxer(44) = fila.Cells("IvRRectDataExpedFactura").Value

                        LiniaFitxer(45) = Math.Round(fila.Cells("IvRRectBaseRectificada").Value, 2)
                        LiniaFitxer(46) = Math.Round(fila.Cells("IvRRectQuotaRectificada").Value, 2)
                        LiniaFitxer(47) = Math.Round(fila.Cells("IvRRectQuotaRecarRectificada").Value, 2)

                        ' The operation type is only filled when the country is not ES, the NIF
                        ' starts with N, or the special-regime key is 02.
                        If fila.Cells("IvRPaís").Value & "" <> "ES" Or Strings.Left(fila.Cells("IvRNif").Value, 1) = "N" Or fila.Cells("IvRClauRègimEspecial").Value & "" = "02" Then
                            LiniaFitxer(49) = fila.Cells("IvRTipusOperació").Value
                        End If

                        LiniaFitxer(51) = fila.Cells("IvRArrSit").Value
                        LiniaFitxer(52) = fila.Cells("IvRArrRefCad").Value

                        ' The not-subject amount is the total at this first row. Later merged rows
                        ' update column 15 but not column 53.
                        LiniaFitxer(53) = IIf(fila.Cells("IvRNoSubjecta").Value, Import_RecarEq1, "")
                        LiniaFitxer(54) = IIf(fila.Cells("IvRNoSubjecta").Value, "L", "")
                        LiniaFitxer(55) = ""
                        LiniaFitxer(56) = ""

                        LiniaFitxer(57) = Tc_TipusFactura
                        ' The four X flags come from the client's fiscal data loaded for this row.
                        LiniaFitxer(58) = IIf(Regim.DAN_IvRFacturaEmesaPerTercers, "X", "")
                        LiniaFitxer(59) = fila.Cells("IvRDescripcióOperació").Value
                        LiniaFitxer(60) = IIf(Regim.DAN_IvRFactSimplArt7_2i7_3, "X", "") '"Op.Simpl.artícl 7.2 i 7.3 del RI"
                        LiniaFitxer(61) = IIf(Regim.DAN_IvRFactSenseIdDestinArt6_1_d, "X", "") '"Factur.sense ident. destin. Art 6.1.d"
                        LiniaFitxer(62) = IIf(Regim.DAN_IvRFactDispAdic3a6aGas, "X", "")

                        ' Assignar valors an is buufer Registre 
                        Tc_DataFactura = AlbAct_DataFactura
                        ' The row's key becomes the buffered invoice's key, so the next rows are
                        ' compared against it.
                        Tc_IdCap = AlbAct_IdCap
                        Tc_NifClient = AlbAct_NifClient
                        Tc_NAlbarànAgrupat = AlbAct_NAlbarànAgrupat

                    End If
                End If
            Next
            ' The last invoice is still in the buffer after the loop. With no selected rows
            ' LiniaAct stays 8 and nothing is printed.
            If LiniaAct > 8 Then
                Linia = zLiniaCompleta(LiniaFitxer)
                PrintLine(nFile, Linia)
            End If

            ' After a normal run the connection and file are closed here. Setting nFile to 0 stops
            ' Finally from closing the file a second time.
            CnTmp.Close()
            CnTmp.Dispose()

            FileClose(nFile)
            nFile = 0
            lblProcésEnCurs.Text = "-"
            lblProcésEnCurs.Refresh()
            Cursor = Cursors.Default

            ' Obrir l'arxiu creat.
            Dim Msg As String = Trad("Voleu visualitzar el document excel creat ?{ES}Desea visualizar el documento excel creado ?")
            ' Yes opens the file with ObrirAmbElSistema.
            If MsgBox(Msg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ObrirAmbElSistema(Fitxer)
            End If
            ' mExcelCami is set only after a complete run. Cancel or an error leaves it unchanged.
            mExcelCami = Fitxer
        Catch ex As Exception
            ' On an error the message is shown and Finally closes whatever is still open. Lines
            ' already printed stay in the file.
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If CnTmp IsNot Nothing Then CnTmp.Dispose()
            If nFile <> 0 Then FileClose(nFile)
        End Try
    End Sub


#End Region

End Class
