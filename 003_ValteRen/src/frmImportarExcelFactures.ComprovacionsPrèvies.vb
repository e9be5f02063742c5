' Checks every row of the form's invoice grid DGV1 against the active accounting (LaActual) before
' any entries are generated, and then decides whether generation may go ahead. Each row's ERROR
' cell is rebuilt with codes in brackets: a column index for a serious fault, "(-1)" for a missing
' account that can be created, and "(As. …)" for a possible duplicate entry. Serious faults are
' counted and listed by column header, and they leave btnGenerarAssentaments hidden. When there
' are none, the user is offered to create the missing accounts, after which the whole check runs
' again, or else to register new tax IDs in the fiscal data table. The check reads the option
' check boxes, the default-account text boxes and the LaActual settings, and it resets the shared
' form field mFacturaDuplicada.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports MySql.Data.MySqlClient


Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs over all rows in a single pass, collecting candidate new accounts and new tax IDs as it
    ''' goes, and only talks to the user once the pass is over. If it creates accounts it calls
    ''' itself again, so the new accounts are checked the same way as any others.
    ''' </summary>
    Private Sub zComprovacionsPrèvies()

        Dim c As Integer, e As Integer
        Dim laFacturaCompte As String, laFacturaNif As String, laFacturaNom As String
        Dim laFechaFra As DateTime, laFechaAsiento As DateTime, laFechaVencimientoFra As DateTime
        Dim elIban As String
        Dim laBase As Double
        Dim laReQuota As Double, elSuplert As Double
        ' els and elsTopNifs count the entries in the parallel candidate lists. elQuants counts
        ' serious faults only, so "(-1)" markers and duplicate warnings never add to it.
        Dim els As Integer, elQuants As Integer, elCompte As String, jaLaEnter As Boolean
        Dim elsPlans() As String, elsNifs() As String, elsNoms() As String
        Dim elsNifsNous() As String, elsNomsNous() As String, elsCarrers() As String, elsPoblacions() As String, elsCodisPostals() As String, elsPaisos() As String
        Dim elsTopNifs As Integer, elTopNif As String, hiHaNouNif As Boolean
        Dim elError As String
        Try
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure
            ' The progress bar is a text label mBPlong characters wide. It starts as all dots and
            ' fills with block characters as rows are processed.
            ToolStripBarraProgrés.Text = StrDup(mBPlong, "·")
            ToolStripBarraProgrés.Visible = True
            c = 0
            laFacturaCompte = ""
            laFacturaNif = ""
            laFacturaNom = ""
            Dim laConta As New clsGwCompte
            Dim elCentre As New clsGwCentreCost
            Dim lesDadesFiscals As New clsGwDadesFiscals
            ' Holds the three breakdown lines (indices 0 to 2) of commissions, VAT bases and VAT
            ' quotas for the current row.
            Dim laComCots(2) As Double, laIvaBase(2) As Double, laIvaQuota(2) As Double
            ' Indexed by grid column index, and sometimes by the fixed indices 9, 12, 15, 17, 21,
            ' 25 and 30. An entry set to True means at least one row failed on that column, and
            ' its header then appears in the closing summary.
            Dim lesValidacions(38) As Boolean ' a l´ordre de les columnes del datagridview
            For Each laValidació As Boolean In lesValidacions
                laValidació = False
            Next
            Me.Cursor = Cursors.WaitCursor
            elQuants = 0
            els = 0
            elCompte = ""
            jaLaEnter = False
            ' Each list begins with one empty slot, so the first candidate fills slot 0 without a
            ' ReDim. Growth only starts from the second candidate, and the lists are searched only
            ' while the count is above zero.
            ReDim elsPlans(0)
            elsPlans(0) = ""
            ReDim elsNifs(0)
            elsNifs(0) = ""
            ReDim elsNoms(0)
            elsNoms(0) = ""
            elsTopNifs = 0
            elTopNif = ""
            hiHaNouNif = False
            ReDim elsNifsNous(0)
            elsNifsNous(0) = ""
            ReDim elsNomsNous(0)
            elsNomsNous(0) = ""
            ReDim elsCarrers(0)
            elsCarrers(0) = ""
            ReDim elsPoblacions(0)
            elsPoblacions(0) = ""
            ReDim elsCodisPostals(0)
            elsCodisPostals(0) = ""
            ReDim elsPaisos(0)
            elsPaisos(0) = ""
            ' A form-level flag, reset here so that a duplicate found in an earlier run does not
            ' raise the warning again.
            mFacturaDuplicada = 0
            For Each aFila As DataGridViewRow In DGV1.Rows
                c += 1
                ' This integer share of the bar width is filled with blocks and padded with dots.
                ' For example, with mBPlong 20, 5 rows and the second row, Int(40/5) gives 8
                ' blocks followed by 12 dots.
                e = Int((mBPlong * c) / Me.DGV1.Rows.Count)
                ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(e, "█") & StrDup(mBPlong, "·"), mBPlong)
                ToolStripProcésEnCurs.Text = aFila.Cells("NúmFra").Value & "   " & aFila.Cells("DataFra").Value & "   " & aFila.Cells("DataAss").Value & "   " & aFila.Cells("CliProNom").Value & "   " & aFila.Cells("TotalFra").Value
                StatusStrip1.Refresh()
                laFechaFra = aFila.Cells("DataFra").Value
                laFechaAsiento = aFila.Cells("DataAss").Value
                laFechaVencimientoFra = aFila.Cells("DataVencim").Value
                ' Appending "" turns a Nothing cell value into an empty string before Trim, so
                ' empty cells compare equal to "".
                elIban = Trim(aFila.Cells("IBAN").Value & "")
                laFacturaCompte = Trim(aFila.Cells("CliProCompte").Value & "")
                ' laConta is one shared object that is reloaded for every account checked in this
                ' row. Its state after each Carregar reflects only the last code loaded.
                laConta.Carregar(LaActual, laFacturaCompte)
                laFacturaNif = Trim(aFila.Cells("CliProNif").Value & "")
                laFacturaNom = Trim(aFila.Cells("CliProNom").Value & "")
                ' Despite its name, laBase holds the invoice total. The balance checks below
                ' subtract each breakdown from it.
                laBase = aFila.Cells("TotalFra").Value
                laComCots(0) = aFila.Cells("VenComImport0").Value : laComCots(1) = aFila.Cells("VenComImport1").Value : laComCots(2) = aFila.Cells("VenComImport2").Value
                laIvaBase(0) = aFila.Cells("IvaBase0").Value : laIvaBase(1) = aFila.Cells("IvaBase1").Value : laIvaBase(2) = aFila.Cells("IvaBase2").Value
                laIvaQuota(0) = aFila.Cells("IvaQuota0").Value : laIvaQuota(1) = aFila.Cells("IvaQuota1").Value : laIvaQuota(2) = aFila.Cells("IvaQuota2").Value
                ' The disbursement amount only counts when the option is ticked. Otherwise it is
                ' zero, and then neither the balance checks nor the choice of duplicate check
                ' below take it into account.
                If chkSuplerts.Checked Then : elSuplert = aFila.Cells("SuplertsImport0").Value : Else : elSuplert = 0 : End If
                ' Cleared at the start of each row so that a re-run after creating accounts does
                ' not pile up old codes.
                aFila.Cells("ERROR").Value = ""
                ' Comprovacions.
                ' DataASS este dins d´any
                If laFechaAsiento < LaActual.DataInici Or laFechaAsiento > LaActual.DataFi Then
                    ' The marker is the grid index of the column at fault. The summary later looks
                    ' for these same markers to place the cursor on the first bad row.
                    aFila.Cells("ERROR").Value += "(" & DGV1.Columns("DataAss").Index & ")"
                    lesValidacions(DGV1.Columns("DataAss").Index) = True
                    elQuants += 1
                End If
                ' El compte "Compte" no es correcte (si no es un compte amb moviments). (com a compte de broma pué haver-hi una conta amb ComCodi = "")
                If Not laConta.ComÉsOperatiu Then
                    ' An empty account code is always a serious fault on CliProCompte.
                    If laFacturaCompte = "" Then
                        aFila.Cells("ERROR").Value += "(" & DGV1.Columns("CliProCompte").Index & ")"
                        lesValidacions(DGV1.Columns("CliProCompte").Index) = True
                        elQuants += 1
                    Else
                        ' An empty ComCodi after loading means no account with that code was found
                        ' in the plan.
                        If laConta.ComCodi = "" Then
                            ' The code can be created only if the account has siblings
                            ' (ComQuantsGermansHiHa above zero) and the row carries a name. Such
                            ' rows get "(-1)", which does not count as an error, and are queued
                            ' for creation. Without siblings or a name the row is a serious fault.
                            If laConta.ComQuantsGermansHiHa > 0 And laFacturaNom <> "" Then
                                aFila.Cells("ERROR").Value += "(-1)" ' és un compte de Financero pq q te germans
                                jaLaEnter = True
                                ' Primer entrem els comptes en una llista per saber quans comptes nous hi ha.
                                If els > 0 Then
                                    For Each elCompte In elsPlans
                                        If elCompte = laFacturaCompte Then : jaLaEnter = False : Exit For : End If
                                    Next
                                End If
                                If jaLaEnter Then
                                    els += 1
                                    ' Slot 0 already exists, so the three parallel arrays grow
                                    ' together only from the second candidate on, keeping their
                                    ' indices aligned.
                                    If els > 1 Then
                                        ReDim Preserve elsPlans(els - 1)
                                        ReDim Preserve elsNoms(els - 1)
                                        ReDim Preserve elsNifs(els - 1)
                                    End If
                                    elsPlans(els - 1) = laFacturaCompte
                                    elsNoms(els - 1) = laFacturaNom
                                    elsNifs(els - 1) = laFacturaNif
                                End If
                            Else
                                aFila.Cells("ERROR").Value += "(" & DGV1.Columns("CliProCompte").Index & ")"
                                lesValidacions(DGV1.Columns("CliProCompte").Index) = True
                                elQuants += 1
                            End If
                        End If

                    End If
                End If
                ' El NIF i el NOM del proveidor han de ser diferents de "".
                If laFacturaNif <> "" And laFacturaNom <> "" Then
                    ' A tax ID is looked up only when both the NIF and the name are present. Rows
                    ' missing either are not checked for fiscal data at all.
                    lesDadesFiscals.Carregar(LaActual, laFacturaNif)
                    ' An empty DadFisNif after loading means this NIF has no fiscal data yet, so
                    ' it becomes a candidate for registration.
                    If lesDadesFiscals.DadFisNif = "" Then
                        hiHaNouNif = True
                        ' primer entrem els nif en un llistat per saber quants nif nous hi ha
                        If elsTopNifs > 0 Then
                            For Each elTopNif In elsNifsNous
                                If elTopNif = laFacturaNif Then : hiHaNouNif = False : Exit For : End If
                            Next
                        End If
                        ' The six parallel arrays store the NIF, name, street, town, postcode and
                        ' country taken from the first row that brings the NIF.
                        If hiHaNouNif Then ' no esta dupliccat en llistat i per tant es un Nif nou
                            elsTopNifs += 1
                            ' The six lists grow together and only from the second new NIF on,
                            ' because slot 0 was allocated at the start.
                            If elsTopNifs > 1 Then
                                ReDim Preserve elsNifsNous(elsTopNifs - 1)
                                ReDim Preserve elsNomsNous(elsTopNifs - 1)
                                ReDim Preserve elsCarrers(elsTopNifs - 1)
                                ReDim Preserve elsPoblacions(elsTopNifs - 1)
                                ReDim Preserve elsCodisPostals(elsTopNifs - 1)
                                ReDim Preserve elsPaisos(elsTopNifs - 1)
                            End If
                            elsNifsNous(elsTopNifs - 1) = laFacturaNif
                            elsNomsNous(elsTopNifs - 1) = laFacturaNom
                            elsCarrers(elsTopNifs - 1) = aFila.Cells("Carrer").Value & ""
                            elsPoblacions(elsTopNifs - 1) = aFila.Cells("Població").Value & ""
                            elsCodisPostals(elsTopNifs - 1) = aFila.Cells("CodiPostal").Value & ""
                            elsPaisos(elsTopNifs - 1) = aFila.Cells("País").Value & ""

                        End If
                    End If
                End If
                ' The sum of the quotes of the various breakdowns match the total amount.
                If Math.Round(laBase - elSuplert - (laComCots(0) + laComCots(1) + laComCots(2) + laIvaQuota(0) + laIvaQuota(1) + laIvaQuota(2)), 2) <> 0 Then
                    aFila.Cells("ERROR").Value += "(" & DGV1.Columns("TotalFra").Index & ")"
                    lesValidacions(DGV1.Columns("TotalFra").Index) = True
                    elQuants += 1
                End If
                ' The sum of the quotes of the various breakdowns corresponding to IVA match the total amount (VAT).
                If LaActual.OpcióIva Then
                    ' Runs only when at least one VAT account is filled in, and each breakdown
                    ' adds its base plus its quota only if its account is set. Rows that pass this
                    ' and also fail the check above count two errors on TotalFra.
                    If (aFila.Cells("IvaCompte0").Value & aFila.Cells("IvaCompte1").Value & aFila.Cells("IvaCompte2").Value & "") <> "" Then
                        Dim laQuotes As Double = 0
                        If aFila.Cells("IvaCompte0").Value <> "" Then : laQuotes += laIvaBase(0) + laIvaQuota(0) : End If
                        If aFila.Cells("IvaCompte1").Value <> "" Then : laQuotes += laIvaBase(1) + laIvaQuota(1) : End If
                        If aFila.Cells("IvaCompte2").Value <> "" Then
                            If chkRecEq.Checked Then
                                laQuotes += laIvaQuota(2)
                            Else
                                laQuotes += laIvaBase(2) + laIvaQuota(2)
                            End If
                        End If
                        ' The same two-decimal tolerance as the previous check, but here the sum
                        ' uses VAT bases and quotas instead of commissions.
                        If Math.Round(laBase - elSuplert - laQuotes, 2) <> 0 Then
                            aFila.Cells("ERROR").Value += "(" & DGV1.Columns("TotalFra").Index & ")"
                            lesValidacions(DGV1.Columns("TotalFra").Index) = True
                            elQuants += 1
                        End If
                    End If
                End If
                ' The VenComCompte is a valid accounting account.
                laFacturaCompte = CStr(aFila.Cells("VenComCompte0").Value)
                If laFacturaCompte <> "" And laFacturaCompte <> txtDefVenComCompte0.Text And laFacturaCompte <> txtDefVenComCompte1.Text And laFacturaCompte <> txtDefVenComCompte2.Text Then
                    laConta.Carregar(LaActual, laFacturaCompte)
                    If Not laConta.ComÉsOperatiu Then
                        aFila.Cells("ERROR").Value += "(" & DGV1.Columns("VenComCompte0").Index & ")"
                        lesValidacions(DGV1.Columns("VenComCompte0").Index) = True
                        elQuants += 1
                    End If
                End If
                laFacturaCompte = CStr(aFila.Cells("VenComCompte1").Value)
                If laFacturaCompte <> "" And laFacturaCompte <> txtDefVenComCompte0.Text And laFacturaCompte <> txtDefVenComCompte1.Text And laFacturaCompte <> txtDefVenComCompte2.Text Then
                    laConta.Carregar(LaActual, laFacturaCompte)
                    If Not laConta.ComÉsOperatiu Then
                        aFila.Cells("ERROR").Value += "(" & DGV1.Columns("VenComCompte1").Index & ")"
                        lesValidacions(DGV1.Columns("VenComCompte1").Index) = True
                        elQuants += 1
                    End If
                End If
                laFacturaCompte = CStr(aFila.Cells("VenComCompte2").Value)
                If laFacturaCompte <> "" And laFacturaCompte <> txtDefVenComCompte0.Text And laFacturaCompte <> txtDefVenComCompte1.Text And laFacturaCompte <> txtDefVenComCompte2.Text Then
                    laConta.Carregar(LaActual, laFacturaCompte)
                    If Not laConta.ComÉsOperatiu Then
                        aFila.Cells("ERROR").Value += "(" & DGV1.Columns("VenComCompte2").Index & ")"
                        lesValidacions(DGV1.Columns("VenComCompte2").Index) = True
                        elQuants += 1
                    End If
                End If
                ' El compte que s´utitlizarà per registrar el Suplert el compte ha d´existir en el pla.
                If chkSuplerts.Checked Then
                    laFacturaCompte = CStr(aFila.Cells("SuplertsCompte0").Value)
                    If laFacturaCompte <> "" Then
                        laConta.Carregar(LaActual, laFacturaCompte)
                        If Not laConta.ComÉsOperatiu Then
                            aFila.Cells("ERROR").Value += "(" & DGV1.Columns("SuplertsCompte0").Index & ")"
                            lesValidacions(DGV1.Columns("SuplertsCompte0").Index) = True
                            elQuants += 1
                        End If
                    End If
                End If
                ' El Centre de cost ha de ser operatiu
                If LaActual.OpcióCostos Then
                    laFacturaCompte = CStr(aFila.Cells("CCost0").Value)
                    ' Cost centres are checked only when the accounting uses them. Empty cells and
                    ' codes equal to the default or column boxes are skipped.
                    If laFacturaCompte <> "" And laFacturaCompte <> txtDefCCost0.Text And laFacturaCompte <> txtDefCCost1.Text And laFacturaCompte <> txtColCCost2.Text Then
                        elCentre.Carregar(LaActual, laFacturaCompte)
                        ' A centre counts as operative only when its loaded code has exactly
                        ' LaActual.LongitudCentreCostOperatiu characters. A fixed marker is used
                        ' here rather than a looked-up column index.
                        If Len(elCentre.CenCodi) <> LaActual.LongitudCentreCostOperatiu Then
                            aFila.Cells("ERROR").Value += "(9)"
                            lesValidacions(9) = True
                            elQuants += 1
                        End If
                    End If
                    laFacturaCompte = CStr(aFila.Cells("CCost1").Value)
                    If laFacturaCompte <> "" And laFacturaCompte <> txtDefCCost0.Text And laFacturaCompte <> txtDefCCost1.Text And laFacturaCompte <> txtColCCost2.Text Then
                        elCentre.Carregar(LaActual, laFacturaCompte)
                        If Len(elCentre.CenCodi) <> LaActual.LongitudCentreCostOperatiu Then
                            aFila.Cells("ERROR").Value += "(12)"
                            lesValidacions(12) = True
                            elQuants += 1
                        End If
                    End If
                    laFacturaCompte = CStr(aFila.Cells("CCost2").Value)
                    If laFacturaCompte <> "" And laFacturaCompte <> txtDefCCost0.Text And laFacturaCompte <> txtDefCCost1.Text And laFacturaCompte <> txtColCCost2.Text Then
                        elCentre.Carregar(LaActual, laFacturaCompte)
                        If Len(elCentre.CenCodi) <> LaActual.LongitudCentreCostOperatiu Then
                            aFila.Cells("ERROR").Value += "(15)"
                            lesValidacions(15) = True
                            elQuants += 1
                        End If
                    End If
                    ' The disbursement cost centre is checked without the default-box exclusions
                    ' that apply to the other three.
                    laFacturaCompte = CStr(aFila.Cells("SuplertsCCost0").Value)
                    If laFacturaCompte <> "" Then
                        elCentre.Carregar(LaActual, laFacturaCompte)
                        If Len(elCentre.CenCodi) <> LaActual.LongitudCentreCostOperatiu Then
                            ' Shares marker 9 with CCost0, so in the summary and in the cursor
                            ' search a fault here looks the same as a fault on the first cost
                            ' centre.
                            aFila.Cells("ERROR").Value += "(9)"
                            lesValidacions(9) = True
                            elQuants += 1
                        End If
                    End If

                End If
                ' El Compte precisa estar satisfactòriament informat, excepte quan el camp Cuotas Iva siga "0,00" o amb la Base Imponible "0,00" sego el cas
                If LaActual.OpcióIva Then
                    laFacturaCompte = CStr(aFila.Cells("IvaCompte0").Value)
                    ' An empty VAT account is allowed only when both the base and the quota of
                    ' that breakdown are zero.
                    If laFacturaCompte = "" Then
                        ' For example, base 0 with quota 0 passes with no account, but base 100
                        ' with quota 0 raises (17).
                        If Not laIvaBase(0) = 0 Or Not laIvaQuota(0) = 0 Then
                            aFila.Cells("ERROR").Value += "(17)"
                            lesValidacions(17) = True
                            elQuants += 1
                        End If
                    Else
                        ' A filled-in VAT account that matches none of the three defaults must
                        ' load as an operative account. The other two breakdowns repeat this with
                        ' markers (21) and (25).
                        If laFacturaCompte <> txtDefIvaCompte0.Text And laFacturaCompte <> txtDefIvaCompte1.Text And laFacturaCompte <> txtDefIvaCompte2.Text Then
                            laConta.Carregar(LaActual, laFacturaCompte)
                            If Not laConta.ComÉsOperatiu Then
                                aFila.Cells("ERROR").Value += "(17)"
                                lesValidacions(17) = True
                                elQuants += 1
                            End If
                        End If
                    End If
                    laFacturaCompte = CStr(aFila.Cells("IvaCompte1").Value)
                    If laFacturaCompte = "" Then
                        If Not laIvaBase(1) = 0 Or Not laIvaQuota(1) = 0 Then
                            aFila.Cells("ERROR").Value += "(21)"
                            lesValidacions(21) = True
                            elQuants += 1
                        End If
                    Else
                        If laFacturaCompte <> "" And laFacturaCompte <> txtDefIvaCompte0.Text And laFacturaCompte <> txtDefIvaCompte1.Text And laFacturaCompte <> txtDefIvaCompte2.Text Then
                            laConta.Carregar(LaActual, laFacturaCompte)
                            If Not laConta.ComÉsOperatiu Then
                                aFila.Cells("ERROR").Value += "(21)"
                                lesValidacions(21) = True
                                elQuants += 1
                            End If
                        End If
                    End If
                    laFacturaCompte = CStr(aFila.Cells("IvaCompte2").Value)
                    If laFacturaCompte = "" Then
                        If Not laIvaBase(2) = 0 Or Not laIvaQuota(2) = 0 Then
                            aFila.Cells("ERROR").Value += "(25)"
                            lesValidacions(25) = True
                            elQuants += 1
                        End If
                    Else
                        If laFacturaCompte <> "" And laFacturaCompte <> txtDefIvaCompte0.Text And laFacturaCompte <> txtDefIvaCompte1.Text And laFacturaCompte <> txtDefIvaCompte2.Text Then
                            laConta.Carregar(LaActual, laFacturaCompte)
                            If Not laConta.ComÉsOperatiu Then
                                aFila.Cells("ERROR").Value += "(25)"
                                lesValidacions(25) = True
                                elQuants += 1
                            End If
                        End If
                    End If
                End If
                ' Si CarCli <> "" el número de compte ha de tenir 24 caracters i començar amb la Bandera d´On és el Banc del Beni.
                If LaActual.OpcióCarCli Then
                    ' An empty IBAN is not checked. Any other value must pass three nested tests,
                    ' and each failure raises (30).
                    If elIban <> "" Then
                        ' Only exactly 24 characters are accepted. Any other length is rejected
                        ' before the bank part is examined.
                        If Len(elIban) = 24 Then
                            ' BancBo receives the IBAN from its fifth character onward, that is,
                            ' without the first four characters.
                            If BancBo(Mid(elIban, 5)) Then
                                ' The first four characters must equal what dcIBAN computes from
                                ' the first two characters and the rest of the number. An empty
                                ' Then branch means the IBAN is accepted.
                                If Microsoft.VisualBasic.Left(elIban, 4) = dcIBAN(Microsoft.VisualBasic.Left(elIban, 2), Mid(elIban, 5)) Then
                                Else
                                    aFila.Cells("ERROR").Value += "(30)"
                                    lesValidacions(30) = True
                                    elQuants += 1
                                End If
                            Else
                                aFila.Cells("ERROR").Value += "(30)"
                                lesValidacions(30) = True
                                elQuants += 1
                            End If
                        Else
                            aFila.Cells("ERROR").Value += "(30)"
                            lesValidacions(30) = True
                            elQuants += 1
                        End If
                    End If
                End If
                ' El número de Factura i Serie no es pot repetir en la taula d'Assentaments.
                elError = ""
                ' With a disbursement, only the disbursement account and amount are checked for
                ' duplicates. Otherwise each commission line with a non-zero amount is checked
                ' separately.
                If elSuplert <> 0 Then
                    ' The first argument is "E" when optEmeses is ticked and "R" otherwise. A
                    ' non-empty return text marks the row and sets mFacturaDuplicada, but adds
                    ' nothing to elQuants, so a duplicate only warns and never blocks.
                    elError = zComprovarDuplicitatFactures(IIf(optEmeses.Checked, "E", "R"), Trim(aFila.Cells("NúmFra").Value & ""), Trim(aFila.Cells("Sèrie").Value & ""), aFila.Cells("SuplertsCompte0").Value, elSuplert)
                    If elError <> "" Then
                        mFacturaDuplicada = -1
                        aFila.Cells("ERROR").Value += "(As. " & elError & ")"
                    End If
                Else
                    ' The account for each iteration is picked by index, so the account and the
                    ' amount always belong to the same breakdown line.
                    For l = 0 To 2 ' en aquest cas comprovem les tres quotes (en la IVA sols comprovem les quotes no en les bases)
                        Select Case l
                            Case 0 : laFacturaCompte = CStr(aFila.Cells("VenComCompte0").Value)
                            Case 1 : laFacturaCompte = CStr(aFila.Cells("VenComCompte1").Value)
                            Case 2 : laFacturaCompte = CStr(aFila.Cells("VenComCompte2").Value)
                        End Select
                        ' Zero-amount breakdown lines are not checked for duplicates.
                        If laComCots(l) <> 0 Then
                            elError = zComprovarDuplicitatFactures(IIf(optEmeses.Checked, "E", "R"), Trim(aFila.Cells("NúmFra").Value & ""), Trim(aFila.Cells("Sèrie").Value & ""), laFacturaCompte, laComCots(l))
                            If elError <> "" Then
                                mFacturaDuplicada = -1
                                aFila.Cells("ERROR").Value += "(As. " & elError & ")"
                            End If
                        End If
                    Next
                End If
            Next
            DGV1.Refresh()
            Me.Cursor = Cursors.Default
            Dim elMissatge As String = ""
            ' The duplicate warning is shown on its own, before and regardless of the
            ' serious-fault summary.
            If mFacturaDuplicada <> 0 Then
                elMissatge = Trad(("Hi ha/n assentament/s similars entrats, possible duplicat.{ES}Hay asientos similares entrados, posible duplicidad")) & fCR(1)
                elMissatge += Trad("Revisar!!!!!!!")
                MsgBox(elMissatge)
            End If
            elMissatge = ""
            ' Any serious fault cancels the process, and no accounts or tax IDs are created even
            ' if candidates were collected.
            If elQuants > 0 Then
                ' demanem si vols donar-los d´alta i resumim el procés d´aquesta funció
                For Each laFila In DGV1.Rows
                    ' Moves the grid's current cell to the first row whose ERROR text holds any
                    ' serious-fault marker. The brackets keep "(9)" from matching inside "(19)".
                    If InStr(laFila.Cells("ERROR").Value, "(" & DGV1.Columns("DataAss").Index & ")") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(" & DGV1.Columns("CliProCompte").Index & ")") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(" & DGV1.Columns("TotalFra").Index & ")") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(" & DGV1.Columns("VenComCompte0").Index & ")") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(" & DGV1.Columns("VenComCompte1").Index & ")") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(" & DGV1.Columns("VenComCompte2").Index & ")") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(9)") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(12)") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(15)") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(17)") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(21)") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(25)") > 0 Or _
                   InStr(laFila.Cells("ERROR").Value, "(30)") > 0 Then
                        DGV1.CurrentCell = laFila.Cells("NúmFra")
                        Exit For
                    End If
                Next
                Dim elsConceptes As String = ""
                ' Lists the header of every column flagged in lesValidacions. Columns flagged many
                ' times still appear once.
                For c = 0 To lesValidacions.Count - 1
                    If lesValidacions(c) Then : elsConceptes += "   " & DGV1.Columns(c).HeaderText & fCR(1) : End If
                Next
                elMissatge = Trad("Hi ha " & elQuants & " errors greus en la informació a importar." & "{ES}Hay " & elQuants & " errores graves en la información") & fCR(1)
                elMissatge += Trad("Conceptes: " & "{ES}Conceptos: ") & fCR(1) & elsConceptes & fCR(1)
                elMissatge += Trad("Corregiu el document excel original." & "{ES}Corrija el documento excel original.") & fCR(1)
                elMissatge += Trad(3.002, "Procés cancelat.")
                MsgBox(elMissatge)
                btnGenerarAssentaments.Visible = False
            Else
                ' demanem si vols donar d´alta els nous comptes
                If els > 0 Then
                    elMissatge = Trad("Hi ha " & els & " comptes nous." & "{ES}Hay " & els & " cuentas nuevas") & fCR(1)
                    For c = 0 To els - 1
                        ' At most 20 candidates are listed by name. Each one beyond that adds only
                        ' a dot, so the message stays bounded.
                        If c < 20 Then : elMissatge += "   " & elsPlans(c) & "  " & elsNifs(c) & "  " & elsNoms(c) & fCR(1)
                        Else : elMissatge += "."
                        End If
                    Next
                    elMissatge += fCR(1) & Trad("Voleu donar-los d'alta al pla de comptes ?" & "{ES}Desea darlos de alta en el plan de cuentas ?")
                    ' Declining cancels the whole process and hides the generate button.
                    If MsgBox(elMissatge, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                        Dim hiHaNouPla As Boolean = False
                        For c = 0 To els - 1
                            e = Int((mBPlong * (c + 1)) / els)
                            ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(e, "█") & StrDup(mBPlong, "·"), mBPlong)
                            ToolStripProcésEnCurs.Text = elsPlans(c) & "   " & elsNifs(c) & "   " & elsNoms(c) & "   "
                            StatusStrip1.Refresh()
                            With laConta
                                .Buidar()
                                .ClsComptabilitat = LaActual
                                .ComCodi = elsPlans(c)
                                .ComDescripció = elsNoms(c)
                                .ComNif = elsNifs(c)
                                ' The first Crear that fails stops the loop. Accounts created
                                ' before it remain, and the process is cancelled.
                                If Not .Crear Then
                                    hiHaNouPla = True
                                    Exit For
                                End If
                            End With
                        Next
                        ToolStripBarraProgrés.Text = ""
                        ToolStripProcésEnCurs.Text = ""
                        StatusStrip1.Refresh()
                        ' On success the whole grid is checked again, so rows marked "(-1)" are
                        ' checked against the newly created accounts and the button is then
                        ' decided by that new run.
                        If hiHaNouPla Then
                            btnGenerarAssentaments.Visible = False
                            MsgBox(Trad(3.002, "Procés cancelat."), MsgBoxStyle.Exclamation)
                        Else
                            ' tornem a comprovar tot el Excell
                            zComprovacionsPrèvies()
                        End If
                    Else
                        btnGenerarAssentaments.Visible = False
                        MsgBox(Trad(3.002, "Procés cancelat."), MsgBoxStyle.Exclamation)
                    End If
                Else
                    ' Shown as soon as there are no serious faults and no new accounts, whatever
                    ' the answer to the NIF question below.
                    btnGenerarAssentaments.Visible = True
                    If elsTopNifs > 0 Then
                        elMissatge = Trad("Hi ha " & elsTopNifs & " Nif nous." & "{ES}Hay " & elsTopNifs & " NIF nuevos") & fCR(1)
                        For c = 0 To elsTopNifs - 1
                            ' The postcode and town are joined without a separator. As with
                            ' accounts, only the first 20 are listed and the rest add dots.
                            If c < 20 Then : elMissatge += "   " & elsNifsNous(c) & "  " & elsNomsNous(c) & "  " & elsCodisPostals(c) & elsPoblacions(c) & fCR(1)
                            Else : elMissatge += "."
                            End If
                        Next
                        elMissatge += fCR(1) & Trad("Voleu donar-los d'alta a la taula de Dades Fiscals ?" & "{ES}Desea darlos de alta en la tabla de Datos Fiscales ?")
                        ' If the user declines, the new NIFs are simply not registered, and
                        ' generation stays enabled.
                        If MsgBox(elMissatge, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                            btnGenerarAssentaments.Visible = True
                            For c = 0 To elsTopNifs - 1
                                e = Int((mBPlong * (c + 1)) / elsTopNifs)
                                ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(e, "█") & StrDup(mBPlong, "·"), mBPlong)
                                ToolStripProcésEnCurs.Text = elsNifsNous(c) & "   " & elsNomsNous(c) & "   " & elsCodisPostals(c) & "   "
                                StatusStrip1.Refresh()
                                With lesDadesFiscals
                                    .Buidar()
                                    .DadFisNif = elsNifsNous(c)
                                    .DadFisNom = elsNomsNous(c)
                                    .DadFisCarrer = elsCarrers(c)
                                    .DadFisPoblació = elsPoblacions(c)
                                    .DadFisCodiPostal = elsCodisPostals(c)
                                    .DadFisPaís = elsPaisos(c)
                                    ' The result of Crear is not checked, so the loop continues
                                    ' even if a record is not created.
                                    lesDadesFiscals.Crear(LaActual)
                                End With
                            Next
                        End If
                    End If
                    ToolStripBarraProgrés.Text = ""
                    ToolStripProcésEnCurs.Text = ""
                    StatusStrip1.Refresh()
                End If
            End If
        Catch ex As Exception
            ' Any exception leaves generation disabled, restores the cursor and clears the
            ' progress display, whatever state the checks had reached.
            btnGenerarAssentaments.Visible = False
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            ToolStripBarraProgrés.Text = ""
            ToolStripProcésEnCurs.Text = ""
            StatusStrip1.Refresh()
        End Try
    End Sub

End Class
