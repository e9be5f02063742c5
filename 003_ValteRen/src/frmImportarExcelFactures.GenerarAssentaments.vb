' Turns each row of the DGV1 grid into an accounting entry. For each row the handler creates a
' header, then a customer or supplier line, up to three sale or purchase lines, an optional
' supplement line and up to three tax lines. Each line is created only after the header, because
' it carries AscIdCap. Receivable, payable, receipt and tax-register records hang off the line
' that produced them, so each is written only after that line exists and has an AsdIdDet. The
' optEmeses/optRebudes choice decides the debit/credit sides and the record types. The mCancelar
' field ends the row loop whenever the user chooses to stop after a failed write.
Partial Public Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

#Region "Variables Globals Formulari"


#End Region

#Region "<<btnGenerarAssentaments>>"
    ''' <summary>
    ''' Runs the whole import on the UI thread. Failed writes ask the user whether to cancel, and
    ''' any exception is caught at the end. The button is hidden after a finished, cancelled or
    ''' failed run, but not when the handler exits early because the grid is empty or the duplicate
    ''' warning is declined.
    ''' </summary>
    Private Sub btnGenerarAssentaments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerarAssentaments.Click
        Try
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure
            ' The progress text starts as mBPlong dots. Inside the loop, leading dots are replaced
            ' by block characters as rows are processed.
            ToolStripBarraProgrés.Text = StrDup(mBPlong, "·")
            ToolStripBarraProgrés.Visible = True
            ' An empty grid exits before any object is built or any record is written, leaving the
            ' dotted progress bar visible.
            If DGV1.Rows.Count = 0 Then Exit Sub

            ' These objects are created once and reused for every row and line, so each is reset
            ' with Buidar before being filled. lFactura and lEfecte are instead created new for
            ' each receivable.
            Dim lAsentament As New clsGwAssentCap
            Dim lAssentamentDetall As New clsGwAssentDet
            Dim lIvaRep As New clsGwIvaRep
            Dim lIvaSup As New clsGwIvaSup
            Dim lEfecte As clsGwCCEfecte
            Dim lFactura As clsGwCCFactura
            Dim lVenCobr As New clsGwVencimCobr
            Dim lVenPaga As New clsGwVencimPaga
            Dim lClient As New clsGwCompte
            Dim lProveïdor As New clsGwCompte
            Dim lIvaCompte As New clsGwCompte
            Dim lCentreCost As New clsGwCentreCost

            Dim lData As Date
            Dim lDataEdicio As Date
            Dim lDataVencim As Date
            Dim lIban As String = ""
            Dim lTotal As Double

            Dim lNumFra As String
            Dim lSerieFra As String
            Dim lDocument As String
            Dim lRefDocument As String
            Dim lComentari As String
            Dim lProjecte As String
            Dim Lpart As String
            ' The three-slot arrays (indices 0 to 2) hold the grid columns suffixed 0, 1 and 2.
            ' The loops below always walk indices 0 through 2.
            Dim lVenComCta(2) As String
            Dim lVenComImport(2) As Double
            Dim lCCost(2) As String
            Dim lIvaCta(2) As String
            Dim lIvaBase(2) As Double
            Dim lIvaQuota(2) As Double
            Dim lIvaPerc(2) As Single
            Dim lIvaClaveOperacion As String
            Dim lSuplertsCta As String
            Dim lSuplertsImport As Double
            Dim lSuplertsCcost As String
            Dim lRecTipus As String
            Dim lRecData As Date
            Dim lRecSerie As String
            Dim lRecNumFac As String
            Dim lRecBase As Double
            Dim lRecQuota As Double
            Dim lRecImpRecEq As String
            Dim lDivisaMoneda As String
            Dim lDivisaCanvi As Double
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim lPercent As Integer
            Dim lFila As DataGridViewRow
            Dim lAsentamentsCreats As Integer = 0
            Dim lLiniesCreades As Integer = 0
            Dim lLínia As Integer

            ' The journal code is the trimmed first two characters of the combo text, so a
            ' selected text of "01 Sales" gives "01". Every header in this run uses that code.
            Dim lStrDiari As String = Trim(Microsoft.VisualBasic.Left(comboDiaris.Text, 2))

            ' Any nonzero value of the form field mFacturaDuplicada makes the user confirm before
            ' anything is written. Answering No leaves the handler with nothing created.
            If mFacturaDuplicada <> 0 Then
                Dim lLis As String = ""
                lLis = Trad("Hi ha/n assentament/s similars entrats, possible duplicat.{ES}Hay asientos similares entrados, posible duplicidad", "", False) & fCR(1)
                lLis = lLis & "Continuar?"
                If MsgBox(lLis, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If

            ' Resetting the flag keeps a cancellation from an earlier run from stopping this one.
            ' Every failure path below sets it before leaving the row loop.
            mCancelar = False
            Me.Cursor = Cursors.WaitCursor

            lAsentament.Buidar()
            j = 0
            For Each lFila In DGV1.Rows
                j = j + 1
                ' Integer progress in blocks. With mBPlong = 20 and 50 rows, row 10 gives Int(200
                ' / 50) = 4, so the text becomes 4 blocks followed by 16 dots after cutting to
                ' mBPlong characters.
                lPercent = Int((mBPlong * j) / DGV1.Rows.Count)
                ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(lPercent, "█") & StrDup(mBPlong, "·"), mBPlong)
                ToolStripProcésEnCurs.Text = lFila.Cells("NúmFra").Value & "   " & lFila.Cells("DataFra").Value & "   " & lFila.Cells("DataAss").Value & "   " & lFila.Cells("CliProNom").Value & "   " & lFila.Cells("TotalFra").Value
                ' The loop never yields to the message pump, so the status strip is repainted
                ' explicitly to show the current row.
                StatusStrip1.Refresh()

                ' The account in CliProCompte is loaded into lClient for both directions. For
                ' received invoices it is the supplier, and it is also used as the supplier on
                ' payables.
                lClient.Carregar(LaActual, lFila.Cells("CliProCompte").Value, Nothing)

                lData = lFila.Cells("DataFra").Value
                lDataEdicio = lFila.Cells("DataAss").Value
                ' pbDataBuida marks "no due date". The value is replaced only when the matching
                ' option is enabled and the cell holds a valid date, and it later decides whether
                ' the first line gets a receivable or payable type.
                lDataVencim = pbDataBuida
                ' And binds tighter than Or, so this reads as (emitted and (VencimCobr or CarCli))
                ' or (received and VencimPaga).
                If optEmeses.Checked And (LaActual.OpcióVencimCobr Or LaActual.OpcióCarCli) Or
                   optRebudes.Checked And LaActual.OpcióVencimPaga Then
                    If IsDate(lFila.Cells("DataVencim").Value) Then
                        lDataVencim = CDate(lFila.Cells("DataVencim").Value)
                    End If
                End If

                ' Appending "" turns a Nothing cell into an empty string, so a missing IBAN ends
                ' up as "" and no payment form is set later.
                lIban = Trim(lFila.Cells("IBAN").Value & "")

                ' The invoice number is cut to 60 characters and the series to 10, before the two
                ' are combined below.
                lNumFra = Microsoft.VisualBasic.Left(Trim(lFila.Cells("NúmFra").Value) & "", 60)
                lSerieFra = Microsoft.VisualBasic.Left(Trim(lFila.Cells("Sèrie").Value) & "", 10)
                ' Only emitted invoices with a series get a combined control text. Series "A" and
                ' number "123" give "A/123", still capped at 60 characters. Received invoices use
                ' the number alone.
                If optEmeses.Checked And lSerieFra <> "" Then
                    lDocument = Microsoft.VisualBasic.Left(Trim(lSerieFra) & "/" & lNumFra, 60)
                Else
                    lDocument = lNumFra
                End If
                lRefDocument = lFila.Cells("Ref.Document").Value
                lComentari = lFila.Cells("Comentari").Value
                lProjecte = lFila.Cells("PreCodi").Value
                Lpart = lFila.Cells("ParCodi").Value

                ' lTotal feeds the receivable and payable records. The first detail line reads
                ' TotalFra from the cell again instead.
                lTotal = lFila.Cells("TotalFra").Value

                lVenComCta(0) = Trim(lFila.Cells("VenComCompte0").Value)
                lVenComCta(1) = Trim(lFila.Cells("VenComCompte1").Value)
                lVenComCta(2) = Trim(lFila.Cells("VenComCompte2").Value)

                lCCost(0) = Trim(lFila.Cells("CCost0").Value)
                lCCost(1) = Trim(lFila.Cells("CCost1").Value)
                lCCost(2) = Trim(lFila.Cells("CCost2").Value)

                lVenComImport(0) = lFila.Cells("VenComImport0").Value
                lVenComImport(1) = lFila.Cells("VenComImport1").Value
                lVenComImport(2) = lFila.Cells("VenComImport2").Value

                lSuplertsCta = Trim(lFila.Cells("SuplertsCompte0").Value)
                lSuplertsImport = lFila.Cells("SuplertsImport0").Value
                lSuplertsCcost = Trim(lFila.Cells("SuplertsCCost0").Value)

                lRecTipus = Trim(lFila.Cells("RecTipus").Value & "")
                ' A RecData cell that is not a valid date falls back to the empty-date marker
                ' instead of raising a conversion error.
                lRecData = If(IsDate(Trim(lFila.Cells("RecData").Value & "")), CDate(Trim(lFila.Cells("RecData").Value & "")), pbDataBuida)
                lRecSerie = Trim(lFila.Cells("RecSerie").Value & "")
                lRecNumFac = Trim(lFila.Cells("RecNumFac").Value & "")
                lRecBase = lFila.Cells("RecBase").Value
                lRecQuota = lFila.Cells("RecImportIVA").Value
                lRecImpRecEq = CDbl(lFila.Cells("RecImpRecEq").Value)

                lDivisaMoneda = Trim(lFila.Cells("DivisaMoneda").Value & "")
                lDivisaCanvi = lFila.Cells("DivisaCanvi").Value

                lIvaCta(0) = Trim(lFila.Cells("IvaCompte0").Value)
                lIvaCta(1) = Trim(lFila.Cells("IvaCompte1").Value)
                lIvaCta(2) = Trim(lFila.Cells("IvaCompte2").Value)

                lIvaBase(0) = lFila.Cells("IvaBase0").Value
                lIvaBase(1) = lFila.Cells("IvaBase1").Value
                lIvaBase(2) = lFila.Cells("IvaBase2").Value

                lIvaQuota(0) = lFila.Cells("IvaQuota0").Value
                lIvaQuota(1) = lFila.Cells("IvaQuota1").Value
                lIvaQuota(2) = lFila.Cells("IvaQuota2").Value

                lIvaPerc(0) = CDbl(lFila.Cells("IvaPerc0").Value)
                lIvaPerc(1) = CDbl(lFila.Cells("IvaPerc1").Value)
                lIvaPerc(2) = CDbl(lFila.Cells("IvaPerc2").Value)
                ' Fills a missing tax percentage from base and quota, rounded to one decimal. Base
                ' 200 and quota 42 give 42 * 100 / 200 = 21. Base 300 and quota 31.5 give 10.5. A
                ' slot with a zero base or a zero quota keeps its percentage unchanged.
                i = 0
                Do While i <= 2
                    If lIvaBase(i) <> 0 And lIvaQuota(i) <> 0 And lIvaPerc(i) = 0 Then
                        lIvaPerc(i) = Math.Round(lIvaQuota(i) * 100 / lIvaBase(i), 1)
                    End If
                    i = i + 1
                Loop

                lIvaClaveOperacion = Trim(lFila.Cells("IvaClave").Value & "")

                StatusStrip1.Refresh()

                'Crear assentament
                lAsentament.Buidar()
                lAsentament.ClsComptabilitat = LaActual
                lAsentament.BuscarNouAscNúmero(lStrDiari, False, Nothing)
                lAsentament.AscData = lFila.Cells("DataAss").Value
                lAsentament.AscDiari = lStrDiari
                ' If the header cannot be created and the user answers No, the Else branch is
                ' skipped. The row then adds no lines or records, and the loop moves to the next
                ' row.
                If lAsentament.CrearNouAssentCap = False Then
                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        mCancelar = True
                        Exit For
                    End If
                Else
                    lAsentamentsCreats = lAsentamentsCreats + 1
                    lLínia = 1
                    With lAssentamentDetall
                        .Buidar()
                        .AsdIdCap = lAsentament.AscIdCap
                        .AsdLínia = lLínia
                        .AsdCompte = lClient.ComCodi
                        .AsdCentreCost = ""
                        ' Emitted invoices debit the customer and received invoices credit the
                        ' supplier. The sale, purchase, supplement and tax lines below take the
                        ' opposite side.
                        .AsdDH = IIf(optEmeses.Checked = True, "D", "H")
                        .AsdDescripció = Trim(lFila.Cells("Descripció").Value)
                        .AsdControl = lDocument
                        .AsdRefDocument = lRefDocument
                        .AsdComentari = lComentari
                        ' Loads the header just created into the line's clsAssentCap, using the
                        ' same ledger and AscIdCap.
                        .clsAssentCap.Carregar(lAsentament.ClsComptabilitat, lAsentament.AscIdCap, Nothing)
                        ' In foreign-currency mode the grid amount is stored as the currency
                        ' amount, and the booked amount is that value divided by the rate. For
                        ' example, 110 with rate 1.10 books 100. Otherwise no currency is stored
                        ' and the amount is booked as is.
                        If LaActual.OpcióDivisa And chkDivisa.Checked And lDivisaMoneda <> "EUR" Then
                            .AsdIdDivisa = lDivisaMoneda
                            .AsdImportDivisa = lFila.Cells("TotalFra").Value
                            .AsdImport = lFila.Cells("TotalFra").Value / lDivisaCanvi
                        Else
                            .AsdIdDivisa = ""
                            .AsdImportDivisa = 0
                            .AsdImport = lFila.Cells("TotalFra").Value
                        End If
                        .AsdAuxiliar = 0
                        ' The line gets a type only when a due date was accepted above. For
                        ' emitted invoices with both CarCli and VencimCobr enabled, the later
                        ' assignment wins, so the type ends as "V" rather than "C".
                        If lDataVencim <> pbDataBuida Then
                            If optEmeses.Checked And LaActual.OpcióCarCli Then
                                .AsdTipus = "C"
                            End If
                            If optEmeses.Checked And LaActual.OpcióVencimCobr Then
                                .AsdTipus = "V"
                            End If
                            If optRebudes.Checked And LaActual.OpcióVencimPaga Then
                                .AsdTipus = "W"
                            End If
                        End If
                        .AsdVerificat = False
                    End With
                    ' If this line fails and the user answers No, the row continues with the
                    ' remaining lines but creates no receivable or payable record.
                    If lAssentamentDetall.CrearNouAssentDet(Nothing) = False Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            mCancelar = True
                            Exit For
                        End If
                    Else
                        ' Each successfully created line is passed to AcumularAssentament(1) and
                        ' counted in lLiniesCreades. The same pair of steps follows every detail
                        ' line below.
                        lAssentamentDetall.AcumularAssentament(1)
                        lLiniesCreades = lLiniesCreades + 1
                        ' The dependent record stores AsdIdDet, so it can only be built after the
                        ' line above was created successfully.
                        Select Case lAssentamentDetall.AsdTipus
                            Case "C"
                                'efectes clients
                                lFactura = New clsGwCCFactura
                                ' Describes the invoice the receipt belongs to: series, number,
                                ' the DataAss date, customer, total and the owning detail line.
                                With lFactura
                                    .Buidar()
                                    .FacSerie = lSerieFra
                                    .FacNúmero = lNumFra
                                    .FacData = lDataEdicio
                                    .FacClient = lClient.ComCodi
                                    .FacImportTotal = lTotal
                                    .FacAsdIdDet = lAssentamentDetall.AsdIdDet
                                    .ClsComptabilitat = LaActual
                                End With
                                If lFactura.CrearNovaFactura(LaActual) = False Then
                                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        mCancelar = True
                                        Exit For
                                    End If
                                Else
                                    ' One receipt per invoice, numbered 1 within the invoice, for
                                    ' the full total and due on the accepted due date.
                                    lEfecte = New clsGwCCEfecte
                                    With lEfecte
                                        .Buidar()
                                        .ClsFactura = lFactura
                                        .CarFactura = lFactura.FacId
                                        .CarFacturaEfecte = 1
                                        .CarImport = lTotal
                                        .CarVenciment = lDataVencim
                                        ' The "GI" payment form is set only when an IBAN is
                                        ' present. Per the IBAN format, the first 4 characters
                                        ' (country code and check digits) go to the prefix and
                                        ' characters 5 to 24 go to the bank account. Shorter IBANs
                                        ' yield shorter parts.
                                        If lIban <> "" Then
                                            .CarFormaPaga = "GI"
                                        End If
                                        .CarDataSituació = lDataEdicio
                                        .CarCCBanc = Mid(lIban, 5, 20)
                                        .CarIbanPrefix = Microsoft.VisualBasic.Left(lIban, 4)
                                        ' The receipt text is "Fra. " followed by the number, or
                                        ' by series/number when there is a series, and then the
                                        ' invoice date.
                                        If lFactura.FacSerie = "" Then
                                            .CarConcepteDescriptiuRebut = "Fra. " & lFactura.FacNúmero & " " & lFactura.FacData
                                        Else
                                            .CarConcepteDescriptiuRebut = "Fra. " & lFactura.FacSerie & "/" & lFactura.FacNúmero & " " & lFactura.FacData
                                        End If
                                        ' The receipt text is capped at 140 characters after it is
                                        ' built.
                                        .CarConcepteDescriptiuRebut = Microsoft.VisualBasic.Left(.CarConcepteDescriptiuRebut, 140)
                                    End With
                                    If lEfecte.CrearNouEfecte() = False Then
                                        If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                            mCancelar = True
                                            Exit For
                                        End If
                                    End If
                                End If
                            Case "V"
                                'vencimendt a cobrar
                                lVenCobr.Buidar()
                                ' CrearNouRegistre returns the new record id, and a result of 0
                                ' counts as failure. The fields are filled only after a nonzero id
                                ' and are then written by Desar.
                                lVenCobr.VenCobId = lVenCobr.CrearNouRegistre(LaActual)
                                If lVenCobr.VenCobId = 0 Then
                                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        mCancelar = True
                                        Exit For
                                    End If
                                Else
                                    With lVenCobr
                                        .VenCobData = lDataEdicio
                                        .VenCobVenciment = lDataVencim
                                        .VenCobClient = lClient.ComCodi
                                        .VenCobBanc = ""
                                        .VenCobImport = lTotal
                                        .VenCobDivisa = ""
                                        .VenCobImportDivisa = 0
                                        .VenCobControl = lDocument
                                        .VenCobSituació = ""
                                        .VenCobDataSituació = lDataEdicio
                                        .VenCobObservacions = ""
                                        .VenCobAsdIdDet = lAssentamentDetall.AsdIdDet
                                    End With
                                    If lVenCobr.Desar(LaActual) = False Then
                                        If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                            mCancelar = True
                                            Exit For
                                        End If
                                    End If
                                End If
                            ' Payable due-date record, mirroring the receivable case. The supplier
                            ' comes from the same lClient account loaded for the row.
                            Case "W"
                                'vencimemts a pagar
                                lVenPaga.Buidar()
                                lVenPaga.VenPagId = lVenPaga.CrearNouRegistre(LaActual)
                                If lVenPaga.VenPagId = 0 Then
                                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        mCancelar = True
                                        Exit For
                                    End If
                                Else
                                    With lVenPaga
                                        .VenPagData = lDataEdicio
                                        .VenPagVenciment = lDataVencim
                                        .VenPagProveidor = lClient.ComCodi
                                        .VenPagBanc = ""
                                        .VenPagImport = lTotal
                                        .VenPagDivisa = ""
                                        .VenPagImportDivisa = 0
                                        .VenPagControl = lDocument
                                        .VenPagSituació = ""
                                        .VenPagDataSituació = lDataEdicio
                                        .VenPagObservacions = ""
                                        .VenPagAsdIdDet = lAssentamentDetall.AsdIdDet
                                    End With
                                    ' A failed save here sets the cancel flag and leaves the loop
                                    ' directly, without asking the user as the other branches do.
                                    If lVenPaga.Desar(LaActual) = False Then
                                        mCancelar = True
                                        Exit For
                                    End If
                                End If
                            Case Else
                        End Select
                    End If

                    ' Adds one sale or purchase line for each slot with a nonzero amount. The
                    ' slot's account is loaded into lProveïdor, which is reused for every slot.
                    i = 0
                    Do While i <= 2
                        If lVenComImport(i) <> 0 Then
                            lLínia = lLínia + 1
                            With lAssentamentDetall
                                .Buidar()
                                lProveïdor.Carregar(LaActual, lVenComCta(i), Nothing)
                                .AsdIdCap = lAsentament.AscIdCap
                                .AsdLínia = lLínia
                                .AsdCompte = lProveïdor.ComCodi
                                .AsdCentreCost = ""
                                .PreId = 0
                                .PrePParId = 0
                                .AsdRefDocument = lRefDocument
                                .AsdComentari = lComentari
                                ' The cost centre, budget and item are looked up only for accounts
                                ' flagged as requiring a cost centre. Other accounts keep an empty
                                ' centre and zero ids.
                                If lProveïdor.ComCalCentreCost Then
                                    .AsdCentreCost = lCCost(i)
                                    '
                                    'trobem "Precodi"
                                    Dim conn As OleDb.OleDbConnection
                                    ' Opens a connection from LaActual's connection string for
                                    ' each line that needs the lookup. It is disposed after both
                                    ' queries.
                                    conn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                                    conn.Open()
                                    Dim st As String
                                    Dim mycommand As OleDb.OleDbCommand
                                    ' The positional ? parameter is filled by the single parameter
                                    ' added next. The OleDb provider binds by position, so the
                                    ' name given is only a label.
                                    st = "Select PreId from Pressupost where PreCodi Like ?"
                                    mycommand = New OleDb.OleDbCommand(st, conn)
                                    ' If(lProjecte, "") sends an empty string when the grid value
                                    ' is Nothing.
                                    mycommand.Parameters.AddWithValue("@PreCodi", If(lProjecte, ""))
                                    ' ExecuteScalar returns the first column of the first row. It
                                    ' gives Nothing when no row matches, and a DBNull value is
                                    ' also possible; both cases store 0.
                                    Dim o As Object = mycommand.ExecuteScalar
                                    If o IsNot Nothing AndAlso Not Convert.IsDBNull(o) Then
                                        .PreId = o
                                    Else
                                        .PreId = 0
                                    End If
                                    '
                                    'trobem "ParCodi"
                                    st = "Select ParId from Partides where ParCodi Like ?"
                                    mycommand = New OleDb.OleDbCommand(st, conn)
                                    mycommand.Parameters.AddWithValue("@ParCodi", If(Lpart, ""))
                                    o = mycommand.ExecuteScalar
                                    If o IsNot Nothing AndAlso Not Convert.IsDBNull(o) Then
                                        .PrePParId = o
                                    Else
                                        .PrePParId = 0
                                    End If
                                    conn.Dispose()
                                End If
                                ' Opposite side to the first line: credit for emitted invoices,
                                ' debit for received ones.
                                .AsdDH = IIf(optEmeses.Checked = True, "H", "D")
                                .AsdDescripció = Trim(lFila.Cells("Descripció").Value)
                                .AsdControl = lDocument
                                .clsAssentCap.Carregar(lAsentament.ClsComptabilitat, lAsentament.AscIdCap, Nothing)
                                If LaActual.OpcióDivisa And chkDivisa.Checked And lDivisaMoneda <> "EUR" Then
                                    .AsdIdDivisa = lDivisaMoneda
                                    .AsdImportDivisa = lVenComImport(i)
                                    .AsdImport = lVenComImport(i) / lDivisaCanvi
                                Else
                                    .AsdIdDivisa = ""
                                    .AsdImportDivisa = 0
                                    .AsdImport = lVenComImport(i)
                                End If
                                .AsdAuxiliar = 0
                                ' These lines have a blank type, so no dependent record is created
                                ' for them.
                                .AsdTipus = ""
                                .AsdVerificat = False
                            End With

                            ' A failed line followed by a No answer moves on to the next slot,
                            ' leaving a gap in neither numbering nor processing.
                            If lAssentamentDetall.CrearNouAssentDet(Nothing) = False Then
                                If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    mCancelar = True
                                    Exit For
                                End If

                            Else
                                lAssentamentDetall.AcumularAssentament(1)
                                lLiniesCreades = lLiniesCreades + 1
                            End If
                        End If
                        i = i + 1
                    Loop

                    ' Stops the row loop when a cancellation has been recorded.
                    If mCancelar = True Then
                        Exit For
                    End If
                    ' Only slot 0 of the supplement columns is used. The line is added only when
                    ' the checkbox is ticked and the amount is nonzero.
                    If chkSuplerts.Checked = True Then
                        If lSuplertsImport <> 0 Then
                            lLínia = lLínia + 1
                            With lAssentamentDetall
                                .Buidar()
                                lProveïdor.Carregar(LaActual, lSuplertsCta, Nothing)
                                .AsdIdCap = lAsentament.AscIdCap
                                .AsdLínia = lLínia
                                .AsdCompte = lProveïdor.ComCodi
                                .AsdCentreCost = ""
                                ' The supplement's cost centre is kept only when its account
                                ' requires one. No budget or item lookup is done here.
                                If lProveïdor.ComCalCentreCost Then
                                    .AsdCentreCost = lSuplertsCcost
                                End If
                                .AsdDH = IIf(optEmeses.Checked = True, "H", "D")
                                .AsdDescripció = Trim(lFila.Cells("Descripció").Value)
                                .AsdControl = lDocument
                                .clsAssentCap.Carregar(lAsentament.ClsComptabilitat, lAsentament.AscIdCap, Nothing)
                                If LaActual.OpcióDivisa And chkDivisa.Checked And lDivisaMoneda <> "EUR" Then
                                    .AsdIdDivisa = lDivisaMoneda
                                    .AsdImportDivisa = lSuplertsImport
                                    .AsdImport = lSuplertsImport / lDivisaCanvi
                                Else
                                    .AsdIdDivisa = ""
                                    .AsdImportDivisa = 0
                                    .AsdImport = lSuplertsImport
                                End If
                                .AsdAuxiliar = 0
                                .AsdTipus = ""
                                .AsdVerificat = False
                            End With

                            If lAssentamentDetall.CrearNouAssentDet(Nothing) = False Then
                                If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    mCancelar = True
                                    Exit For
                                End If
                            Else
                                lAssentamentDetall.AcumularAssentament(1)
                                lLiniesCreades = lLiniesCreades + 1
                            End If
                        End If
                    End If

                    If mCancelar = True Then
                        Exit For
                    End If

                    ' A tax line is added for each slot whose account is not empty, even when its
                    ' quota is zero. The booked amount is the quota, converted the same way as the
                    ' other lines.
                    i = 0
                    Do While i <= 2
                        If lIvaCta(i) <> "" Then
                            lLínia = lLínia + 1
                            With lAssentamentDetall
                                .Buidar()
                                lIvaCompte.Carregar(LaActual, lIvaCta(i), Nothing)
                                .AsdIdCap = lAsentament.AscIdCap
                                .AsdLínia = lLínia
                                .AsdCompte = lIvaCompte.ComCodi
                                .AsdCentreCost = ""
                                .AsdDH = IIf(optEmeses.Checked = True, "H", "D")
                                .AsdDescripció = Trim(lFila.Cells("Descripció").Value)
                                .AsdControl = lDocument
                                .clsAssentCap.Carregar(lAsentament.ClsComptabilitat, lAsentament.AscIdCap, Nothing)
                                If LaActual.OpcióDivisa And chkDivisa.Checked And lDivisaMoneda <> "EUR" Then
                                    .AsdIdDivisa = lDivisaMoneda
                                    .AsdImportDivisa = lIvaQuota(i)
                                    .AsdImport = lIvaQuota(i) / lDivisaCanvi
                                Else
                                    .AsdIdDivisa = ""
                                    .AsdImportDivisa = 0
                                    .AsdImport = lIvaQuota(i)
                                End If
                                .AsdAuxiliar = 0
                                .AsdTipus = ""
                                ' With the tax option enabled, emitted invoices mark the line "R"
                                ' and received ones "S". Without it, the type stays blank and no
                                ' tax-register record is written.
                                If optEmeses.Checked = True _
                                    And LaActual.OpcióIva Then
                                    .AsdTipus = "R"
                                End If
                                If optRebudes.Checked = True _
                                    And LaActual.OpcióIva Then
                                    .AsdTipus = "S"
                                End If
                                .AsdVerificat = False
                            End With

                            If lAssentamentDetall.CrearNouAssentDet(Nothing) = False Then
                                If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    mCancelar = True
                                    Exit For
                                End If
                            Else
                                lAssentamentDetall.AcumularAssentament(1)
                                lLiniesCreades = lLiniesCreades + 1
                                Select Case lAssentamentDetall.AsdTipus
                                    ' Output tax register. A nonzero id from CrearNouRegistre
                                    ' means the record exists; the number is assigned and the
                                    ' fields are filled before Desar. An id of 0 skips the record
                                    ' without asking the user.
                                    Case "R"
                                        'IVA repercut
                                        With lIvaRep
                                            .Buidar()
                                            .IvRId = .CrearNouRegistre(LaActual)
                                            If .IvRId <> 0 Then
                                                .BuscarNouIvRNúmero()
                                                .IvRAsdIdDet = lAssentamentDetall.AsdIdDet
                                                ' Name and tax id are cut to 40 and 15 characters.
                                                ' Appending "" turns a Nothing cell into an empty
                                                ' string first.
                                                .IvRNom = Microsoft.VisualBasic.Left(lFila.Cells("CliProNom").Value & "", 40)
                                                .IvRNif = Microsoft.VisualBasic.Left(lFila.Cells("CliProNif").Value & "", 15)
                                                .IvRSerieFactura = lSerieFra
                                                .IvRDocument = lNumFra
                                                ' Base and percentage come from the same slot as
                                                ' this line, including a percentage derived earlier
                                                ' from quota and base.
                                                .IvRBase = lIvaBase(i)
                                                .IvRPercent = lIvaPerc(i)
                                                .IvRResum = "1"
                                                .IvRClaveOper = lIvaClaveOperacion
                                                .IvRDataExpedicióFactura = lData
                                                ' Only the third tax slot (index 2) is flagged as
                                                ' equivalence surcharge, and only when the checkbox
                                                ' is ticked.
                                                If i = 2 And chkRecEq.Checked Then
                                                    .IvRRecEquiv = True
                                                End If
                                                ' Corrective-invoice data is written only when the
                                                ' checkbox is ticked and the row has a corrective
                                                ' type. Only the first character of the type is
                                                ' stored.
                                                If chkRectificatives.Checked And lRecTipus <> "" Then
                                                    .IvRTipusFactura = "R"
                                                    ' A type starting with "D" is stored as "I". The
                                                    ' change is written back into lRecTipus, so the
                                                    ' later "S" test sees the changed value.
                                                    If Microsoft.VisualBasic.Left(lRecTipus, 1) = "D" Then
                                                        lRecTipus = "I"
                                                    End If
                                                    .IvRRectTipus = Microsoft.VisualBasic.Left(lRecTipus, 1)
                                                    If lRecSerie <> "" Then
                                                        ' The corrected invoice reference is series/number
                                                        ' when a series exists, for example "B" and "45"
                                                        ' give "B/45", and the number alone otherwise.
                                                        ' Either form is capped at 60 characters.
                                                        .IvRRectNumSerieFactura = Microsoft.VisualBasic.Left(lRecSerie & "/" & lRecNumFac, 60)
                                                    Else
                                                        .IvRRectNumSerieFactura = Microsoft.VisualBasic.Left(lRecNumFac & "", 60)
                                                    End If
                                                    .IvRRectDataExpedFactura = lRecData
                                                    ' Rectified base, quota and surcharge amounts are
                                                    ' stored only for type "S".
                                                    If Microsoft.VisualBasic.Left(lRecTipus, 1) = "S" Then
                                                        .IvRRectBaseRectificada = lRecBase
                                                        .IvRRectQuotaRectificada = lRecQuota
                                                        .IvRRectQuotaRecarRectificada = lRecImpRecEq
                                                    End If
                                                End If
                                                If .Desar(LaActual, Nothing) = False Then
                                                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                                        mCancelar = True
                                                        Exit For
                                                    End If
                                                End If
                                            End If
                                        End With
                                    ' Input tax register, following the same steps as the output
                                    ' case. It has no series field and no equivalence-surcharge
                                    ' flag.
                                    Case "S"
                                        'iva suportat
                                        With lIvaSup
                                            .Buidar()
                                            .IvSId = .CrearNouRegistre(LaActual)
                                            If .IvSId <> 0 Then
                                                .BuscarNouIvSNúmero()
                                                .IvSAsdIdDet = lAssentamentDetall.AsdIdDet
                                                .IvSNom = Microsoft.VisualBasic.Left(lFila.Cells("CliProNom").Value & "", 40)
                                                .IvSNif = Microsoft.VisualBasic.Left(lFila.Cells("CliProNif").Value & "", 15)
                                                .IvSDocument = lNumFra
                                                .IvSBase = lIvaBase(i)
                                                .IvSPercent = lIvaPerc(i)
                                                .IvSResum = "1"
                                                .IvSClaveOper = lIvaClaveOperacion
                                                .IvSDataExpedicióFactura = lData
                                                ' Same corrective-invoice handling as the output
                                                ' case, including the "D" to "I" rewrite of
                                                ' lRecTipus.
                                                If chkRectificatives.Checked And lRecTipus <> "" Then
                                                    .IvSTipusFactura = "R"
                                                    If Microsoft.VisualBasic.Left(lRecTipus, 1) = "D" Then
                                                        lRecTipus = "I"
                                                    End If
                                                    .IvSRectTipus = Microsoft.VisualBasic.Left(lRecTipus, 1)
                                                    If lRecSerie <> "" Then
                                                        .IvSRectNumSerieFactura = Microsoft.VisualBasic.Left(lRecSerie & "/" & lRecNumFac, 60)
                                                    Else
                                                        .IvSRectNumSerieFactura = Microsoft.VisualBasic.Left(lRecNumFac & "", 60)
                                                    End If
                                                    .IvSRectDataExpedFactura = lRecData
                                                    If Microsoft.VisualBasic.Left(lRecTipus, 1) = "S" Then
                                                        .IvSRectBaseRectificada = lRecBase
                                                        .IvSRectQuotaRectificada = lRecQuota
                                                        .IvSRectQuotaRecarRectificada = lRecImpRecEq
                                                    End If
                                                End If
                                                If .Desar(LaActual, Nothing) = False Then
                                                    If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                                        mCancelar = True
                                                        Exit For
                                                    End If
                                                End If
                                            End If
                                        End With
                                    Case Else
                                End Select
                            End If
                        End If
                        i = i + 1
                    Loop
                    ' Stops the row loop when a cancellation has been recorded in the tax step.
                    If mCancelar = True Then
                        Exit For
                    End If
                End If
            Next

            ' The cursor is restored before the final message, so the user is not left with the
            ' wait cursor while the dialog is open.
            Me.Cursor = Cursors.Default

            ' The message depends only on mCancelar. Failures the user chose to skip still end
            ' with the finished message.
            If mCancelar Then
                MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
            Else
                MsgBox(Trad(201, "Procés finalitzat", False))
            End If

            ' Hides the button after the run has ended, whether it completed or was cancelled.
            btnGenerarAssentaments.Visible = False

        Catch ex As Exception
            ' Any exception ends the whole run. Entries and records written before it are not
            ' undone by this handler, and the button is hidden as on normal completion.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            btnGenerarAssentaments.Visible = False

        End Try

    End Sub

#End Region


End Class
