' Turns each row of the imported-invoice grid DGV1 into an accounting entry. It writes a header,
' then detail lines in a fixed order: customer or supplier, main counter-account, supplements, up
' to seven VAT slots, the equivalence surcharge total and the discount. The Emeses/Rebudes option
' sets the debit/credit side of every line and which VAT register a VAT line feeds. Company
' options on LaActual decide whether the first line also produces a receivable, a collection
' schedule or a payment schedule. All detail lines link to their header through AscIdCap and get
' consecutive numbers from vC3. A failed save asks whether to cancel, and the form-level flag
' mCancelar then ends the loop.
Partial Public Class frmImportarXmlFactures

#Region "Accions grid"

    ''' <summary>
    ''' Works through the whole grid in one pass on the UI thread. Every cell is read by column name
    ''' and converted implicitly to the variable's type, so a missing column or a value that cannot
    ''' be converted throws straight into the Catch. Nothing in the Catch undoes entries, lines or
    ''' register records already saved for earlier rows, or for earlier lines of the current row.
    ''' </summary>
    Private Sub btnGenerarAssentaments_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerarAssentaments.Click
        Dim vRectQuotaRecarRectificada As String 'sense desenvolupar a la versió 1.100
        Try
            ' The progress strip is text, not a progress control: mBPlong dot characters that the
            ' loop later replaces from the left with block characters. It is made visible before
            ' the empty-grid check, so with no rows it stays on screen showing only dots.
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure
            ToolStripBarraProgrés.Text = StrDup(mBPlong, "·")
            ToolStripBarraProgrés.Visible = True

            ' An empty grid leaves here, before the duplicate prompt and before the wait cursor is
            ' set, so this exit needs no cursor restore.
            If DGV1.Rows.Count = 0 Then Exit Sub

            ' One instance each of header, detail, VAT register, schedule and account objects is
            ' reused for every row and every line. Each use starts with Buidar, so values from the
            ' previous line do not carry into the next. The receivable invoice and effect (CCF,
            ' CCE) are instead created anew each time one is needed.
            Dim Cap As New clsGwAssentCap
            Dim Det As New clsGwAssentDet
            Dim IVRep As New clsGwIvaRep
            Dim IVSup As New clsGwIvaSup
            Dim CCF As clsGwCCFactura
            Dim CCE As clsGwCCEfecte
            Dim VCo As New clsGwVencimCobr
            Dim VPa As New clsGwVencimPaga
            Dim Cmpt As New clsGwCompte
            Dim CmptCliProv As New clsGwCompte
            Dim CmptContrapartida As New clsGwCompte
            Dim CCost As New clsGwCentreCost

            ' vData is the invoice issue date, vData2 the entry date and vData3 the due date,
            ' which keeps the pbDataBuida sentinel when there is none.
            Dim vData As Date, vData2 As Date, vData3 As Date, vIban As String, vImportFra As Double
            Dim vNumSerieFac As String, vSerie As String, vDocument As String, v509 As String, vImport509 As Double, vCCost509 As String
            ' Seven parallel slots mirror the grid columns suffixed 1 to 7. Each slot has a VAT
            ' account, base, quota, percentage and equivalence surcharge quota, and slot N is
            ' always posted from its own five values.
            Dim vIvComp1 As String, vIvComp2 As String, vIvComp3 As String, vIvComp4 As String, vIvComp5 As String, vIvComp6 As String, vIvComp7 As String
            Dim vIvBase1 As Double, vIvBase2 As Double, vIvBase3 As Double, vIvBase4 As Double, vIvBase5 As Double, vIvBase6 As Double, vIvBase7 As Double
            Dim vImpQuo1 As Double, vImpQuo2 As Double, vImpQuo3 As Double, vImpQuo4 As Double, vImpQuo5 As Double, vImpQuo6 As Double, vImpQuo7 As Double
            Dim vIvPerc1 As Single, vIvPerc2 As Single, vIvPerc3 As Single, vIvPerc4 As Single, vIvPerc5 As Single, vIvPerc6 As Single, vIvPerc7 As Single
            Dim vEqQ1 As Double, vEqQ2 As Double, vEqQ3 As Double, vEqQ4 As Double, vEqQ5 As Double, vEqQ6 As Double, vEqQ7 As Double, vCCompte As String, vCImport As Double
            Dim vClaveOperacio As String, vDescomptCompte As String, vDiari As String
            Dim vDescomptQuant As String, v477 As String, v475 As Double, vCCost477 As String '20220124
            Dim vRecTipus As String, vRecData As Date, vRecSerie As String, vRecNumDoc As String, vRecBase As Double, vRecImportIVA As Double
            Dim vDivMoneda As String, vCanvi As Double
            ' vRecEquiv is compared with 2 before an issued-VAT record is flagged with
            ' IvRRecEquiv. vFila is the 1-based position of the current row, used only for the
            ' progress strip.
            Dim vRecEquiv As Integer = 0, vFila As Integer = 0
            Dim vC1 As Integer = 0 'Assentaments creats
            Dim vC2 As Integer = 0 'Línies d'IVA
            ' vC3 numbers the lines within the current entry. The customer or supplier line sets
            ' it to 1, and it is incremented before each further line is attempted. A line whose
            ' create fails still uses up its number, so the next saved line skips that number.
            Dim vC3 As Integer 'Línies de l'assentament

            ' The journal code is the first two characters of the selected combo text, trimmed.
            ' For example, a text of "07 Compres" gives "07". Every header created in this run
            ' goes to that one journal.
            Dim vDiari2s As String = Trim(Strings.Left(comboDiaris.Text, 2)) 'ver 1.100

            ' mFacturaDuplicada is set outside this method. Any non-zero value raises a single
            ' Yes/No warning for the whole batch, not one per row. Answering No leaves before
            ' anything is written.
            If mFacturaDuplicada <> 0 Then
                Dim Missatge As String = ""
                Missatge = Trad("Hi ha/n assentament/s similars entrats, possible duplicat.{ES}Hay asientos similares entrados, posible duplicidad", "", False) & fCR(1)
                Missatge = Missatge & "Continuar?"
                If MsgBox(Missatge, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If

            ' The cancel flag is reset so that a cancellation from an earlier run cannot stop this
            ' one. The wait cursor is set only after both early exits have been passed.
            mCancelar = False : Cursor = Cursors.WaitCursor
            Cap.Buidar()

            vFila = 0
            ' Each grid row gives at most one entry, processed in grid order. Exit For ends the
            ' batch at the first confirmed cancellation. Rows before it, and lines already saved
            ' for the current row, stay in the books.
            For Each DGV1_Row As DataGridViewRow In DGV1.Rows
                vFila = vFila + 1

                ' The filled width is proportional to rows done, truncated by Int. If mBPlong were
                ' 40 with 8 rows, row 3 gives Int(40*3/8) = 15 blocks, and only the last row
                ' reaches the full 40.
                Dim vProcés As Integer = Int(mBPlong * vFila / DGV1.Rows.Count)
                ' Blocks are followed by a full dot strip and the result is cut back to mBPlong
                ' characters, so the text keeps a constant length: 15 blocks then 25 dots in the
                ' example above.
                ToolStripBarraProgrés.Text = Strings.Left(StrDup(vProcés, "█") & StrDup(mBPlong, "·"), mBPlong)
                ' The status text shows number, invoice date, entry date, party name and total of
                ' the row in progress. The Refresh after it repaints the strip, because the loop
                ' never yields to the message loop.
                ToolStripProcésEnCurs.Text = DGV1_Row.Cells("NúmFra").Value & "   " & DGV1_Row.Cells("DataFra").Value & "   " & DGV1_Row.Cells("DataAss").Value & "   " & DGV1_Row.Cells("CliProNom").Value & "   " & DGV1_Row.Cells("TotalFra").Value
                StatusStrip1.Refresh()

                'Cliproveidor
                Cmpt.Carregar(LaActual, DGV1_Row.Cells("CliProCompte").Value, Nothing)

                'Inicialització
                vData = DGV1_Row.Cells("DataFra").Value
                ' vData2, the entry date, dates the receivable, the schedules and their situation
                ' date. vData, the invoice date, only feeds the VAT register expedition date.
                vData2 = DGV1_Row.Cells("DataAss").Value
                ' The due date starts as the empty-date sentinel. It is replaced only when a
                ' schedule-producing option applies to this direction and the cell parses as a
                ' date. Without a replacement, the first line gets no C, V or W type, so no
                ' receivable or schedule is created for the row.
                vData3 = pbDataBuida
                If (optEmeses.Checked And (LaActual.OpcióVencimCobr Or LaActual.OpcióCarCli)) Or (optRebudes.Checked And LaActual.OpcióVencimPaga) Then
                    If IsDate(DGV1_Row.Cells("DataVencim").Value) Then vData3 = DGV1_Row.Cells("DataVencim").Value
                End If
                ' Concatenating with "" turns a null cell into an empty string, so an absent IBAN
                ' becomes "" and no payment form is set later.
                vIban = Trim(DGV1_Row.Cells("IBAN").Value & "")
                ' The invoice number is capped at 60 characters and the series at 10 before either
                ' is used for the control field, receivables or VAT records.
                vNumSerieFac = Strings.Left(Trim(DGV1_Row.Cells("NúmFra").Value) & "", 60)
                vSerie = Strings.Left(Trim(DGV1_Row.Cells("Sèrie").Value) & "", 10)
                ' Only issued invoices that have a series get a combined control document. Series
                ' "A" and number "123" give "A/123", again capped at 60. Received invoices and
                ' invoices without a series use the bare number. vDocument is the control value on
                ' every detail line and on both schedule types.
                If optEmeses.Checked And vSerie <> "" Then
                    vDocument = Strings.Left(Trim(vSerie) & "/" & vNumSerieFac, 60)
                Else
                    vDocument = vNumSerieFac
                End If
                ' The file total goes to the receivable, the effect and the schedule amounts in
                ' the file's own currency. Only the detail lines convert it by the exchange rate.
                vImportFra = DGV1_Row.Cells("TotalFra").Value

                ' The main counter-account (account, cost centre, amount) and the supplements
                ' (account, amount, cost centre) come from the slot-0 columns. Their amounts
                ' decide later whether those lines are written at all.
                v509 = Trim(DGV1_Row.Cells("VenComCompte0").Value) 'ver 1.100
                vCCost509 = Trim(DGV1_Row.Cells("CCost0").Value) 'ver 1.100
                vImport509 = DGV1_Row.Cells("VenComImport0").Value '20220124
                v477 = Trim(DGV1_Row.Cells("SuplertsCompte0").Value) '20220124
                v475 = DGV1_Row.Cells("SuplertsImport0").Value '20220124
                vCCost477 = Trim(DGV1_Row.Cells("SuplertsCCost0").Value) '20220124

                ' Rectification data is used only when chkRectificatives is checked and vRecTipus
                ' is non-empty. The register blocks below may rewrite vRecTipus itself.
                vRecTipus = Trim(DGV1_Row.Cells("RecTipus").Value & "") 'Apunts ver 1.100
                vRecData = Trim(DGV1_Row.Cells("RecData").Value & "") 'Apunts ver 1.100
                vRecSerie = Trim(DGV1_Row.Cells("RecSerie").Value & "") 'Apunts ver 1.100
                vRecNumDoc = Trim(DGV1_Row.Cells("RecNumFac").Value & "") 'Apunts ver 1.100
                vRecBase = DGV1_Row.Cells("RecBase").Value 'Apunts ver 1.100
                vRecImportIVA = DGV1_Row.Cells("RecImportIVA").Value 'Apunts ver 1.100

                ' Currency code and exchange rate for the conversion. A foreign amount is divided
                ' by vCanvi, so a rate of 1.2 turns 120 in currency into a book amount of 100.
                vDivMoneda = Trim(DGV1_Row.Cells("DivisaMoneda").Value & "")
                vCanvi = DGV1_Row.Cells("DivisaCanvi").Value

                'Inicialització taula d'IVA
                vIvComp1 = Trim(DGV1_Row.Cells("IvaCompte1").Value) : vIvComp2 = Trim(DGV1_Row.Cells("IvaCompte2").Value) : vIvComp3 = Trim(DGV1_Row.Cells("IvaCompte3").Value)
                vIvComp4 = Trim(DGV1_Row.Cells("IvaCompte4").Value) : vIvComp5 = Trim(DGV1_Row.Cells("IvaCompte5").Value) : vIvComp6 = Trim(DGV1_Row.Cells("IvaCompte6").Value)
                vIvComp7 = Trim(DGV1_Row.Cells("IvaCompte7").Value)

                vIvBase1 = DGV1_Row.Cells("Base1").Value : vIvBase2 = DGV1_Row.Cells("Base2").Value : vIvBase3 = DGV1_Row.Cells("Base3").Value
                vIvBase4 = DGV1_Row.Cells("Base4").Value : vIvBase5 = DGV1_Row.Cells("Base5").Value : vIvBase6 = DGV1_Row.Cells("Base6").Value
                vIvBase7 = DGV1_Row.Cells("Base7").Value

                vImpQuo1 = DGV1_Row.Cells("IvaQuota1").Value : vImpQuo2 = DGV1_Row.Cells("IvaQuota2").Value : vImpQuo3 = DGV1_Row.Cells("IvaQuota3").Value
                vImpQuo4 = DGV1_Row.Cells("IvaQuota4").Value : vImpQuo5 = DGV1_Row.Cells("IvaQuota5").Value : vImpQuo6 = DGV1_Row.Cells("IvaQuota6").Value
                vImpQuo7 = DGV1_Row.Cells("IvaQuota7").Value

                vIvPerc1 = DGV1_Row.Cells("IvaPerc1").Value : vIvPerc2 = DGV1_Row.Cells("IvaPerc2").Value : vIvPerc3 = DGV1_Row.Cells("IvaPerc3").Value
                vIvPerc4 = DGV1_Row.Cells("IvaPerc4").Value : vIvPerc5 = DGV1_Row.Cells("IvaPerc5").Value : vIvPerc6 = DGV1_Row.Cells("IvaPerc6").Value
                vIvPerc7 = DGV1_Row.Cells("IvaPerc7").Value

                '20220714: el percentatge de l'IVA amb els xml-v2.1 surt informat
                If vIvBase1 <> 0 And vImpQuo1 <> 0 And vIvPerc1 = 0 Then vIvPerc1 = Math.Round(vImpQuo1 * 100 / vIvBase1, 1)
                If vIvBase2 <> 0 And vImpQuo2 <> 0 And vIvPerc2 = 0 Then vIvPerc2 = Math.Round(vImpQuo2 * 100 / vIvBase2, 1)
                If vIvBase3 <> 0 And vImpQuo3 <> 0 And vIvPerc3 = 0 Then vIvPerc3 = Math.Round(vImpQuo3 * 100 / vIvBase3, 1)
                If vIvBase4 <> 0 And vImpQuo4 <> 0 And vIvPerc4 = 0 Then vIvPerc4 = Math.Round(vImpQuo4 * 100 / vIvBase4, 1)
                If vIvBase5 <> 0 And vImpQuo5 <> 0 And vIvPerc5 = 0 Then vIvPerc5 = Math.Round(vImpQuo5 * 100 / vIvBase5, 1)
                If vIvBase6 <> 0 And vImpQuo6 <> 0 And vIvPerc6 = 0 Then vIvPerc6 = Math.Round(vImpQuo6 * 100 / vIvBase6, 1)
                If vIvBase7 <> 0 And vImpQuo7 <> 0 And vIvPerc7 = 0 Then vIvPerc7 = Math.Round(vImpQuo7 * 100 / vIvBase7, 1)
                ' The operation key is copied unchanged onto every VAT register record created for
                ' this row, issued or received.
                vClaveOperacio = Trim(DGV1_Row.Cells("IvaClave").Value & "") 'ver 1.100

                StatusStrip1.Refresh()

                'Inicialització taula d'Equivalència de factures 'ver 1.100
                vEqQ1 = DGV1_Row.Cells("RecEqQuota1").Value : vEqQ2 = DGV1_Row.Cells("RecEqQuota2").Value : vEqQ3 = DGV1_Row.Cells("RecEqQuota3").Value
                vEqQ4 = DGV1_Row.Cells("RecEqQuota4").Value : vEqQ5 = DGV1_Row.Cells("RecEqQuota5").Value : vEqQ6 = DGV1_Row.Cells("RecEqQuota6").Value
                vEqQ7 = DGV1_Row.Cells("RecEqQuota7").Value : vCCompte = txtSeleccionaRecEqCompte.Text : vCImport = vEqQ1 + vEqQ2 + vEqQ3 + vEqQ4 + vEqQ5 + vEqQ6 + vEqQ7

                ' The discount account is likewise one form-level choice for all rows. Only the
                ' amount comes from the row's DescompteQuantitat cell.
                vDescomptQuant = CDbl(DGV1_Row.Cells("DescompteQuantitat").Value) : vDescomptCompte = txtSeleccionaDescompteCompte.Text

                'CAP ASSENTAMENT
                Cap.Buidar()
                Cap.ClsComptabilitat = LaActual
                Cap.BuscarNouAscNúmero(vDiari2s, False, Nothing) 'ver 1.100
                Cap.AscData = DGV1_Row.Cells("DataAss").Value : Cap.AscDiari = vDiari2s 'ver 1.100
                ' When the header fails, the whole row is skipped. Yes on the cancel prompt ends
                ' the loop. No moves on to the next row with no lines written for this one.
                If Not Cap.CrearNouAssentCap() Then
                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                Else
                    vC1 = vC1 + 1

                    'CLIENT/PROVEÏDOR
                    With Det
                        vC3 = 1
                        .Buidar()
                        .AsdIdCap = Cap.AscIdCap
                        .AsdLínia = vC3
                        ' The account code comes from Cmpt, loaded from the row's CliProCompte
                        ' cell at the start of the iteration.
                        .AsdCompte = Cmpt.ComCodi
                        .AsdCentreCost = ""
                        ' Issued invoices put the customer line on D and every other line of the
                        ' entry on H. Received invoices swap both, so the invoice total always
                        ' sits opposite the VAT, counter-account, supplement, surcharge and
                        ' discount lines.
                        .AsdDH = IIf(optEmeses.Checked, "D", "H")
                        .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                        .AsdControl = vDocument
                        ' Each detail line reloads its header into clsAssentCap before it is
                        ' saved. The call is repeated for every line because every line starts
                        ' from Buidar.
                        .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                        ' Foreign currency applies only when the company option, the form checkbox
                        ' and a non-EUR code all hold. The currency field then keeps the file
                        ' total and the book amount is total / vCanvi. Otherwise the currency
                        ' fields are zeroed and the total is posted as it stands.
                        If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                            .AsdIdDivisa = vDivMoneda
                            .AsdImportDivisa = DGV1_Row.Cells("TotalFra").Value
                            .AsdImport = DGV1_Row.Cells("TotalFra").Value / vCanvi
                        Else
                            .AsdIdDivisa = "" : .AsdImportDivisa = 0
                            .AsdImport = DGV1_Row.Cells("TotalFra").Value
                        End If
                        .AsdAuxiliar = 0
                        ' A type is assigned only when a real due date was found. With both
                        ' receivables and collection schedules enabled for issued invoices, the V
                        ' assignment runs after the C one and wins. A received invoice can only
                        ' get W.
                        If vData3 <> pbDataBuida Then
                            If optEmeses.Checked And LaActual.OpcióCarCli Then .AsdTipus = "C"
                            If optEmeses.Checked And LaActual.OpcióVencimCobr Then .AsdTipus = "V"
                            If optRebudes.Checked And LaActual.OpcióVencimPaga Then .AsdTipus = "W"
                        End If
                        .AsdVerificat = False
                    End With
                    ' When the customer line fails, its receivable or schedule is skipped too.
                    ' Answering No carries on with the remaining lines of the same entry.
                    If Not Det.CrearNouAssentDet(Nothing) Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                    Else
                        ' Runs only after a successful create, once per saved line. The same
                        ' pattern follows every line below, together with the vC2 increment.
                        Det.AcumularAssentament(1)
                        vC2 = vC2 + 1

                        ' Det still holds the customer line, so its AsdTipus and AsdIdDet choose
                        ' and link the follow-up record. An empty type creates nothing.
                        Select Case Det.AsdTipus
                            Case "C" 'Cartera
                                ' A new invoice object is built for each receivable so that the
                                ' effect can keep its own reference through ClsFactura.
                                CCF = New clsGwCCFactura
                                With CCF
                                    .Buidar()
                                    .FacSerie = vSerie
                                    .FacNúmero = vNumSerieFac
                                    ' The receivable invoice is dated with the entry date vData2,
                                    ' not the invoice date vData, and carries the file total.
                                    .FacData = vData2
                                    .FacClient = Cmpt.ComCodi
                                    .FacImportTotal = vImportFra
                                    .FacAsdIdDet = Det.AsdIdDet 'Par a poder lligar la factura-efecte amb el pagament-cobrament 'ES DIU CONTRA-ASSENTAMENT
                                    .ClsComptabilitat = LaActual
                                End With
                                ' The effect is created only after the invoice save succeeds,
                                ' because CarFactura takes CCF.FacId as it stands after
                                ' CrearNovaFactura.
                                If Not CCF.CrearNovaFactura(LaActual) Then
                                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                                Else
                                    CCE = New clsGwCCEfecte
                                    With CCE
                                        .Buidar()
                                        .ClsFactura = CCF
                                        .CarFactura = CCF.FacId
                                        ' Each receivable gets exactly one effect, numbered 1, for
                                        ' the full invoice total and the row's due date.
                                        .CarFacturaEfecte = 1
                                        .CarImport = vImportFra
                                        .CarVenciment = vData3
                                        ' Payment form GI is set only when an IBAN is present.
                                        ' Otherwise the field keeps the value Buidar left.
                                        If vIban <> "" Then .CarFormaPaga = "GI"
                                        .CarDataSituació = vData2
                                        ' The IBAN is split in two: the first 4 characters go to
                                        ' the prefix, and up to 20 characters from position 5 go
                                        ' to the bank account field. For a 24-character IBAN that
                                        ' takes the whole rest. An empty IBAN yields two empty
                                        ' strings.
                                        .CarCCBanc = Mid(vIban, 5, 20)
                                        .CarIbanPrefix = Strings.Left(vIban, 4)
                                        ' The receipt concept reads "Fra. " followed by
                                        ' series/number when there is a series, or the number
                                        ' alone otherwise, then the entry date in its default
                                        ' string form.
                                        If CCF.FacSerie = "" Then
                                            .CarConcepteDescriptiuRebut = "Fra. " & CCF.FacNúmero & " " & CCF.FacData
                                        Else
                                            .CarConcepteDescriptiuRebut = "Fra. " & CCF.FacSerie & "/" & CCF.FacNúmero & " " & CCF.FacData
                                        End If
                                        ' The concept is cut to 140 characters after it is built,
                                        ' so a long number or series shortens the trailing date
                                        ' first.
                                        .CarConcepteDescriptiuRebut = Strings.Left(.CarConcepteDescriptiuRebut, 140)
                                    End With
                                    ' A failed effect leaves the receivable invoice already saved.
                                    ' Yes on the prompt ends the loop directly.
                                    If Not CCE.CrearNouEfecte() Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                                End If
                            Case "V" 'Vencimients de cobrament
                                ' Collection schedules are created empty first. CrearNouRegistre
                                ' returns the new id, and 0 means failure. The fields are filled
                                ' only with a valid id, and Desar stores them.
                                VCo.Buidar()
                                VCo.VenCobId = VCo.CrearNouRegistre(LaActual)
                                If VCo.VenCobId = 0 Then
                                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                                Else
                                    With VCo
                                        .VenCobData = vData2
                                        .VenCobVenciment = vData3
                                        .VenCobClient = Cmpt.ComCodi
                                        .VenCobBanc = ""
                                        ' The schedule amount is the file total. Currency and bank
                                        ' are always blank here, even when the detail lines were
                                        ' posted in foreign currency.
                                        .VenCobImport = vImportFra
                                        .VenCobDivisa = ""
                                        .VenCobImportDivisa = 0 : .VenCobControl = vDocument
                                        .VenCobSituació = "" : .VenCobDataSituació = vData2
                                        .VenCobObservacions = "" : .VenCobAsdIdDet = Det.AsdIdDet
                                    End With
                                    If Not VCo.Desar(LaActual) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                                End If
                            ' Payment schedules for received invoices follow the same
                            ' create-then-fill-then-save order, with the supplier code taken from
                            ' Cmpt.
                            Case "W" 'Deute
                                VPa.Buidar()
                                VPa.VenPagId = VPa.CrearNouRegistre(LaActual)
                                If VPa.VenPagId = 0 Then
                                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                                Else
                                    With VPa
                                        .VenPagData = vData2
                                        .VenPagVenciment = vData3
                                        .VenPagProveidor = Cmpt.ComCodi
                                        .VenPagBanc = ""
                                        .VenPagImport = vImportFra
                                        .VenPagDivisa = ""
                                        .VenPagImportDivisa = 0 : .VenPagControl = vDocument
                                        .VenPagSituació = "" : .VenPagDataSituació = vData2
                                        .VenPagObservacions = "" : .VenPagAsdIdDet = Det.AsdIdDet
                                    End With
                                    If Not VPa.Desar(LaActual) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                                End If
                        End Select
                    End If

                    'CONTRAPARTIDA PRINCIPAL
                    If vImport509 <> 0 Then
                        vC3 = vC3 + 1
                        With Det
                            .Buidar()
                            CmptContrapartida.Carregar(LaActual, v509, Nothing)
                            .AsdIdCap = Cap.AscIdCap
                            .AsdLínia = vC3
                            .AsdCompte = CmptContrapartida.ComCodi
                            .AsdCentreCost = ""
                            If CmptContrapartida.ComCalCentreCost Then .AsdCentreCost = vCCost509
                            .AsdDH = IIf(optEmeses.Checked, "H", "D")
                            .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                            .AsdControl = vDocument
                            .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                            If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                .AsdIdDivisa = vDivMoneda
                                .AsdImportDivisa = vImport509
                                ' The same currency rule as the customer line, applied to the
                                ' counter-account amount: the file amount stays in the currency
                                ' field and the book amount is that amount / vCanvi.
                                .AsdImport = vImport509 / vCanvi
                            Else
                                .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                .AsdImport = vImport509
                            End If
                            .AsdAuxiliar = 0 : .AsdTipus = ""
                            .AsdVerificat = False
                        End With
                        If Not Det.CrearNouAssentDet(Nothing) Then
                            ' Here Yes only sets mCancelar, without Exit For. The check right
                            ' after the block leaves the loop, so the effect is the same.
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            Det.AcumularAssentament(1)
                            vC2 = vC2 + 1
                        End If
                    End If

                    If mCancelar Then Exit For

                    'Suplerts
                    If chkSuplerts.Checked Then
                        If v475 <> 0 Then
                            vC3 = vC3 + 1
                            With Det
                                .Buidar()
                                ' CmptContrapartida is reloaded here with the supplement account.
                                ' From this point, later cost-centre checks that read it see this
                                ' account rather than the main counter-account.
                                CmptContrapartida.Carregar(LaActual, v477, Nothing)
                                .AsdIdCap = Cap.AscIdCap
                                .AsdLínia = vC3
                                .AsdCompte = CmptContrapartida.ComCodi
                                .AsdCentreCost = ""
                                If CmptContrapartida.ComCalCentreCost Then .AsdCentreCost = vCCost477
                                .AsdDH = IIf(optEmeses.Checked, "H", "D")
                                .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                                .AsdControl = vDocument
                                .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                                If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                    .AsdIdDivisa = vDivMoneda
                                    .AsdImportDivisa = v475
                                    .AsdImport = v475 / vCanvi
                                Else
                                    .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                    .AsdImport = v475
                                End If
                                .AsdAuxiliar = 0 : .AsdTipus = ""
                                .AsdVerificat = False
                            End With
                            If Not Det.CrearNouAssentDet(Nothing) Then
                                If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                            Else
                                Det.AcumularAssentament(1)
                                vC2 = vC2 + 1
                            End If
                        End If
                    End If
                    If mCancelar Then Exit For

                    'IVA
                    '1
                    If vIvComp1 <> "" And vIvBase1 <> 0 Then
                        vC3 = vC3 + 1
                        With Det
                            .Buidar()
                            ' CmptCliProv is loaded with this slot's VAT account. The line itself
                            ' posts the quota, while the register record below keeps the base.
                            CmptCliProv.Carregar(LaActual, vIvComp1, Nothing)
                            .AsdIdCap = Cap.AscIdCap
                            .AsdLínia = vC3
                            .AsdCompte = CmptCliProv.ComCodi
                            .AsdCentreCost = ""
                            .AsdDH = IIf(optEmeses.Checked, "H", "D")
                            .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                            .AsdControl = vDocument
                            .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                            If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                .AsdIdDivisa = vDivMoneda
                                .AsdImportDivisa = vImpQuo1
                                ' The quota is converted with the same rate as the other lines, so
                                ' the VAT lines and the customer line stay in the same currency
                                ' basis.
                                .AsdImport = vImpQuo1 / vCanvi
                            Else
                                .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                .AsdImport = vImpQuo1
                            End If
                            .AsdAuxiliar = 0 : .AsdTipus = ""
                            ' The register type follows the direction and needs the company VAT
                            ' option: R for issued, S for received. Without the option the line is
                            ' posted with no register record.
                            If optEmeses.Checked And LaActual.OpcióIva Then .AsdTipus = "R"
                            If optRebudes.Checked And LaActual.OpcióIva Then .AsdTipus = "S"
                            .AsdVerificat = False
                        End With
                        If Not Det.CrearNouAssentDet(Nothing) Then
                            ' From here to the end of the equivalence block, Yes only sets
                            ' mCancelar. The remaining VAT slots and the surcharge line of this
                            ' row are still written before the flag is checked.
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            Det.AcumularAssentament(1)
                            vC2 = vC2 + 1
                            Select Case Det.AsdTipus
                                Case "R"
                                    With IVRep
                                        .Buidar()
                                        ' The register record is created first to get an id. An id
                                        ' of 0 skips the record without any prompt. The record
                                        ' number is looked up only once a valid id exists.
                                        .IvRId = .CrearNouRegistre(LaActual)
                                        If .IvRId <> 0 Then
                                            .BuscarNouIvRNúmero()
                                            ' The party name is capped at 40 characters and the
                                            ' NIF at 15. Both come straight from the grid, not
                                            ' from the loaded account.
                                            .IvRAsdIdDet = Det.AsdIdDet : .IvRNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvRNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvRSerieFactura = vSerie
                                            .IvRDocument = vNumSerieFac
                                            ' The register keeps this slot's base and percentage,
                                            ' which ties each record to exactly one VAT line
                                            ' through IvRAsdIdDet.
                                            .IvRBase = vIvBase1
                                            .IvRPercent = vIvPerc1
                                            ' IvRResum is "1" on every record written here, and
                                            ' the expedition date is the invoice date, not the
                                            ' entry date.
                                            .IvRResum = "1" : .IvRClaveOper = vClaveOperacio : .IvRDataExpedicióFactura = vData
                                            If vRecEquiv = 2 Then .IvRRecEquiv = True
                                            ' Rectification data is added only when the form
                                            ' allows it and the row has a type. The record is then
                                            ' marked with type R.
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvRTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvRRectTipus = Strings.Left(vRecTipus, 1)
                                                ' The rectified reference is series/document, for
                                                ' example "B/45", or just the document when there is
                                                ' no series, capped at 60 characters.
                                                If vRecSerie <> "" Then
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvRRectDataExpedFactura = vRecData
                                                ' Only substitution rectifications, those starting
                                                ' with S, carry the rectified base, quota and
                                                ' surcharge. Other types leave those fields as
                                                ' Buidar set them.
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvRRectBaseRectificada = vRecBase
                                                    .IvRRectQuotaRectificada = vRecImportIVA
                                                    .IvRRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            ' A failed register save only sets mCancelar. Leaving
                                            ' the loop waits for the check after the surcharge
                                            ' line.
                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                                ' The received-VAT record follows the issued one with two
                                ' differences visible here: it has no series field, so IvSDocument
                                ' holds the bare number, and it has no surcharge flag.
                                Case "S"
                                    With IVSup
                                        .Buidar()
                                        .IvSId = .CrearNouRegistre(LaActual)
                                        If .IvSId <> 0 Then
                                            .BuscarNouIvSNúmero()
                                            .IvSAsdIdDet = Det.AsdIdDet : .IvSNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvSNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvSDocument = vNumSerieFac
                                            .IvSBase = vIvBase1
                                            .IvSPercent = vIvPerc1
                                            .IvSResum = "1" : .IvSClaveOper = vClaveOperacio : .IvSDataExpedicióFactura = vData
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvSTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvSRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvSRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvSRectBaseRectificada = vRecBase
                                                    .IvSRectQuotaRectificada = vRecImportIVA
                                                    .IvSRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                            End Select
                        End If
                    End If
                    '2
                    If vIvComp2 <> "" And vIvBase2 <> 0 Then
                        vC3 = vC3 + 1
                        With Det
                            .Buidar()
                            CmptCliProv.Carregar(LaActual, vIvComp2, Nothing)
                            .AsdIdCap = Cap.AscIdCap
                            .AsdLínia = vC3
                            .AsdCompte = CmptCliProv.ComCodi
                            .AsdCentreCost = ""
                            .AsdDH = IIf(optEmeses.Checked, "H", "D")
                            .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                            .AsdControl = vDocument
                            .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                            If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                .AsdIdDivisa = vDivMoneda
                                .AsdImportDivisa = vImpQuo2
                                .AsdImport = vImpQuo2 / vCanvi
                            Else
                                .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                .AsdImport = vImpQuo2
                            End If
                            .AsdAuxiliar = 0 : .AsdTipus = ""
                            If optEmeses.Checked And LaActual.OpcióIva Then .AsdTipus = "R"
                            If optRebudes.Checked And LaActual.OpcióIva Then .AsdTipus = "S"
                            .AsdVerificat = False
                        End With
                        If Not Det.CrearNouAssentDet(Nothing) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            Det.AcumularAssentament(1)
                            vC2 = vC2 + 1
                            Select Case Det.AsdTipus
                                Case "R"
                                    With IVRep
                                        .Buidar()
                                        .IvRId = .CrearNouRegistre(LaActual)
                                        If .IvRId <> 0 Then
                                            .BuscarNouIvRNúmero()
                                            .IvRAsdIdDet = Det.AsdIdDet : .IvRNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvRNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvRSerieFactura = vSerie
                                            .IvRDocument = vNumSerieFac
                                            ' Slot 2's own base and percentage go to its own
                                            ' register record. Each non-empty slot yields one line
                                            ' and one record.
                                            .IvRBase = vIvBase2
                                            .IvRPercent = vIvPerc2
                                            .IvRResum = "1" : .IvRClaveOper = vClaveOperacio : .IvRDataExpedicióFactura = vData
                                            If vRecEquiv = 2 Then .IvRRecEquiv = True
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvRTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvRRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvRRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvRRectBaseRectificada = vRecBase
                                                    .IvRRectQuotaRectificada = vRecImportIVA
                                                    .IvRRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                                Case "S"
                                    With IVSup
                                        .Buidar()
                                        .IvSId = .CrearNouRegistre(LaActual)
                                        If .IvSId <> 0 Then
                                            .BuscarNouIvSNúmero()
                                            .IvSAsdIdDet = Det.AsdIdDet : .IvSNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvSNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvSDocument = vNumSerieFac
                                            .IvSBase = vIvBase2
                                            .IvSPercent = vIvPerc2
                                            .IvSResum = "1" : .IvSClaveOper = vClaveOperacio : .IvSDataExpedicióFactura = vData
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvSTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvSRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvSRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvSRectBaseRectificada = vRecBase
                                                    .IvSRectQuotaRectificada = vRecImportIVA
                                                    .IvSRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                            End Select
                        End If
                    End If
                    '3
                    If vIvComp3 <> "" And vIvBase3 <> 0 Then
                        vC3 = vC3 + 1
                        With Det
                            .Buidar()
                            CmptCliProv.Carregar(LaActual, vIvComp3, Nothing)
                            ' The detail line links to the same header through AscIdCap, whichever
                            ' slots before it were skipped.
                            .AsdIdCap = Cap.AscIdCap
                            .AsdLínia = vC3
                            .AsdCompte = CmptCliProv.ComCodi
                            .AsdCentreCost = ""
                            .AsdDH = IIf(optEmeses.Checked, "H", "D")
                            .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                            .AsdControl = vDocument
                            .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                            If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                .AsdIdDivisa = vDivMoneda
                                .AsdImportDivisa = vImpQuo3
                                .AsdImport = vImpQuo3 / vCanvi
                            Else
                                .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                .AsdImport = vImpQuo3
                            End If
                            .AsdAuxiliar = 0 : .AsdTipus = ""
                            If optEmeses.Checked And LaActual.OpcióIva Then .AsdTipus = "R"
                            If optRebudes.Checked And LaActual.OpcióIva Then .AsdTipus = "S"
                            .AsdVerificat = False
                        End With
                        If Not Det.CrearNouAssentDet(Nothing) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            Det.AcumularAssentament(1)
                            vC2 = vC2 + 1
                            Select Case Det.AsdTipus
                                Case "R"
                                    With IVRep
                                        .Buidar()
                                        .IvRId = .CrearNouRegistre(LaActual)
                                        If .IvRId <> 0 Then
                                            .BuscarNouIvRNúmero()
                                            .IvRAsdIdDet = Det.AsdIdDet : .IvRNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvRNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvRSerieFactura = vSerie
                                            .IvRDocument = vNumSerieFac
                                            .IvRBase = vIvBase3
                                            .IvRPercent = vIvPerc3
                                            .IvRResum = "1" : .IvRClaveOper = vClaveOperacio : .IvRDataExpedicióFactura = vData
                                            If vRecEquiv = 2 Then .IvRRecEquiv = True
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvRTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvRRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvRRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvRRectBaseRectificada = vRecBase
                                                    .IvRRectQuotaRectificada = vRecImportIVA
                                                    .IvRRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                                Case "S"
                                    With IVSup
                                        .Buidar()
                                        .IvSId = .CrearNouRegistre(LaActual)
                                        If .IvSId <> 0 Then
                                            .BuscarNouIvSNúmero()
                                            .IvSAsdIdDet = Det.AsdIdDet : .IvSNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvSNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvSDocument = vNumSerieFac
                                            .IvSBase = vIvBase3
                                            .IvSPercent = vIvPerc3
                                            .IvSResum = "1" : .IvSClaveOper = vClaveOperacio : .IvSDataExpedicióFactura = vData
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvSTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvSRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvSRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvSRectBaseRectificada = vRecBase
                                                    .IvSRectQuotaRectificada = vRecImportIVA
                                                    .IvSRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                            End Select
                        End If
                    End If
                    '4
                    If vIvComp4 <> "" And vIvBase4 <> 0 Then
                        vC3 = vC3 + 1
                        With Det
                            .Buidar()
                            CmptCliProv.Carregar(LaActual, vIvComp4, Nothing)
                            .AsdIdCap = Cap.AscIdCap
                            .AsdLínia = vC3
                            .AsdCompte = CmptCliProv.ComCodi
                            .AsdCentreCost = ""
                            .AsdDH = IIf(optEmeses.Checked, "H", "D")
                            .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                            .AsdControl = vDocument
                            .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                            If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                .AsdIdDivisa = vDivMoneda
                                .AsdImportDivisa = vImpQuo4
                                .AsdImport = vImpQuo4 / vCanvi
                            Else
                                .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                .AsdImport = vImpQuo4
                            End If
                            .AsdAuxiliar = 0 : .AsdTipus = ""
                            If optEmeses.Checked And LaActual.OpcióIva Then .AsdTipus = "R"
                            If optRebudes.Checked And LaActual.OpcióIva Then .AsdTipus = "S"
                            .AsdVerificat = False
                        End With
                        If Not Det.CrearNouAssentDet(Nothing) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            Det.AcumularAssentament(1)
                            vC2 = vC2 + 1
                            Select Case Det.AsdTipus
                                Case "R"
                                    With IVRep
                                        .Buidar()
                                        .IvRId = .CrearNouRegistre(LaActual)
                                        If .IvRId <> 0 Then
                                            .BuscarNouIvRNúmero()
                                            .IvRAsdIdDet = Det.AsdIdDet : .IvRNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvRNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvRSerieFactura = vSerie
                                            .IvRDocument = vNumSerieFac
                                            .IvRBase = vIvBase4
                                            .IvRPercent = vIvPerc4
                                            .IvRResum = "1" : .IvRClaveOper = vClaveOperacio : .IvRDataExpedicióFactura = vData
                                            If vRecEquiv = 2 Then .IvRRecEquiv = True
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvRTipusFactura = "R"
                                                ' For rectifying invoices, vRecTipus has usually
                                                ' been mapped already by an earlier slot, so only
                                                ' the first slot that reaches this mapping changes
                                                ' it.
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvRRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvRRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvRRectBaseRectificada = vRecBase
                                                    .IvRRectQuotaRectificada = vRecImportIVA
                                                    .IvRRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                                Case "S"
                                    With IVSup
                                        .Buidar()
                                        .IvSId = .CrearNouRegistre(LaActual)
                                        If .IvSId <> 0 Then
                                            .BuscarNouIvSNúmero()
                                            .IvSAsdIdDet = Det.AsdIdDet : .IvSNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvSNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvSDocument = vNumSerieFac
                                            .IvSBase = vIvBase4
                                            .IvSPercent = vIvPerc4
                                            .IvSResum = "1" : .IvSClaveOper = vClaveOperacio : .IvSDataExpedicióFactura = vData
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvSTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvSRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvSRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvSRectBaseRectificada = vRecBase
                                                    .IvSRectQuotaRectificada = vRecImportIVA
                                                    .IvSRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                            End Select
                        End If
                    End If
                    '5
                    If vIvComp5 <> "" And vIvBase5 <> 0 Then
                        vC3 = vC3 + 1
                        With Det
                            .Buidar()
                            CmptCliProv.Carregar(LaActual, vIvComp5, Nothing)
                            .AsdIdCap = Cap.AscIdCap
                            .AsdLínia = vC3
                            .AsdCompte = CmptCliProv.ComCodi
                            .AsdCentreCost = ""
                            .AsdDH = IIf(optEmeses.Checked, "H", "D")
                            .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                            .AsdControl = vDocument
                            .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                            ' The currency test is repeated per slot but gives the same result for
                            ' the whole row, since it depends only on row and form values.
                            If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                .AsdIdDivisa = vDivMoneda
                                .AsdImportDivisa = vImpQuo5
                                .AsdImport = vImpQuo5 / vCanvi
                            Else
                                .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                .AsdImport = vImpQuo5
                            End If
                            .AsdAuxiliar = 0 : .AsdTipus = ""
                            If optEmeses.Checked And LaActual.OpcióIva Then .AsdTipus = "R"
                            If optRebudes.Checked And LaActual.OpcióIva Then .AsdTipus = "S"
                            .AsdVerificat = False
                        End With
                        If Not Det.CrearNouAssentDet(Nothing) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            Det.AcumularAssentament(1)
                            vC2 = vC2 + 1
                            Select Case Det.AsdTipus
                                Case "R"
                                    With IVRep
                                        .Buidar()
                                        .IvRId = .CrearNouRegistre(LaActual)
                                        If .IvRId <> 0 Then
                                            .BuscarNouIvRNúmero()
                                            .IvRAsdIdDet = Det.AsdIdDet : .IvRNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvRNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvRSerieFactura = vSerie
                                            .IvRDocument = vNumSerieFac
                                            .IvRBase = vIvBase5
                                            .IvRPercent = vIvPerc5
                                            .IvRResum = "1" : .IvRClaveOper = vClaveOperacio : .IvRDataExpedicióFactura = vData
                                            If vRecEquiv = 2 Then .IvRRecEquiv = True
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvRTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvRRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvRRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvRRectBaseRectificada = vRecBase
                                                    .IvRRectQuotaRectificada = vRecImportIVA
                                                    .IvRRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                                Case "S"
                                    With IVSup
                                        .Buidar()
                                        .IvSId = .CrearNouRegistre(LaActual)
                                        If .IvSId <> 0 Then
                                            .BuscarNouIvSNúmero()
                                            .IvSAsdIdDet = Det.AsdIdDet : .IvSNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvSNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvSDocument = vNumSerieFac
                                            .IvSBase = vIvBase5
                                            .IvSPercent = vIvPerc5
                                            .IvSResum = "1" : .IvSClaveOper = vClaveOperacio : .IvSDataExpedicióFactura = vData
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvSTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvSRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvSRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvSRectBaseRectificada = vRecBase
                                                    .IvSRectQuotaRectificada = vRecImportIVA
                                                    .IvSRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                            End Select
                        End If
                    End If
                    '6
                    If vIvComp6 <> "" And vIvBase6 <> 0 Then
                        vC3 = vC3 + 1
                        With Det
                            .Buidar()
                            CmptCliProv.Carregar(LaActual, vIvComp6, Nothing)
                            .AsdIdCap = Cap.AscIdCap
                            .AsdLínia = vC3
                            .AsdCompte = CmptCliProv.ComCodi
                            .AsdCentreCost = ""
                            .AsdDH = IIf(optEmeses.Checked, "H", "D")
                            .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                            .AsdControl = vDocument
                            .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                            If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                .AsdIdDivisa = vDivMoneda
                                .AsdImportDivisa = vImpQuo6
                                .AsdImport = vImpQuo6 / vCanvi
                            Else
                                .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                .AsdImport = vImpQuo6
                            End If
                            .AsdAuxiliar = 0 : .AsdTipus = ""
                            If optEmeses.Checked And LaActual.OpcióIva Then .AsdTipus = "R"
                            If optRebudes.Checked And LaActual.OpcióIva Then .AsdTipus = "S"
                            .AsdVerificat = False
                        End With
                        If Not Det.CrearNouAssentDet(Nothing) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            Det.AcumularAssentament(1)
                            vC2 = vC2 + 1
                            Select Case Det.AsdTipus
                                Case "R"
                                    With IVRep
                                        .Buidar()
                                        .IvRId = .CrearNouRegistre(LaActual)
                                        If .IvRId <> 0 Then
                                            .BuscarNouIvRNúmero()
                                            .IvRAsdIdDet = Det.AsdIdDet : .IvRNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvRNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvRSerieFactura = vSerie
                                            .IvRDocument = vNumSerieFac
                                            ' The base and percentage of slot 6 go to the record.
                                            ' The percentage may have been rebuilt from quota/base
                                            ' near the top of the iteration.
                                            .IvRBase = vIvBase6
                                            .IvRPercent = vIvPerc6
                                            .IvRResum = "1" : .IvRClaveOper = vClaveOperacio : .IvRDataExpedicióFactura = vData
                                            If vRecEquiv = 2 Then .IvRRecEquiv = True
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvRTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvRRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvRRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvRRectBaseRectificada = vRecBase
                                                    .IvRRectQuotaRectificada = vRecImportIVA
                                                    .IvRRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                                Case "S"
                                    With IVSup
                                        .Buidar()
                                        .IvSId = .CrearNouRegistre(LaActual)
                                        If .IvSId <> 0 Then
                                            .BuscarNouIvSNúmero()
                                            .IvSAsdIdDet = Det.AsdIdDet : .IvSNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvSNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvSDocument = vNumSerieFac
                                            .IvSBase = vIvBase6
                                            .IvSPercent = vIvPerc6
                                            .IvSResum = "1" : .IvSClaveOper = vClaveOperacio : .IvSDataExpedicióFactura = vData
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvSTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvSRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvSRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvSRectBaseRectificada = vRecBase
                                                    .IvSRectQuotaRectificada = vRecImportIVA
                                                    .IvSRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                            End Select
                        End If
                    End If
                    '7
                    If vIvComp7 <> "" And vIvBase7 <> 0 Then
                        vC3 = vC3 + 1
                        With Det
                            .Buidar()
                            CmptCliProv.Carregar(LaActual, vIvComp7, Nothing)
                            .AsdIdCap = Cap.AscIdCap
                            .AsdLínia = vC3
                            .AsdCompte = CmptCliProv.ComCodi
                            .AsdCentreCost = ""
                            .AsdDH = IIf(optEmeses.Checked, "H", "D")
                            .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                            .AsdControl = vDocument
                            .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                            If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                .AsdIdDivisa = vDivMoneda
                                .AsdImportDivisa = vImpQuo7
                                .AsdImport = vImpQuo7 / vCanvi
                            Else
                                .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                .AsdImport = vImpQuo7
                            End If
                            .AsdAuxiliar = 0 : .AsdTipus = ""
                            If optEmeses.Checked And LaActual.OpcióIva Then .AsdTipus = "R"
                            If optRebudes.Checked And LaActual.OpcióIva Then .AsdTipus = "S"
                            .AsdVerificat = False
                        End With
                        If Not Det.CrearNouAssentDet(Nothing) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            Det.AcumularAssentament(1)
                            vC2 = vC2 + 1
                            Select Case Det.AsdTipus
                                Case "R"
                                    With IVRep
                                        .Buidar()
                                        .IvRId = .CrearNouRegistre(LaActual)
                                        If .IvRId <> 0 Then
                                            .BuscarNouIvRNúmero()
                                            .IvRAsdIdDet = Det.AsdIdDet : .IvRNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvRNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvRSerieFactura = vSerie
                                            .IvRDocument = vNumSerieFac
                                            .IvRBase = vIvBase7
                                            .IvRPercent = vIvPerc7
                                            .IvRResum = "1" : .IvRClaveOper = vClaveOperacio : .IvRDataExpedicióFactura = vData
                                            If vRecEquiv = 2 Then .IvRRecEquiv = True
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvRTipusFactura = "R"
                                                ' This is the last place the D-to-I mapping can
                                                ' apply to this row's rectification type.
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvRRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvRRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvRRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvRRectBaseRectificada = vRecBase
                                                    .IvRRectQuotaRectificada = vRecImportIVA
                                                    .IvRRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                                Case "S"
                                    With IVSup
                                        .Buidar()
                                        .IvSId = .CrearNouRegistre(LaActual)
                                        If .IvSId <> 0 Then
                                            .BuscarNouIvSNúmero()
                                            .IvSAsdIdDet = Det.AsdIdDet : .IvSNom = Strings.Left(DGV1_Row.Cells("CliProNom").Value & "", 40)
                                            .IvSNif = Strings.Left(DGV1_Row.Cells("CliProNif").Value & "", 15)
                                            .IvSDocument = vNumSerieFac
                                            .IvSBase = vIvBase7
                                            .IvSPercent = vIvPerc7
                                            .IvSResum = "1" : .IvSClaveOper = vClaveOperacio : .IvSDataExpedicióFactura = vData
                                            If chkRectificatives.Checked And vRecTipus <> "" Then 'Apunts ver 1.100
                                                .IvSTipusFactura = "R"
                                                If Strings.Left(vRecTipus, 1) = "D" Then vRecTipus = "I" 'per a compatibilitat amb factures del tipus "DA5", les comprova el gestor del document
                                                .IvSRectTipus = Strings.Left(vRecTipus, 1)
                                                If vRecSerie <> "" Then
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecSerie & "/" & vRecNumDoc, 60)
                                                Else
                                                    .IvSRectNumSerieFactura = Strings.Left(vRecNumDoc & "", 60)
                                                End If

                                                .IvSRectDataExpedFactura = vRecData
                                                If Strings.Left(vRecTipus, 1) = "S" Then 'per a rectificació per substitció
                                                    .IvSRectBaseRectificada = vRecBase
                                                    .IvSRectQuotaRectificada = vRecImportIVA
                                                    .IvSRectQuotaRecarRectificada = vRectQuotaRecarRectificada 'sense desenvolupar a la versió 1.100
                                                End If
                                            End If

                                            If Not .Desar(LaActual, Nothing) Then If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                                        End If
                                    End With
                            End Select
                        End If
                    End If

                    'LINIA DE FRA D'EQUIVALENCIA 'ver 1.100
                    If vCCompte <> "" And vCImport <> 0 Then
                        vC3 = vC3 + 1
                        With Det
                            .Buidar()
                            .AsdIdCap = Cap.AscIdCap
                            .AsdLínia = vC3
                            .AsdCompte = vCCompte
                            .AsdCentreCost = ""
                            ' The cost-centre test reads CmptContrapartida as last loaded: the
                            ' supplement account if that line ran this row, otherwise the main
                            ' counter-account from this or an earlier row. The cost centre
                            ' attached is always the main counter-account's.
                            If CmptContrapartida.ComCalCentreCost Then .AsdCentreCost = vCCost509
                            .AsdDH = IIf(optEmeses.Checked, "H", "D")
                            .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                            .AsdControl = vDocument
                            .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                            If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                .AsdIdDivisa = vDivMoneda
                                ' The surcharge total is converted by the same rate as the quotas
                                ' it was summed from.
                                .AsdImportDivisa = vCImport
                                .AsdImport = vCImport / vCanvi
                            Else
                                .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                .AsdImport = vCImport
                            End If
                            .AsdAuxiliar = 0 : .AsdTipus = ""
                            .AsdVerificat = False
                        End With
                        If Not Det.CrearNouAssentDet(Nothing) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            Det.AcumularAssentament(1)
                            vC2 = vC2 + 1
                        End If
                    End If
                    ' This is the first exit point after the VAT section, so a cancellation chosen
                    ' in any VAT slot or on the surcharge line takes effect here.
                    If mCancelar Then Exit For

                    'DESCOMPTE O RETENCIÓ ###### ver 1.000
                    If vDescomptCompte <> "" And vDescomptQuant <> 0 Then
                        vC3 = vC3 + 1
                        With Det
                            .Buidar()
                            .AsdIdCap = Cap.AscIdCap
                            .AsdLínia = vC3
                            ' As with the surcharge line, the discount account code is used as
                            ' typed, without being loaded through clsGwCompte.
                            .AsdCompte = vDescomptCompte
                            .AsdCentreCost = ""
                            ' Attaching the cost centre uses the same CmptContrapartida test as
                            ' the surcharge line.
                            If CmptContrapartida.ComCalCentreCost Then .AsdCentreCost = vCCost509
                            .AsdDH = IIf(optEmeses.Checked, "H", "D")
                            .AsdDescripció = Trim(DGV1_Row.Cells("Descripció").Value)
                            .AsdControl = vDocument
                            .clsAssentCap.Carregar(Cap.ClsComptabilitat, Cap.AscIdCap, Nothing)
                            If LaActual.OpcióDivisa And chkDivisa.Checked And vDivMoneda <> "EUR" Then
                                .AsdIdDivisa = vDivMoneda
                                .AsdImportDivisa = vDescomptQuant
                                ' The discount amount follows the row's currency rule: file amount
                                ' in the currency field and book amount divided by vCanvi.
                                .AsdImport = vDescomptQuant / vCanvi
                            Else
                                .AsdIdDivisa = "" : .AsdImportDivisa = 0
                                .AsdImport = vDescomptQuant
                            End If
                            .AsdAuxiliar = 0 : .AsdTipus = ""
                            .AsdVerificat = False
                        End With
                        If Not Det.CrearNouAssentDet(Nothing) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            Det.AcumularAssentament(1)
                            vC2 = vC2 + 1
                        End If
                    End If
                    If mCancelar Then Exit For

                    If mCancelar Then Exit For
                End If
            Next
            ' The cursor is restored once the loop ends, whether it ran to completion or left
            ' through Exit For.
            Cursor = Cursors.Default

            ' The closing message only tells cancellation from completion. Rows skipped after a
            ' failed step with No answered still end in the completion message.
            If mCancelar Then
                MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
            Else
                MsgBox(Trad(201, "Procés finalitzat", False), MsgBoxStyle.OkOnly)
            End If
            ' The button is hidden after every run, whether completed or cancelled. The Catch
            ' hides it too, so a failed run also leaves it hidden.
            btnGenerarAssentaments.Visible = False
        Catch ex As Exception
            ' On any exception the cursor is restored and the message shown. Entries and records
            ' saved before the error remain.
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            btnGenerarAssentaments.Visible = False
        End Try
    End Sub
#End Region

End Class
