' Checks one line of a fixed-layout accounting import text and stages it as a row of
' LaTemporal.ImportacióTxtTable. Each row is written through its adapter as soon as it is built.
' The line type chooses which field layout zExtreuTxt reads and which checks run. Problems go to
' xLlistarError with a numeric code, and a fatal one clears wProcedir. Form-level state carries
' over between calls (entry number sequence, last row id, the line type expected next,
' debit/credit and due-date totals, and flags for the kinds of data seen), so lines have to be
' passed one at a time in file order.
Imports GemBd

Imports GemWinComú

Partial Public Class frmImportarTxt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called once per input line. A header ("F") line is stored and the sub returns at once. Any
    ''' other line first has its type checked against wTipusAnt and then its entry number against
    ''' mNúmero. The line is not stored if its number is out of sequence or the user cancels in the
    ''' name/NIF dialog.
    ''' </summary>
    Private Sub xComprovarLínia(xLin As String)
        ' ================================================================================================
        ' Processa cada línia i comprova coses d'importació
        ' ================================================================================================
        Dim mCompte As New clsGwCompte
        Dim mDadesFiscals As New clsGwDadesFiscals
        Dim xTipus As String
        Dim w_Número As Long
        Dim xSQL As String = ""
        Dim xData As String = ""
        Dim xDataFact As String = ""
        Dim xDataSit As String = ""
        Dim xMandatDataSignatura As String = ""
        Dim xVenciment As String = ""

        Try
            ' Val reads only leading digits, so a blank or non-numeric number field gives 0.
            w_Número = Val(zExtreuTxt("Número", " ", xLin))
            xTipus = zExtreuTxt("TipusLínia", " ", xLin)

            ' Header lines use the "F" layout for the fiscal name and NIF, get entry number 0, and
            ' skip both the type-sequence check and the numbering check.
            If xTipus = "F" Then
                LaTemporal.ImportacióTxtRow = LaTemporal.ImportacióTxtTable.NewRow()
                ' m_Id is the running key for staged rows and is bumped before every row, so ids
                ' stay unique across the whole import.
                m_Id += 1

                With LaTemporal.ImportacióTxtRow
                    .Item("Txt_Id") = m_Id
                    .Item("Txt_Número") = 0
                    .Item("Txt_TipusLin") = xTipus
                    .Item("Txt_NomCli") = [Trim](zExtreuTxt("NomFiscal", "F", xLin))
                    .Item("Txt_NifCli") = [Trim](zExtreuTxt("NIF", "F", xLin))
                    ' Padding with 250 spaces and then taking the left 250 characters stores the
                    ' raw line at a fixed width: shorter lines are space-filled and longer ones
                    ' are cut at 250.
                    .Item("Txt_TextOriginal") = Microsoft.VisualBasic.Left(xLin & Space(250), 250)
                End With

                LaTemporal.ImportacióTxtTable.Rows.Add(LaTemporal.ImportacióTxtRow)
                ' The header row is written here because the jump below skips the common
                ' Add/Update at the end of the sub, which would otherwise add the same row again.
                LaTemporal.ImportacióTxtAdapter.Update(LaTemporal.ImportacióTxtTable)
                GoTo Er_L
            Else
                ' ------------------------------------------------------------------------------
                ' Tipus de línia i tipus d'assentament anterior
                ' ------------------------------------------------------------------------------
                Select Case wTipusAnt
                    ' wTipusAnt holds what the previous line says must come next; after an
                    ' accounting line it is that line's Txt_TipusCor. "X" demands an accounting
                    ' line, and a single letter demands a line of that same type.
                    Case "X"
                        If xTipus <> " " Then xLlistarError(2, "")
                    Case "V"
                        If xTipus <> "V" Then xLlistarError(2, "")
                    Case "C"
                        If xTipus <> "C" Then xLlistarError(2, "")
                    Case "W"
                        If xTipus <> "W" Then xLlistarError(2, "")
                    Case "R"
                        If xTipus <> "R" Then xLlistarError(2, "")
                    Case "S"
                        If xTipus <> "S" Then xLlistarError(2, "")
                    Case "I"
                        If xTipus <> "I" Then xLlistarError(2, "")
                    Case "VC"
                        If xTipus = " " Then
                            ' "VC" is set after a "V" line. More V lines may follow, or an
                            ' accounting line, at which point the due-date total must match the
                            ' entry total. Math.Round without digits rounds to whole units, so
                            ' 100.00 against 99.70 (0.30) passes, while 99.40 (0.60, rounding to
                            ' 1) reports error 12.
                            If Math.Abs(Math.Round(wImpAss - wImportVenc)) > 0 Then xLlistarError(12, "")
                            ' The due-date total is zeroed once compared, so the next group starts
                            ' from zero.
                            wImportVenc = 0
                        Else
                            If xTipus <> "V" Then xLlistarError(2, "")
                        End If
                    ' "VP" is the same rule for a group of "W" lines.
                    Case "VP"
                        If xTipus = " " Then
                            If Math.Abs(Math.Round(wImpAss - wImportVenc)) > 0 Then xLlistarError(12, "")
                            wImportVenc = 0
                        Else
                            If xTipus <> "W" Then xLlistarError(2, "")
                        End If
                    ' "CC" follows a C or K line: further C or K lines may continue the invoice
                    ' group before the accounting line that closes it.
                    Case "CC"
                        If xTipus = " " Then
                            If Math.Abs(Math.Round(wImpAss - wImportVenc)) > 0 Then xLlistarError(12, "")
                            wImportVenc = 0
                        Else
                            If xTipus <> "C" And xTipus <> "K" Then xLlistarError(2, "")
                        End If
                    ' After a VAT or IRPF line only an accounting line may follow.
                    Case "IR", "IS", "II"
                        If xTipus <> " " Then xLlistarError(2, "")
                End Select
            End If

            ' The entry number may repeat (another line of the same entry) or grow by exactly one.
            ' With mNúmero at 7, numbers 7 and 8 are accepted, while 6 or 9 clear wProcedir.
            If w_Número = mNúmero Or w_Número = mNúmero + 1 Then
                ' ------------------------------------------------------------------------------
                ' Número d'assentament correcte
                ' ------------------------------------------------------------------------------
                mNúmero = w_Número

                ' ------------------------------------------------------------------------------
                ' Línia Capçalera (dades del proveïdor/client)
                ' ------------------------------------------------------------------------------

                LaTemporal.ImportacióTxtRow = LaTemporal.ImportacióTxtTable.NewRow()
                ' A fresh row is built for every non-header line, including K lines, which get a
                ' row of their own.
                m_Id += 1

                With LaTemporal.ImportacióTxtRow
                    .Item("Txt_Id") = m_Id
                    .Item("Txt_Número") = mNúmero
                    .Item("Txt_TipusLin") = xTipus
                    .Item("Txt_TextOriginal") = Microsoft.VisualBasic.Left(xLin & Space(250), 250)
                End With

                ' mNúmeroA keeps the first entry number of the run (-1 meaning none yet) and
                ' mNúmeroZ keeps the highest number seen.
                If mNúmeroA = -1 Then mNúmeroA = mNúmero
                mNúmeroZ = Math.Max(mNúmero, mNúmeroZ)

            Else
                ' The message shows the offending number. The sub returns before the row is added,
                ' so nothing of this line is stored.
                MsgBox("num. " & w_Número & fCR(1) & Trad(1054.91, "Numeració fora de seqüència", False))
                wProcedir = False
                Exit Sub
            End If

            Select Case xTipus
                ' ------------------------------------------------------------------------------
                ' Línia de detall. Línies de comptabilitat
                ' ------------------------------------------------------------------------------
                Case " ", ""
                    With LaTemporal.ImportacióTxtRow
                        ' w_Num is the entry number of the last accounting line. When it changes,
                        ' subline numbering restarts and the previous entry's debit and credit
                        ' totals are compared to two decimals.
                        If .Item("Txt_Número") <> w_Num Then
                            w_Num = .Item("Txt_Número")
                            w_Sub = 0
                            ' --------------------------------------------------------------------------
                            ' Acaba un assentament i n'inicia un de nou. L'anterior quadra ?
                            ' --------------------------------------------------------------------------
                            If Math.Round(wImportD, 2) <> Math.Round(wImportH, 2) Then
                                ' Error 11 reports the difference and both totals. The totals are
                                ' zeroed only after an imbalance; while entries balance they keep
                                ' accumulating, and equal running sums still compare equal at each
                                ' boundary.
                                xLlistarError(11, Trad(1057.114, "Diferència Deure/Haver", False) & ":  " & Format(Math.Round(wImportD - wImportH, 2), "#,0.00") & "    D: " & Format(Math.Round(wImportD, 2), "#,0.00") & "    H: " & Format(Math.Round(wImportH, 2), "#,0.00"))
                                wImportD = 0
                                wImportH = 0
                            End If
                            ' wImpAss restarts for each entry; it is the amount that due-date and
                            ' invoice groups are checked against.
                            wImpAss = 0
                        End If

                        ' Txt_SubNúmero numbers the lines of one entry starting from 1.
                        w_Sub += 1
                        .Item("Txt_SubNúmero") = w_Sub
                        ' pbDataBuida marks "no valid date". It is kept unless the field is
                        ' exactly ten characters after trimming and IsDate accepts it.
                        .Item("Txt_Data") = pbDataBuida
                        xData = zExtreuTxt("Data", " ", xLin)
                        If Len(Trim(xData)) = 10 Then If IsDate(xData) Then .Item("Txt_Data") = CDate(xData)
                        .Item("Txt_Compte") = [Trim](zExtreuTxt("Compte", " ", xLin))
                        mCompte.Carregar(LaActual, .Item("Txt_Compte"), Nothing)
                        .Item("Txt_CentreCost") = [Trim](zExtreuTxt("CentreCost", " ", xLin))
                        .Item("Txt_DH") = [Trim](zExtreuTxt("DH", " ", xLin))
                        .Item("Txt_Descripció") = [Trim](zExtreuTxt("Descripció", " ", xLin))
                        .Item("Txt_Control") = [Trim](zExtreuTxt("Control", " ", xLin))
                        ' Amounts are written in cents with no decimal point, so Val("000012345")
                        ' / 100 gives 123.45. Val stops at the first non-numeric character, so a
                        ' garbled field yields only its leading digits, or 0.
                        .Item("Txt_Import") = Math.Round(Val(zExtreuTxt("Import", " ", xLin)) / 100, 2)
                        .Item("Txt_Divisa") = [Trim](zExtreuTxt("Divisa", " ", xLin))
                        .Item("Txt_ImportDivisa") = Math.Round(Val(zExtreuTxt("ImportDivisa", " ", xLin)) / 100, 2)
                        .Item("Txt_TipusCor") = [Trim](zExtreuTxt("TipusCor", " ", xLin))
                        .Item("Txt_NomCli") = [Trim](zExtreuTxt("CompteDescri", " ", xLin))
                        .Item("Txt_NifCli") = [Trim](zExtreuTxt("Nif", " ", xLin))
                        .Item("Txt_Nota") = [Trim](zExtreuTxt("Nota", " ", xLin))

                        ' The imported account description, NIF and cost-centre description are
                        ' kept in form fields and passed to zComprovarCompte and zComprovarCentre
                        ' below.
                        wNouCompteDescripció = [Trim](zExtreuTxt("CompteDescri", " ", xLin))
                        wNouCompteNif = [Trim](zExtreuTxt("Nif", " ", xLin))
                        wNouCentreDescripció = [Trim](zExtreuTxt("CentreDescri", " ", xLin))

                        ' Date checks are nested so only the first failing rule is reported: an
                        ' invalid date, then a date outside the fiscal year, then a date on or
                        ' before a configured lock date.
                        If .Item("Txt_Data") = pbDataBuida Then
                            xLlistarError(3, Trad(8.013, "Data incorrecta", False) & ": " & xData)
                        Else
                            If Not LaActual.ÉsExercici(.Item("Txt_Data")) Then
                                xLlistarError(3, Trad(1054.82, "Data fora de l'exercici", False) & ": " & xData)
                            Else
                                ' The lock date applies only when one is set, and a line dated on
                                ' the lock date itself is already rejected.
                                If LaActual.DataBloqueig <> pbDataBuida And LaActual.DataBloqueig >= .Item("Txt_Data") Then
                                    xLlistarError(3, Trad(6110.111, "Data de bloqueig", False) & ": " & LaActual.DataBloqueig)
                                End If
                            End If
                        End If

                        ' On failure the text left in pbErrorText is listed with error 4 and then
                        ' cleared, so it does not carry into a later error.
                        If Not zComprovarCompte(.Item("Txt_Compte"), True, False, wNouCompteDescripció, wNouCompteNif, True) Then
                            xLlistarError(4, pbErrorText)
                            pbErrorText = ""
                        Else
                            Me.Refresh()
                            ' The name/NIF comparison runs only while the checkbox is ticked and
                            ' the line carries a description or a NIF. The account is loaded again
                            ' after zComprovarCompte before comparing.
                            If chkComprovarNomsNif.Checked Then
                                If wNouCompteDescripció <> "" Or wNouCompteNif <> "" Then
                                    mCompte.Carregar(LaActual, .Item("Txt_Compte"), Nothing)

                                    pbResoldreNomNif = False

                                    If wNouCompteDescripció <> "" Then
                                        ' A description that differs from the account's is
                                        ' accepted when the account has a NIF whose fiscal record
                                        ' exists and whose name equals the imported description.
                                        If wNouCompteDescripció <> [Trim](mCompte.ComDescripció) Then
                                            pbResoldreNomNif = True
                                            ' --------------------------------------------------
                                            ' Si el compte conté un Nif, comprovar si aquest
                                            '  coincideix amb la descripció del nou compte
                                            ' --------------------------------------------------
                                            If mCompte.ComNif <> "" Then
                                                mDadesFiscals.Carregar(LaActual, mCompte.ComNif, Nothing)
                                                If mDadesFiscals.DadFisNif <> "" Then
                                                    If wNouCompteDescripció = mDadesFiscals.DadFisNom Then pbResoldreNomNif = False
                                                End If
                                            End If
                                        End If
                                    End If

                                    If wNouCompteNif <> "" Then
                                        ' Any differing NIF needs resolving. If(..., "") treats a
                                        ' Nothing NIF on the account as empty.
                                        If wNouCompteNif <> If(mCompte.ComNif, "") Then pbResoldreNomNif = True
                                    End If

                                    If pbResoldreNomNif Then
                                        ' The dialog shows the stored values (the 0 fields), the
                                        ' imported ones (the 1 fields) and, when found, the
                                        ' fiscal-data name. The user's choice comes back in
                                        ' pbResolucióDiferència.
                                        Dim mFrmNomNif As New frmImportarTxtIncidNomNif

                                        mFrmNomNif.txtCodi0.Text = .Item("Txt_Compte") & ""
                                        mFrmNomNif.txtDescripció0.Text = mCompte.ComDescripció
                                        mFrmNomNif.txtNif0.Text = If(mCompte.ComNif, "")

                                        mFrmNomNif.txtCodi1.Text = .Item("Txt_Compte") & ""
                                        mFrmNomNif.txtDescripció1.Text = wNouCompteDescripció
                                        mFrmNomNif.txtNif1.Text = wNouCompteNif

                                        If mCompte.ComNif <> "" Then
                                            mDadesFiscals.Carregar(LaActual, mCompte.ComNif, Nothing)
                                            If mDadesFiscals.DadFisNif <> "" Then
                                                mFrmNomNif.txtDescripcióDF.Text = mDadesFiscals.DadFisNom
                                            End If
                                        End If

                                        mFrmNomNif.ShowDialog()
                                        mFrmNomNif.Dispose()

                                        ' Choice 2 turns off name/NIF checks for the rest of the
                                        ' import. Choice 3 does the same and also cancels:
                                        ' wProcedir is cleared, pbResoldreNomNifCancelar is set,
                                        ' and the sub returns without storing the row.
                                        If pbResolucióDiferència = 2 Then chkComprovarNomsNif.Checked = False
                                        If pbResolucióDiferència = 3 Then
                                            wProcedir = False
                                            chkComprovarNomsNif.Checked = False
                                            pbResoldreNomNifCancelar = True
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If

                        End If

                        ' Error 5 means a currency code is present but the company has no currency
                        ' option.
                        If Not LaActual.OpcióDivisa And .Item("Txt_Divisa") <> "" Then
                            xLlistarError(5, "")
                        End If

                        If LaActual.OpcióCostos Then
                            ' --------------------------------------------------------------------------
                            ' Opció amb costos
                            ' --------------------------------------------------------------------------
                            mCompte.Carregar(LaActual, .Item("Txt_Compte"), Nothing)
                            ' With cost accounting on, an account that requires a cost centre must
                            ' get one, and the sub-account for that centre and account must be
                            ' created. An account that does not require a centre must have none;
                            ' otherwise error 15 is raised, with the account code placed in
                            ' pbErrorText for the message.
                            If mCompte.ComCalCentreCost Then
                                ' -------------------------------------------------------
                                ' El compte SI demana Centre de Cost
                                ' -------------------------------------------------------
                                If .Item("Txt_CentreCost") = "" Then
                                    ' -------------------------------------------------------
                                    ' No hi ha un Codi de Centre de Cost
                                    '  caldria donar l'opció d'aplicar en el predeterminat
                                    '
                                    If wCCPredeterminatResposta = 0 Then
                                        ' wCCPredeterminatResposta keeps the user's decision for
                                        ' the whole run: 0 means not yet asked, 1 means use the
                                        ' default centre, and 2 means leave it blank. The question
                                        ' is asked only on the first line that lacks a centre. If
                                        ' no default is configured, the answer is fixed at 2 after
                                        ' a warning.
                                        If LaActual.CentreCostPredeterminat = "" Then
                                            Dim mMissBoxText As String
                                            mMissBoxText = Trad(1057.201, "Falta un codi de Centre de Cost.", False) & fCR(2) & Trad(1057.202, "Tampoc es pot aplicar el Centre de Cost predeterminat, ", False) & fCR(1) & Trad(1057.203, "perquè no figura entre les característiques d'aquesta comptabilitat.", False) & fCR(1) & Trad(1057.204, "Podeu establir el C.C. predeterminat, a través de : ", False) & fCR(1) & Trad(1057.205, "Menú Gral./Utilitats/Comptabilitat Actual/Característiques....", False)
                                            MsgBox(mMissBoxText, MsgBoxStyle.Exclamation)
                                            wCCPredeterminatResposta = 2    '   No t'ha de donar l'opció
                                        Else
                                            Dim mMissBoxText As String
                                            mMissBoxText = Trad(1057.201, "Falta un codi de Centre de Cost.", False) & fCR(2) & Trad(1057.211, "Voleu aplicar el Centre de Cost predeterminat ? ", False) & ": (" & LaActual.CentreCostPredeterminat & ")"
                                            If MsgBox(mMissBoxText, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                                wCCPredeterminatResposta = 1    '   Si que ha de donar l'opció d'afegir en el predeterminat
                                            Else
                                                wCCPredeterminatResposta = 2    '   No t'ha de donar l'opció
                                            End If
                                        End If
                                    End If

                                    ' With answer 1, every later line that lacks a centre silently
                                    ' receives the default.
                                    If wCCPredeterminatResposta = 1 Then
                                        .Item("Txt_CentreCost") = LaActual.CentreCostPredeterminat
                                    End If
                                End If

                                ' zComprovarCentre validates the centre and receives the imported
                                ' centre description. Its message is listed as error 7 and then
                                ' cleared.
                                If Not zComprovarCentre(.Item("Txt_CentreCost"), True, False, wNouCentreDescripció) Then
                                    xLlistarError(7, pbErrorText)
                                    pbErrorText = ""
                                Else
                                    ' FerSubCost generates the sub-account only while no critical
                                    ' error has been recorded. A False result is reported as error
                                    ' 7, with the centre and account codes joined in the text.
                                    If Not wErrorCrític Then
                                        Dim m_clsGwComptes As New clsGwCentreCost
                                        m_clsGwComptes.Carregar(LaActual, .Item("Txt_CentreCost"), Nothing)
                                        If m_clsGwComptes.FerSubCost(.Item("Txt_Compte"), Nothing) = False Then
                                            pbErrorText = "Impossible generar el compte de costos " & .Item("Txt_CentreCost") & .Item("Txt_Compte")
                                            xLlistarError(7, pbErrorText)
                                            pbErrorText = ""
                                        End If
                                    End If
                                End If
                            Else
                                ' -------------------------------------------------------
                                ' El compte NO demana Centre de Cost
                                ' -------------------------------------------------------
                                If Len(.Item("Txt_CentreCost")) > 0 Then
                                    pbErrorText = .Item("Txt_Compte")
                                    xLlistarError(15, "")
                                    pbErrorText = ""
                                End If
                            End If
                        Else
                            ' Without cost accounting, any cost centre on the line is error 6.
                            If Len(.Item("Txt_CentreCost")) > 0 Then
                                xLlistarError(6, "")
                            End If
                        End If

                        ' Running state for the next lines: wImpAss adds to this entry's total,
                        ' and wImport keeps this line's amount for the quota check of a following
                        ' R/S line. wTipusAnt takes the counterpart type, which tells the next
                        ' call what kind of line must follow.
                        wImpAss = Math.Round((wImpAss + .Item("Txt_Import")), 2)
                        wImport = .Item("Txt_Import")
                        wTipusAnt = .Item("Txt_TipusCor")
                        wNAnt = zExtreuTxt("Número", " ", xLin)
                        wTAnt = zExtreuTxt("TipusLínia", " ", xLin)
                        wDAnt = zExtreuTxt("Data", " ", xLin)

                        ' Only "D" and "H" are valid sides. Anything else is error 13 and adds to
                        ' neither total.
                        Select Case .Item("Txt_DH")
                            Case "D"
                                wImportD = Math.Round((wImportD + .Item("Txt_Import")), 2)
                            Case "H"
                                wImportH = Math.Round((wImportH + .Item("Txt_Import")), 2)
                            Case Else
                                xLlistarError(13, "")
                        End Select

                        ' The duplicate search runs only when the line has a date, a side and an
                        ' account. The DataTable.Select filter over mTableAssDupl matches date,
                        ' account, description, side, amount and control field. Columns 0 and 3 of
                        ' the first match replace "#" in the message.
                        If IsDate(.Item("Txt_Data")) And .Item("Txt_DH") & "" <> "" And .Item("Txt_Compte") & "" <> "" Then
                            xSQL = "AscData = " & aSqlDate(.Item("Txt_Data"), True) & " And AsdCompte = " & aSqlString(.Item("Txt_Compte"), False) & " And AsdDescripció = " & aSqlString(.Item("Txt_Descripció"), False) & " And AsdDH = " & aSqlString(.Item("Txt_DH"), False) & " And AsdImport = " & aSqlPunt(.Item("Txt_Import")) & " And AsdControl = " & aSqlString(.Item("Txt_Control"), False)
                            mDuplicatsRows = mTableAssDupl.Select(xSQL)
                            If mDuplicatsRows.Count > 0 Then
                                xSQL = mDuplicatsRows(0).ItemArray(0).ToString & " / " & mDuplicatsRows(0).ItemArray(3).ToString
                                xLlistarError(17, Replace(Trad(1057.121, "Assent. duplicat: #", False), "#", xSQL))
                            End If

                        End If
                        ' When payment due dates are enabled, a line on an account that
                        ' ÉsExcepcional marks for "W" and that has no counterpart type shows and
                        ' ticks the option to generate them. Debits are counted as supplier
                        ' payments without due dates, and credits as supplier invoices without due
                        ' dates.
                        If LaActual.OpcióVencimPaga Then
                            If LaActual.ÉsExcepcional(.Item("Txt_Compte"), "W") And .Item("Txt_TipusCor") = "" Then
                                chkGenerarCancelarVencimPaga.Visible = True
                                chkGenerarCancelarVencimPaga.Checked = True
                                If .Item("Txt_DH") = "D" Then
                                    mPagamentsProveSenseVenciment += 1
                                Else
                                    mFacturesProveSenseVenciment += 1
                                End If
                            End If
                        End If
                        ' The same applies to collections: credits count as customer collections
                        ' and debits as customer invoices without due dates.
                        If LaActual.OpcióVencimCobr Then
                            If LaActual.ÉsExcepcional(.Item("Txt_Compte"), "V") And .Item("Txt_TipusCor") = "" Then
                                chkGenerarCancelarVencimCobr.Visible = True
                                chkGenerarCancelarVencimCobr.Checked = True
                                If .Item("Txt_DH") = "H" Then
                                    mCobramentsCliSenseVenciment += 1
                                Else
                                    mFacturesCliSenseVenciment += 1
                                End If
                            End If
                        End If
                    End With
                    ' ------------------------------------------------------------------------------
                    ' Línia de detall. Vencimiento o Effecte
                    ' ------------------------------------------------------------------------------
                Case "V", "W"

                    ' Only the issue date needs exactly ten characters; the due date and situation
                    ' date only have to pass IsDate. The situation date defaults to the issue
                    ' date, so an invalid issue date with no situation date also raises error 24.
                    With LaTemporal.ImportacióTxtRow
                        .Item("Txt_Data") = pbDataBuida
                        xData = zExtreuTxt("Data", "V", xLin)
                        If Len(Trim(xData)) = 10 Then If IsDate(xData) Then .Item("Txt_Data") = CDate(xData)
                        .Item("Txt_Venciment") = pbDataBuida
                        xVenciment = zExtreuTxt("Venciment", "V", xLin)
                        If IsDate(xVenciment) Then .Item("Txt_Venciment") = CDate(xVenciment)
                        .Item("Txt_DataSituació") = .Item("Txt_Data")
                        xDataSit = zExtreuTxt("DataSituació", "V", xLin)
                        If IsDate(xDataSit) Then .Item("Txt_DataSituació") = CDate(xDataSit)
                        .Item("Txt_Compte") = [Trim](zExtreuTxt("Compte", "V", xLin))
                        .Item("Txt_Banc") = [Trim](zExtreuTxt("Banc", "V", xLin))
                        .Item("Txt_Import") = Math.Round(Val(zExtreuTxt("Import", "V", xLin)) / 100, 2)
                        .Item("Txt_Divisa") = [Trim](zExtreuTxt("Divisa", "V", xLin))
                        .Item("Txt_ImportDivisa") = Math.Round(Val(zExtreuTxt("ImportDivisa", "V", xLin)) / 100, 2)
                        .Item("Txt_Control") = [Trim](zExtreuTxt("Control", "V", xLin))
                        .Item("Txt_Observació") = [Trim](zExtreuTxt("Observació", "V", xLin))
                        .Item("Txt_Situació") = [Trim](zExtreuTxt("Situació", "V", xLin))

                        If .Item("Txt_Data") = pbDataBuida Then
                            xLlistarError(3, Trad(8.013, "Data incorrecta", False) & ": " & xData)
                        Else
                            If Not LaActual.ÉsExercici(.Item("Txt_Data")) Then
                                xLlistarError(3, Trad(1054.82, "Data fora de l'exercici", False) & ": " & xData)
                            End If
                        End If

                        If .Item("Txt_Venciment") = pbDataBuida Then
                            xLlistarError(14, Trad(1057.117, "Data de venciment incorrecta", False) & ": " & xVenciment)
                        End If

                        If .Item("Txt_DataSituació") = pbDataBuida Then
                            xLlistarError(24, Trad(1057.122, "Data de situació incorrecta", False) & ": " & xDataSit)
                        End If

                        ' A "V" line opens a collection group ("VC") and a "W" line opens a
                        ' payment group ("VP"). The matching option must be on, otherwise error 8
                        ' or 9 is raised; when it is on, a wHiHa flag records that such data
                        ' exists.
                        If .Item("Txt_TipusLin") = "V" Then
                            wTipusAnt = "VC"
                            If Not LaActual.OpcióVencimCobr Then
                                xLlistarError(8, "")
                                ' ----------------------------------------------------------------------
                                ' Com que no demanem Vto.Cobr., no exigim control de quadres de Vto.Cobr.
                                ' ----------------------------------------------------------------------
                            Else
                                wHiHaVencimCobr = True
                            End If
                        Else
                            wTipusAnt = "VP"
                            If Not LaActual.OpcióVencimPaga Then
                                xLlistarError(9, "")
                                ' ----------------------------------------------------------------------
                                ' Com que no demanem Vto.Paga, no exigim control de quadres de Vto.Paga
                                ' ----------------------------------------------------------------------
                            Else
                                wHiHaVencimPaga = True
                            End If
                        End If

                        If Not LaActual.OpcióDivisa And .Item("Txt_Divisa") <> "" Then
                            xLlistarError(5, "")
                        End If

                        ' wImportVenc accumulates the group's amounts until the next accounting
                        ' line compares them with wImpAss.
                        wImportVenc = Math.Round(wImportVenc + .Item("Txt_Import"), 2)
                    End With
                    ' ------------------------------------------------------------------------------
                    ' Línia de detall. Factures (Cartera Clients)
                    ' ------------------------------------------------------------------------------
                Case "C"

                    ' Txt_Control carries the invoice number and Txt_Base the invoice amount,
                    ' while Txt_Import holds the due-date amount that is added to wImportVenc.
                    With LaTemporal.ImportacióTxtRow
                        .Item("Txt_Data") = pbDataBuida
                        xDataFact = zExtreuTxt("DataFact", "C", xLin)
                        If Len(Trim(xDataFact)) = 10 Then If IsDate(xDataFact) Then .Item("Txt_Data") = CDate(xDataFact)
                        .Item("Txt_Venciment") = pbDataBuida
                        xVenciment = zExtreuTxt("Venciment", "C", xLin)
                        If IsDate(xVenciment) Then .Item("Txt_Venciment") = CDate(xVenciment)
                        .Item("Txt_DataSituació") = .Item("Txt_Data")
                        xDataSit = zExtreuTxt("DataSituació", "C", xLin)
                        If IsDate(xDataSit) Then .Item("Txt_DataSituació") = CDate(xDataSit)
                        .Item("Txt_SerieFact") = zExtreuTxt("SerieFact", "C", xLin)
                        .Item("Txt_Control") = zExtreuTxt("NúmeroFact", "C", xLin)
                        .Item("Txt_Compte") = [Trim](zExtreuTxt("CompteClient", "C", xLin))
                        .Item("Txt_Grup") = [Trim](zExtreuTxt("Grup", "C", xLin))
                        .Item("Txt_Agent") = [Trim](zExtreuTxt("Agent", "C", xLin))
                        .Item("Txt_Base") = Math.Round(Val(zExtreuTxt("ImportFact", "C", xLin)) / 100, 2)
                        .Item("Txt_Import") = Math.Round(Val(zExtreuTxt("ImportVenc", "C", xLin)) / 100, 2)
                        .Item("Txt_FormaPaga") = zExtreuTxt("FormaPaga", "C", xLin)
                        .Item("Txt_Situació") = [Trim](zExtreuTxt("Situació", "C", xLin))
                        .Item("Txt_CCBanc") = [Trim](zExtreuTxt("CCBanc", "C", xLin))
                        .Item("Txt_ObservEfecte") = [Trim](zExtreuTxt("Observació", "C", xLin))
                        ' Txt_Quota and Txt_ImportDivisa are reused here for the invoice total in
                        ' currency and the receivable's currency amount.
                        .Item("Txt_Quota") = Math.Round(Val(zExtreuTxt("FacImportTotalDivisa", "C", xLin)) / 100, 2)
                        .Item("Txt_Divisa") = [Trim](zExtreuTxt("FacDivisa", "C", xLin))
                        .Item("Txt_ImportDivisa") = Math.Round(Val(zExtreuTxt("CarImportDivisa", "C", xLin)) / 100, 2)
                        .Item("Txt_Gerent") = [Trim](zExtreuTxt("Gerent", "C", xLin))

                        .Item("Txt_IbanPrefix") = [Trim](zExtreuTxt("IbanPrefix", "C", xLin))
                        .Item("Txt_Bic") = [Trim](zExtreuTxt("Bic", "C", xLin))
                        .Item("Txt_MandatReferència") = [Trim](zExtreuTxt("MandatReferència", "C", xLin))
                        .Item("Txt_MandatDataSignatura") = pbDataBuida
                        xMandatDataSignatura = [Trim](zExtreuTxt("MandatDataSignatura", "C", xLin))
                        If IsDate(xMandatDataSignatura) Then .Item("Txt_MandatDataSignatura") = CDate(xMandatDataSignatura)
                        .Item("Txt_ConcepteDescriptiuRebut") = [Trim](zExtreuTxt("ConcepteDescriptiuRebut", "C", xLin))
                        ' A blank payment method with a bank account filled in defaults to "GI".
                        If [Trim](CStr(.Item("Txt_FormaPaga") & "")) = "" And [Trim](CStr(.Item("Txt_CCBanc") & "")) <> "" Then .Item("Txt_FormaPaga") = "GI"

                        ' Only date validity is checked for these lines, not the fiscal year.
                        If .Item("Txt_Data") = pbDataBuida Then
                            xLlistarError(3, Trad(8.013, "Data incorrecta", False) & ": " & xDataFact)
                        End If
                        If .Item("Txt_Venciment") = pbDataBuida Then
                            xLlistarError(14, Trad(1057.117, "Data de venciment incorrecta", False) & ": " & xVenciment)
                        End If
                        If LaActual.OpcióCarCli Then
                            ' --------------------------------------------------------------------------------
                            '   Comprovem que la factura no existeixi ja
                            ' --------------------------------------------------------------------------------
                            Dim mFactura As New clsGwCCFactura
                            ' An invoice already stored with the same series and number (Val of
                            ' the control field) gives a non-zero id, which raises error 16 naming
                            ' series/number.
                            mFactura.FacId = mFactura.CercarIdPerSerie_Número(LaActual, .Item("Txt_SerieFact"), Val(.Item("Txt_Control")))
                            If mFactura.FacId <> 0 Then
                                xLlistarError(16, Replace(Trad(1057.119, "La factura  #  ja existeix a Cartera", False), "#", [Trim](CStr(.Item("Txt_SerieFact"))) & "/" & [Trim](CStr(.Item("Txt_Control")))))
                            End If
                        End If

                        ' The group stays "CC" so further C or K lines, or the closing accounting
                        ' line, may follow. Error 21 is raised when receivables are off.
                        wTipusAnt = "CC"
                        If Not LaActual.OpcióCarCli Then
                            xLlistarError(21, "")
                            ' ----------------------------------------------------------------------
                            ' Com que no demanem CC, no exigim control de quadres de CC
                            ' ----------------------------------------------------------------------
                        Else
                            wHiHaEfectesCartera = True
                        End If

                        wImportVenc = Math.Round(wImportVenc + .Item("Txt_Import"), 2)
                    End With
                    ' ------------------------------------------------------------------------------
                    ' Línia de detall. Concepte de la factura
                    ' ------------------------------------------------------------------------------
                Case "K"

                    With LaTemporal.ImportacióTxtRow
                        ' A K line only adds the invoice concept, stored on its own row in
                        ' Txt_ObservEfecte, and keeps the group open.
                        .Item("Txt_ObservEfecte") = [Trim](zExtreuTxt("Concepte", "K", xLin))
                    End With
                    wTipusAnt = "CC"
                    ' ------------------------------------------------------------------------------
                    ' Línia de detall. Fra. rectificativa o equivalent
                    ' ------------------------------------------------------------------------------
                Case "R", "S"

                    ' "R" and "S" lines share the "R" layout. Only "R" reads a series and the "E"
                    ' flag, only "S" reads the "I" flag from the "S" layout, and the other flag is
                    ' set to False.
                    With LaTemporal.ImportacióTxtRow
                        .Item("Txt_Data") = pbDataBuida
                        xData = zExtreuTxt("Data", "R", xLin)
                        If Len(Trim(xData)) = 10 Then If IsDate(xData) Then .Item("Txt_Data") = CDate(xData)
                        .Item("Txt_NomCli") = [Trim](zExtreuTxt("NomCli", "R", xLin))
                        .Item("Txt_NifCli") = [Trim](zExtreuTxt("NifCli", "R", xLin))
                        .Item("Txt_Base") = Math.Round(Val(zExtreuTxt("Base", "R", xLin)) / 100, 2)
                        ' Quota and percentage are set only when the field is present; otherwise
                        ' the row keeps the column's default. Percentages are also in hundredths,
                        ' so 2100 becomes 21.00.
                        If zExtreuTxt("Quota", "R", xLin) <> "" Then .Item("Txt_Quota") = Math.Round(Val(zExtreuTxt("Quota", "R", xLin)) / 100, 2)
                        If zExtreuTxt("Percent", "R", xLin) <> "" Then .Item("Txt_Percent") = Math.Round(Val(zExtreuTxt("Percent", "R", xLin)) / 100, 2)
                        .Item("Txt_Tipus") = zExtreuTxt("Tipus", "R", xLin)
                        .Item("Txt_Control") = [Trim](zExtreuTxt("Control", "R", xLin))
                        If .Item("Txt_TipusLin") = "R" Then
                            .Item("Txt_SerieFact") = [Trim](zExtreuTxt("SerieFact", "R", xLin))
                        End If
                        .Item("Txt_ClaveOper") = [Trim](zExtreuTxt("ClaveOper", "R", xLin))
                        .Item("Txt_DataOper") = pbDataBuida
                        xData = zExtreuTxt("DataOper", "R", xLin)
                        If Len(Trim(xData)) = 10 Then If IsDate(xData) Then .Item("Txt_DataOper") = CDate(xData)
                        .Item("Txt_IdentFact") = [Trim](zExtreuTxt("IdentFact", "R", xLin))
                        .Item("Txt_TiquetsN") = Val(zExtreuTxt("TiquetsN", "R", xLin))
                        .Item("Txt_TiquetsA") = [Trim](zExtreuTxt("TiquetsA", "R", xLin))
                        .Item("Txt_TiquetsZ") = [Trim](zExtreuTxt("TiquetsZ", "R", xLin))
                        If .Item("Txt_TipusLin") = "R" Then
                            .Item("Txt_BensInver") = False
                            .Item("Txt_RecEquiv") = (zExtreuTxt("RecEquiv", "R", xLin) = "E")
                        Else
                            .Item("Txt_BensInver") = (zExtreuTxt("BensInver", "S", xLin) = "I")
                            .Item("Txt_RecEquiv") = False
                        End If

                        .Item("Txt_SIIDescripcióFra") = [Trim](zExtreuTxt("SIIDescripcióFra", "R", xLin))


                        ' Date and quota checks run only for version "V00.00". In that case the
                        ' quota must equal wImport, the amount of the preceding accounting line,
                        ' or error 10 is raised.
                        If wVersió = "V00.00" Then
                            If .Item("Txt_Data") = pbDataBuida Then
                                xLlistarError(3, Trad(8.013, "Data incorrecta", False) & ": " & xData)
                            Else
                                If Not LaActual.ÉsExercici(.Item("Txt_Data")) Then
                                    xLlistarError(3, Trad(1054.82, "Data fora de l'exercici", False) & ": " & xData)
                                End If
                            End If

                            If .Item("Txt_Quota") <> wImport Then
                                xLlistarError(10, "")
                            End If
                        End If

                        ' Error 1 is raised when the company has no VAT option.
                        If Not LaActual.OpcióIva Then xLlistarError(1, "")

                        ' IR and IS require the next line to be an accounting line.
                        If .Item("Txt_TipusLin") = "R" Then
                            wTipusAnt = "IR"
                            wHiHaIvaRep = True
                        Else
                            wTipusAnt = "IS"
                            wHiHaIvaSup = True
                        End If
                    End With

                    ' ------------------------------------------------------------------------------
                    ' Línia de detall. Factures de IRPF
                    ' ------------------------------------------------------------------------------
                Case "I"

                    ' IRPF fields are read only when wVersió differs from "V00.00". For that
                    ' version the row is saved with just the common fields, and wTipusAnt is left
                    ' as it was.
                    If wVersió <> "V00.00" Then
                        With LaTemporal.ImportacióTxtRow
                            .Item("Txt_NomCli") = [Trim](zExtreuTxt("NomCli", "I", xLin))
                            .Item("Txt_NifCli") = [Trim](zExtreuTxt("NifCli", "I", xLin))
                            .Item("Txt_Base") = Math.Round(Val(zExtreuTxt("Base", "I", xLin)) / 100, 2)
                            .Item("Txt_Província") = [Trim](zExtreuTxt("Província", "I", xLin))
                            .Item("Txt_Clave") = [Trim](zExtreuTxt("Clave", "I", xLin))
                            If Not LaActual.OpcióIrpf Then xLlistarError(22, "")
                            ' ----------------------------------------------------------------------
                            ' Com que no demanem Irpf, no exigim control de quadres de IRPF
                            ' ----------------------------------------------------------------------
                            wTipusAnt = "II"
                            wHiHaIRPF = True
                        End With
                    End If

                Case Else
                    ' An unknown type clears wProcedir, but the row built above is still added
                    ' below.
                    MsgBox(Trad(1057.105, "Tipus de línia incorrecte", False) & fCR(1) & Trad(3.002, "Procés cancelat", False))
                    xLlistarError(2, "")
                    wProcedir = False
            End Select

            ' Each checked row is added and written through the adapter right away, so the staging
            ' table holds every line processed so far.
            LaTemporal.ImportacióTxtTable.Rows.Add(LaTemporal.ImportacióTxtRow)
            LaTemporal.ImportacióTxtAdapter.Update(LaTemporal.ImportacióTxtTable)
Er_L:
        Catch ex As Exception
            ' The exception is shown and wProcedir is set to False, so the caller stops reading
            ' and the import does not go ahead.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message & fCR(1) & m_Id & fCR(1) & xLin, MsgBoxStyle.Exclamation)
            wProcedir = False
        End Try
    End Sub


End Class
