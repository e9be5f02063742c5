' Handles the Continue button of the 347 summary form. It rebuilds a temporary summary table that
' holds accumulated amounts split into four calendar quarters, then reloads the grid from it. The
' work runs on the UI thread with the button and group controls disabled, over a read-only
' connection to the current exercise and, when mDosExercicis is set, a second one to the compared
' exercise. With optComptes the source is account balances: client prefixes in mCLR give debit
' totals under type "B" and supplier prefixes in mPRS give credit totals under "A". Otherwise the
' source is the output and input VAT registers, one row per entry, placed in the quarter of its
' operation date. Each counterpart's name and address come from its fiscal data when a record
' exists for its NIF, and mClsRes347 either creates a row or adds to the one found by type, NIF
' and name.
Imports System.Data.OleDb

Partial Public Class frmResum347
    Inherits Form

    Private Sub btnContinuar_Click(sender As Object, e As EventArgs) Handles btnContinuar.Click
        ' Any exception from the queries, the lookups or the summary class jumps to the Catch
        ' below, which reports it and turns the controls back on.
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The temporary database is created before the summary table is emptied and refilled,
            ' so both calls below act on it.
            LaTemporal.CreaDbTemporal()

            'Buidem la taula temporal de resumen del M347
            mClsRes347.BuidarLaTaula()

            ' The label shows the record being processed while the loops run.
            lblProces.Visible = True

            ' Only top-level controls whose names start with "btn" or "grp" are disabled, so the
            ' button cannot be clicked again while the run is in progress. The same filter
            ' re-enables them at the end and in the Catch.
            For Each __Control In Me.Controls
                If Strings.Left(__Control.Name, 3) = "btn" Or Strings.Left(__Control.Name, 3) = "grp" Then __Control.Enabled = False
            Next

            ' Every query and lookup of the first pass (intNumAny = 1) uses this connection.
            mConnActual = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConnActual.Open()

            If mDosExercicis Then
                ' Opened only when two exercises are compared. The second pass (intNumAny = 2)
                ' reads through it, and that pass runs only under the same flag.
                mConnComparada = New OleDbConnection(LaComparada.CadenaConnexióReadOnly)
                mConnComparada.Open()
            End If

            Dim intNumAny As Byte
            Dim intNumTrimestre As Byte
            Dim dblResult As Double
            Dim strSQL As String

            ' Four slots, indexes 0 to 3, one per calendar quarter from Q1 to Q4.
            Dim aImportTrimestral(3) As Double

            ' Account mode: amounts come from account movements grouped by month, not from
            ' individual VAT entries.
            If optComptes.Checked Then

                ' IIf yields 2 passes when two exercises are compared and 1 otherwise. Pass 1
                ' reads the current exercise and pass 2 reads the compared one.
                For intNumAny = 1 To IIf(mDosExercicis, 2, 1)
                    ' In this branch intNumTrimestre is not a quarter. It picks the account set: 1
                    ' means the client prefixes in mCLR (type "B", debit side) and 2 means the
                    ' supplier prefixes in mPRS (type "A", credit side).
                    For intNumTrimestre = 1 To 2

                        dblResult = 0
                        aImportTrimestral(0) = 0
                        aImportTrimestral(1) = 0
                        aImportTrimestral(2) = 0
                        aImportTrimestral(3) = 0

                        Dim strWHERE As String
                        If intNumTrimestre = 1 Then
                            ' Each entry is used from its fourth character on, trimmed, as an
                            ' account code prefix, and the conditions are joined with Or. For
                            ' example, an entry whose text from position 4 is "430" gives
                            ' Left(ComCodi,3) = '430', which matches every account starting with
                            ' 430.
                            strWHERE = "Left(ComCodi," & Len(Trim(Mid(mCLR(0), 4))) & ") = '" & Trim(Mid(mCLR(0), 4)) & "'"
                            For intIndex = 1 To mCLR.Length - 1
                                strWHERE = strWHERE & " Or Left(ComCodi," & Len(Trim(Mid(mCLR(intIndex), 4))) & ") = '" & Trim(Mid(mCLR(intIndex), 4)) & "'"
                            Next intIndex
                        Else
                            strWHERE = "Left(ComCodi," & Len(Trim(Mid(mPRS(0), 4))) & ") = '" & Trim(Mid(mPRS(0), 4)) & "'"
                            For intIndex = 1 To mPRS.Length - 1
                                strWHERE = strWHERE & " Or Left(ComCodi," & Len(Trim(Mid(mPRS(intIndex), 4))) & ") = '" & Trim(Mid(mPRS(intIndex), 4)) & "'"
                            Next intIndex
                        End If

                        ' Ordering by NIF and then by description keeps the accounts of one
                        ' counterpart together while they are added to the summary.
                        strSQL = "SELECT * From Comptes Where (" & strWHERE & ") Order by ComNif, ComDescripció"
                        If intNumAny = 1 Then
                            mOrigenAdapt = New OleDbDataAdapter(strSQL, mConnActual)
                        Else
                            mOrigenAdapt = New OleDbDataAdapter(strSQL, mConnComparada)
                        End If
                        mOrigenTable = New DataTable
                        mOrigenAdapt.Fill(mOrigenTable)
                        For Each mRow In mOrigenTable.Rows

                            ' The NIF is cut to 15 characters. This same value is used for the
                            ' fiscal lookup and as part of the summary key.
                            Dim strNIF As String = Strings.Left(mRow.Item("ComNif"), 15) & ""
                            lblProces.Text = strNIF & " / " & mRow.Item("ComCodi") & " / " & mRow.Item("ComDescripció")
                            lblProces.Refresh()

                            ' The default name is the account description, trimmed and cut to 50
                            ' characters. It is replaced below when fiscal data is found.
                            Dim strNom As String = Strings.Left(Trim(mRow.Item("ComDescripció") & ""), 50)

                            ' These defaults stay when there is no NIF or no fiscal record: two
                            ' spaces for the province, three spaces for the country and empty
                            ' address fields.
                            Dim strPro As String = "  "
                            Dim strPai As String = "   "
                            Dim strPaíNom As String = ""
                            Dim strCarrer As String = ""
                            Dim strPob As String = ""
                            Dim strCP As String = ""
                            If strNIF <> "" Then
                                If intNumAny = 1 Then
                                    mClsDadesFiscals.Carregar(LaActual, strNIF, mConnActual)
                                Else
                                    mClsDadesFiscals.Carregar(LaComparada, strNIF, mConnComparada)
                                End If
                                ' An empty DadFisNif after Carregar means no fiscal record was
                                ' found, and the account-based defaults are kept.
                                If mClsDadesFiscals.DadFisNif <> "" Then
                                    strNom = Strings.Left(mClsDadesFiscals.DadFisNom, 50)

                                    ' The country is padded to at least three characters, cut to
                                    ' three and trimmed, so a stored "ES" gives "ES" and an empty
                                    ' country gives "".
                                    strPai = Trim(Strings.Left(mClsDadesFiscals.DadFisPaís & "   ", 3))

                                    If strPai <> "" Then
                                        mClsPais.Carregar(strPai)
                                        ' The Catalan country name is used when the interface
                                        ' language is "CA" or "AN". Any other language gets the
                                        ' Spanish name.
                                        strPaíNom = IIf(pbIdiomaActual = "CA" Or pbIdiomaActual = "AN", mClsPais.PaiNomCA, mClsPais.PaiNomES)
                                    End If
                                    strCarrer = mClsDadesFiscals.DadFisCarrer
                                    strPob = mClsDadesFiscals.DadFisPoblació
                                    strCP = mClsDadesFiscals.DadFisCodiPostal
                                    ' The province is the first two characters of the postal code,
                                    ' and only for Spanish addresses. For example, a code "08001"
                                    ' with country "ES" gives "08"; any other country keeps the
                                    ' two-space default.
                                    If Len(strCP) >= 2 And strPai = "ES" Then strPro = Strings.Left(strCP, 2)
                                End If
                            End If
                            ' The corrected name is also part of the summary key, so every call to
                            ' Carregar below looks rows up by the corrected form.
                            strNom = zCorregirNom(strNom)

                            ' Cleared for each account because the month loops below add into the
                            ' slots with +=.
                            aImportTrimestral(0) = 0
                            aImportTrimestral(1) = 0
                            aImportTrimestral(2) = 0
                            aImportTrimestral(3) = 0


                            ' Pass 1 covers the exercise months that fall from MesInici through
                            ' December. Pass 2 covers the positions after those, which fall from
                            ' January up to MesInici - 1.
                            If intNumAny = 1 Then

                                If intNumTrimestre = 1 Then
                                    ' For client accounts, dblResult is the debit total over
                                    ' exercise positions 1 to 13 - MesInici. The same range is
                                    ' then split month by month into quarters.
                                    dblResult = zAcumulatDeure(1, 13 - LaActual.MesInici, mRow)

                                    ' Position intNumMes maps to calendar month MesInici +
                                    ' intNumMes - 1. For example, with MesInici = 7, positions 1
                                    ' to 6 give months 7 to 12.
                                    For intNumMes = 1 To 13 - LaActual.MesInici
                                        Dim intM As Byte = LaActual.MesInici + intNumMes - 1
                                        ' Quarter index = Int((month + 2) / 3) - 1. Month 1 gives
                                        ' 0, month 7 gives Int(3) - 1 = 2, and month 12 gives
                                        ' Int(4.67) - 1 = 3.
                                        Dim intT As Byte = Int((intM + 2) / 3) - 1
                                        aImportTrimestral(intT) += zAcumulatDeure(intNumMes, intNumMes, mRow)
                                    Next
                                Else

                                    ' Supplier accounts take the credit side over the same range
                                    ' of positions.
                                    dblResult = zAcumulatHaver(1, 13 - LaActual.MesInici, mRow)

                                    For intNumMes = 1 To 13 - LaActual.MesInici
                                        Dim intM As Byte = LaActual.MesInici + intNumMes - 1
                                        Dim intT As Byte = Int((intM + 2) / 3) - 1
                                        aImportTrimestral(intT) += zAcumulatHaver(intNumMes, intNumMes, mRow)
                                    Next

                                End If


                            Else

                                ' Pass 2 reads the compared exercise through positions 14 -
                                ' MesInici to 12. When MesInici = 1 that range is empty, so the
                                ' quarters stay at zero and the check below records nothing.
                                If intNumTrimestre = 1 Then
                                    dblResult = zAcumulatDeure(13 - LaActual.MesInici + 1, 12, mRow)

                                    For intNumMes = 13 - LaActual.MesInici + 1 To 12
                                        ' The month is shifted back by 12. For example, with
                                        ' MesInici = 7, position 7 gives 7 + 7 - 1 - 12 = 1
                                        ' (January) and position 12 gives 6.
                                        Dim intM As Byte = LaActual.MesInici + intNumMes - 1 - 12
                                        Dim intT As Byte = Int((intM + 2) / 3) - 1
                                        aImportTrimestral(intT) += zAcumulatDeure(intNumMes, intNumMes, mRow)
                                    Next

                                Else

                                    dblResult = zAcumulatHaver(13 - LaActual.MesInici + 1, 12, mRow)

                                    For intNumMes = 13 - LaActual.MesInici + 1 To 12
                                        Dim intM As Byte = LaActual.MesInici + intNumMes - 1 - 12
                                        Dim intT As Byte = Int((intM + 2) / 3) - 1
                                        aImportTrimestral(intT) += zAcumulatHaver(intNumMes, intNumMes, mRow)
                                    Next

                                End If

                            End If

                            ' The row is kept only if some quarter is non-zero. The test uses the
                            ' quarter slots, not dblResult.
                            If aImportTrimestral(0) <> 0 Or aImportTrimestral(1) <> 0 Or aImportTrimestral(2) <> 0 Or aImportTrimestral(3) <> 0 Then

                                If intNumAny = 1 Then
                                    mClsCompte.Carregar(LaActual, mRow.Item("ComCodi"), mConnActual)
                                Else
                                    mClsCompte.Carregar(LaComparada, mRow.Item("ComCodi"), mConnComparada)
                                End If

                                ' Accounts that are not flagged as operational are skipped even
                                ' when they have amounts.
                                If mClsCompte.ComÉsOperatiu Then

                                    With mClsRes347
                                        ' Carregar looks the row up by type, NIF and corrected
                                        ' name. An empty R347_AB afterwards means no such row
                                        ' exists yet.
                                        .Carregar(IIf(intNumTrimestre = 1, "B", "A"), strNIF, strNom)
                                        If .R347_AB = "" Then
                                            .R347_AB = IIf(intNumTrimestre = 1, "B", "A")
                                            .R347_NIF = strNIF
                                            .R347_Descripció = strNom
                                            ' Every amount is rounded to 2 decimals before it is
                                            ' stored. Selector starts False on each new row.
                                            .R347_Acumulat = Math.Round(dblResult, 2)
                                            .R347_AcumulatT1 = Math.Round(aImportTrimestral(0), 2)
                                            .R347_AcumulatT2 = Math.Round(aImportTrimestral(1), 2)
                                            .R347_AcumulatT3 = Math.Round(aImportTrimestral(2), 2)
                                            .R347_AcumulatT4 = Math.Round(aImportTrimestral(3), 2)
                                            .R347_Selector = False
                                            .R347_Província = strPro
                                            .R347_País = strPai
                                            .R347_PaísNom = strPaíNom
                                            .R347_Carrer = strCarrer
                                            .R347_Població = strPob
                                            .R347_CodiPostal = strCP
                                            .Crear()
                                        Else
                                            ' An existing row for the same counterpart (for
                                            ' example, several accounts sharing NIF and name, or
                                            ' the same counterpart in both passes) accumulates the
                                            ' rounded amounts and is saved.
                                            .R347_Acumulat += Math.Round(dblResult, 2)
                                            .R347_AcumulatT1 += Math.Round(aImportTrimestral(0), 2)
                                            .R347_AcumulatT2 += Math.Round(aImportTrimestral(1), 2)
                                            .R347_AcumulatT3 += Math.Round(aImportTrimestral(2), 2)
                                            .R347_AcumulatT4 += Math.Round(aImportTrimestral(3), 2)
                                            .Desar()
                                        End If
                                    End With

                                End If

                            End If

                        Next

                    Next

                Next

            Else

                ' VAT-register mode: each register entry adds its own amount to a single quarter.
                ' Both passes filter by LaActual.AnyInici; only the connection changes between
                ' them.
                For intNumAny = 1 To IIf(mDosExercicis, 2, 1)

                    ' Under optIVA2 the query has no year filter. The year is checked per row
                    ' against the operation date instead.
                    If optIVA2.Checked Then
                        strSQL = "SELECT IvRNif, IvRNom, IvRBase, IvRDataOper, IvRRecEquiv, AsdImport, AssentCap.AscData FROM AssentCap RIGHT JOIN (IvaRep LEFT JOIN AssentDet ON IvaRep.IvRAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap  Order by AscData"
                    Else
                        ' A NIF filter on the output register applies only when the client option
                        ' is chosen.
                        If chkNIF.Checked And optClient.Checked Then
                            strSQL = "SELECT IvRNif, IvRNom, IvRBase, IvRRecEquiv, AsdImport, AssentCap.AscData FROM AssentCap RIGHT JOIN (IvaRep LEFT JOIN AssentDet ON IvaRep.IvRAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where Year(AssentCap.AscData)=" & LaActual.AnyInici
                            ' aSqlString builds the quoted SQL literal from the typed NIF.
                            strSQL = strSQL & " and IvRNif=" & aSqlString(txtNIF.Text, False)
                            strSQL = strSQL & " Order by AscData"
                        Else
                            If Not chkNIF.Checked Then
                                strSQL = "SELECT IvRNif, IvRNom, IvRBase, IvRRecEquiv, AsdImport, AssentCap.AscData FROM AssentCap RIGHT JOIN (IvaRep LEFT JOIN AssentDet ON IvaRep.IvRAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where Year(AssentCap.AscData)=" & LaActual.AnyInici
                                strSQL = strSQL & " Order by AscData"
                            Else
                                strSQL = "SELECT IvRNif, IvRNom, IvRBase, IvRRecEquiv, AsdImport, AssentCap.AscData FROM AssentCap RIGHT JOIN (IvaRep LEFT JOIN AssentDet ON IvaRep.IvRAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where Year(AssentCap.AscData)=" & LaActual.AnyInici
                                ' With a NIF filter set but the client option not chosen, the
                                ' query matches only this fixed literal NIF instead of the typed
                                ' one.
                                strSQL = strSQL & " and IvRNif='INVENTAT TELRITO'"
                            End If
                        End If
                    End If

                    If intNumAny = 1 Then
                        mOrigenAdapt = New OleDbDataAdapter(strSQL, mConnActual)
                    Else
                        mOrigenAdapt = New OleDbDataAdapter(strSQL, mConnComparada)
                    End If
                    mOrigenTable = New DataTable
                    mOrigenAdapt.Fill(mOrigenTable)
                    For Each mRow In mOrigenTable.Rows
                        Dim dataOperació As Date
                        Dim bolMostrar As Boolean

                        If optIVA2.Checked Then
                            ' Under optIVA2 the operation date of the register is used, falling
                            ' back to the entry date when it is null. For example, an entry dated
                            ' in January with an operation date in December of the year before is
                            ' excluded by the year check below.
                            dataOperació = If(IsDBNull(mRow.Item("IvRDataOper")), mRow.Item("AscData"), mRow.Item("IvRDataOper"))
                            bolMostrar = (Year(dataOperació) = LaActual.AnyInici)
                        Else
                            dataOperació = mRow.Item("AscData")
                            bolMostrar = True
                        End If
                        If bolMostrar Then
                            Dim strNIF As String = Strings.Left(mRow.Item("IvRNif"), 15) & ""
                            ' The prefix tells the user which register, client or supplier, is
                            ' being read.
                            lblProces.Text = "Clie.  " & dataOperació & " " & strNIF & " " & mRow.Item("IvRNom")
                            lblProces.Refresh()

                            ' The register name is the default, trimmed and cut to 50 characters,
                            ' until fiscal data replaces it.
                            Dim strNom As String = Strings.Left(Trim(LTrim(mRow.Item("IvRNom") & "")), 50)
                            Dim strPro As String = "  "
                            Dim strPai As String = "   "
                            Dim strPaíNom As String = ""
                            Dim strCarrer As String = ""
                            Dim strPob As String = ""
                            Dim strCP As String = ""
                            If strNIF <> "" Then
                                If intNumAny = 1 Then
                                    mClsDadesFiscals.Carregar(LaActual, mRow.Item("IvRNif"), mConnActual)
                                Else
                                    mClsDadesFiscals.Carregar(LaComparada, mRow.Item("IvRNif"), mConnComparada)
                                End If
                                If mClsDadesFiscals.DadFisNif <> "" Then
                                    strNom = Strings.Left(mClsDadesFiscals.DadFisNom, 50)

                                    strPai = Trim(Strings.Left(mClsDadesFiscals.DadFisPaís & "   ", 3))

                                    If strPai <> "" Then
                                        mClsPais.Carregar(strPai)
                                        strPaíNom = IIf(pbIdiomaActual = "CA" Or pbIdiomaActual = "AN", mClsPais.PaiNomCA, mClsPais.PaiNomES)
                                    End If
                                    strCarrer = mClsDadesFiscals.DadFisCarrer
                                    strPob = mClsDadesFiscals.DadFisPoblació
                                    strCP = mClsDadesFiscals.DadFisCodiPostal
                                    If Len(strCP) >= 2 And strPai = "ES" Then strPro = Strings.Left(strCP, 2)
                                End If
                            End If
                            strNom = zCorregirNom(strNom)

                            ' With IvRRecEquiv set, the amount is AsdImport alone. Otherwise it is
                            ' the base plus AsdImport. For example, a base of 100 and an AsdImport
                            ' of 21 give 121.
                            If mRow.Item("IvRRecEquiv") Then
                                dblResult = Math.Round(mRow.Item("AsdImport"), 2)
                            Else
                                dblResult = Math.Round(mRow.Item("IvRBase") + mRow.Item("AsdImport"), 2)
                            End If

                            aImportTrimestral(0) = 0
                            aImportTrimestral(1) = 0
                            aImportTrimestral(2) = 0
                            aImportTrimestral(3) = 0
                            ' Here intNumTrimestre is reused as a 0-based quarter index taken from
                            ' the operation month. Case Else catches months 10 to 12.
                            Select Case Month(dataOperació)
                                Case 1, 2, 3
                                    intNumTrimestre = 0
                                Case 4, 5, 6
                                    intNumTrimestre = 1
                                Case 7, 8, 9
                                    intNumTrimestre = 2
                                Case Else
                                    intNumTrimestre = 3
                            End Select
                            ' Only one slot carries the amount, so each register entry adds to
                            ' exactly one quarter and to the annual total.
                            aImportTrimestral(intNumTrimestre) = dblResult

                            With mClsRes347
                                ' Output register entries always go under type "B", the same
                                ' letter that account mode uses for clients.
                                .Carregar("B", strNIF, strNom)
                                If .R347_AB = "" Then
                                    .R347_AB = "B"
                                    .R347_NIF = strNIF
                                    .R347_Descripció = strNom
                                    .R347_Acumulat = Math.Round(dblResult, 2)
                                    .R347_AcumulatT1 = Math.Round(aImportTrimestral(0), 2)
                                    .R347_AcumulatT2 = Math.Round(aImportTrimestral(1), 2)
                                    .R347_AcumulatT3 = Math.Round(aImportTrimestral(2), 2)
                                    .R347_AcumulatT4 = Math.Round(aImportTrimestral(3), 2)
                                    .R347_Selector = False
                                    .R347_Província = strPro
                                    .R347_País = strPai
                                    .R347_PaísNom = strPaíNom
                                    .R347_Carrer = strCarrer
                                    .R347_Població = strPob
                                    .R347_CodiPostal = strCP
                                    .Crear()
                                Else
                                    .R347_Acumulat += Math.Round(dblResult, 2)
                                    .R347_AcumulatT1 += Math.Round(aImportTrimestral(0), 2)
                                    .R347_AcumulatT2 += Math.Round(aImportTrimestral(1), 2)
                                    .R347_AcumulatT3 += Math.Round(aImportTrimestral(2), 2)
                                    .R347_AcumulatT4 += Math.Round(aImportTrimestral(3), 2)
                                    .Desar()
                                End If
                            End With

                        End If

                    Next

                    If optIVA2.Checked Then
                        ' The input register follows the same query rules as the output one, with
                        ' optProveidor as the condition for the NIF filter.
                        strSQL = "SELECT IvSNif, IvSNom, IvSBase, IvSDataOper, AsdImport, AssentCap.AscData FROM AssentCap RIGHT JOIN (IvaSup LEFT JOIN AssentDet ON IvaSup.IvSAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap  Order by AscData"
                    Else
                        If chkNIF.Checked And optProveidor.Checked Then
                            strSQL = "SELECT IvSNif, IvSNom, IvSBase, AsdImport, AssentCap.AscData FROM AssentCap RIGHT JOIN (IvaSup LEFT JOIN AssentDet ON IvaSup.IvSAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where Year(AssentCap.AscData)=" & LaActual.AnyInici
                            strSQL = strSQL & " and IvSNif=" & aSqlString(txtNIF.Text, False)
                            strSQL = strSQL & " Order by AscData"
                        Else
                            If Not chkNIF.Checked Then
                                strSQL = "SELECT IvSNif, IvSNom, IvSBase, AsdImport, AssentCap.AscData FROM AssentCap RIGHT JOIN (IvaSup LEFT JOIN AssentDet ON IvaSup.IvSAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where Year(AssentCap.AscData)=" & LaActual.AnyInici
                                strSQL = strSQL & " Order by AscData"
                            Else
                                strSQL = "SELECT IvSNif, IvSNom, IvSBase, AsdImport, AssentCap.AscData FROM AssentCap RIGHT JOIN (IvaSup LEFT JOIN AssentDet ON IvaSup.IvSAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where Year(AssentCap.AscData)=" & LaActual.AnyInici
                                ' With a NIF filter set but the supplier option not chosen, only
                                ' this fixed literal NIF matches.
                                strSQL = strSQL & " and IvSNif='INVENTAT TELRITO'"
                            End If
                        End If
                    End If

                    If intNumAny = 1 Then
                        mOrigenAdapt = New OleDbDataAdapter(strSQL, mConnActual)
                    Else
                        mOrigenAdapt = New OleDbDataAdapter(strSQL, mConnComparada)
                    End If
                    mOrigenTable = New DataTable
                    mOrigenAdapt.Fill(mOrigenTable)
                    For Each mRow In mOrigenTable.Rows
                        Dim dataOperació As Date
                        Dim bolMostrar As Boolean

                        If optIVA2.Checked Then
                            ' The date choice is the same as for the output register: the
                            ' operation date when present, else the entry date, with the year
                            ' checked only under optIVA2.
                            dataOperació = If(IsDBNull(mRow.Item("IvSDataOper")), mRow.Item("AscData"), mRow.Item("IvSDataOper"))
                            bolMostrar = (Year(dataOperació) = LaActual.AnyInici)
                        Else
                            dataOperació = mRow.Item("AscData")
                            bolMostrar = True
                        End If
                        If bolMostrar Then
                            Dim strNIF As String = Strings.Left(mRow.Item("IvSNif"), 15) & ""
                            lblProces.Text = "Prov.  " & dataOperació & " " & strNIF & " " & mRow.Item("IvSNom")
                            lblProces.Refresh()

                            Dim strNom As String = Strings.Left(Trim(LTrim(mRow.Item("IvSNom") & "")), 50)
                            Dim strPro As String = "  "
                            Dim strPai As String = "   "
                            Dim strPaíNom As String = ""
                            Dim strCarrer As String = ""
                            Dim strPob As String = ""
                            Dim strCP As String = ""
                            If strNIF <> "" Then
                                If intNumAny = 1 Then
                                    ' The supplier lookup passes the NIF cut to 15 characters.
                                    mClsDadesFiscals.Carregar(LaActual, strNIF, mConnActual)
                                Else
                                    mClsDadesFiscals.Carregar(LaComparada, strNIF, mConnComparada)
                                End If
                                If mClsDadesFiscals.DadFisNif <> "" Then
                                    strNom = Strings.Left(mClsDadesFiscals.DadFisNom, 50)

                                    strPai = Trim(Strings.Left(mClsDadesFiscals.DadFisPaís & "   ", 3))

                                    If strPai <> "" Then
                                        mClsPais.Carregar(strPai)
                                        strPaíNom = IIf(pbIdiomaActual = "CA" Or pbIdiomaActual = "AN", mClsPais.PaiNomCA, mClsPais.PaiNomES)
                                    End If
                                    strCarrer = mClsDadesFiscals.DadFisCarrer
                                    strPob = mClsDadesFiscals.DadFisPoblació
                                    strCP = mClsDadesFiscals.DadFisCodiPostal
                                    If Len(strCP) >= 2 And strPai = "ES" Then strPro = Strings.Left(strCP, 2)
                                End If
                            End If
                            strNom = zCorregirNom(strNom)

                            ' The supplier amount is always base plus AsdImport. There is no
                            ' IvRRecEquiv test on this side.
                            dblResult = Math.Round(mRow.Item("IvSBase") + mRow.Item("AsdImport"), 2)
                            aImportTrimestral(0) = 0
                            aImportTrimestral(1) = 0
                            aImportTrimestral(2) = 0
                            aImportTrimestral(3) = 0
                            Select Case Month(dataOperació)
                                Case 1, 2, 3
                                    intNumTrimestre = 0
                                Case 4, 5, 6
                                    intNumTrimestre = 1
                                Case 7, 8, 9
                                    intNumTrimestre = 2
                                Case Else
                                    intNumTrimestre = 3
                            End Select
                            aImportTrimestral(intNumTrimestre) = dblResult

                            With mClsRes347
                                ' Input register entries go under type "A", the same letter that
                                ' account mode uses for suppliers.
                                .Carregar("A", strNIF, strNom)
                                If .R347_AB = "" Then
                                    .R347_AB = "A"
                                    .R347_NIF = strNIF
                                    .R347_Descripció = strNom
                                    .R347_Acumulat = Math.Round(dblResult, 2)
                                    .R347_AcumulatT1 = Math.Round(aImportTrimestral(0), 2)
                                    .R347_AcumulatT2 = Math.Round(aImportTrimestral(1), 2)
                                    .R347_AcumulatT3 = Math.Round(aImportTrimestral(2), 2)
                                    .R347_AcumulatT4 = Math.Round(aImportTrimestral(3), 2)
                                    .R347_Selector = False
                                    .R347_Província = strPro
                                    .R347_País = strPai
                                    .R347_PaísNom = strPaíNom
                                    .R347_Carrer = strCarrer
                                    .R347_Població = strPob
                                    .R347_CodiPostal = strCP
                                    .Crear()
                                Else
                                    .R347_Acumulat += Math.Round(dblResult, 2)
                                    .R347_AcumulatT1 += Math.Round(aImportTrimestral(0), 2)
                                    .R347_AcumulatT2 += Math.Round(aImportTrimestral(1), 2)
                                    .R347_AcumulatT3 += Math.Round(aImportTrimestral(2), 2)
                                    .R347_AcumulatT4 += Math.Round(aImportTrimestral(3), 2)
                                    .Desar()
                                End If
                            End With

                        End If

                    Next

                Next

            End If

            lblProces.Visible = False

            ' Runs only after every pass has written to the summary table.
            zCarregarDGV()

            ' Re-enables exactly the controls that were disabled at the start.
            For Each __Control In Me.Controls
                If Strings.Left(__Control.Name, 3) = "btn" Or Strings.Left(__Control.Name, 3) = "grp" Then __Control.Enabled = True
            Next

            Me.Cursor = Cursors.Default

        Catch exc As Exception
            Me.Cursor = Cursors.Default
            ' The message starts with the form and handler name, followed by the exception text.
            ' The cursor is reset both before and after it.
            MsgBox(Me.Name & "_btnContinuar" & fCR(2) & exc.Message, MsgBoxStyle.Exclamation)
            For Each __Control In Me.Controls
                If Strings.Left(__Control.Name, 3) = "btn" Or Strings.Left(__Control.Name, 3) = "grp" Then __Control.Enabled = True
            Next
            Me.Cursor = Cursors.Default
        End Try

    End Sub


End Class
