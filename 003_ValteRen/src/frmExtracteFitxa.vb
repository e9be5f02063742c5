' Shows the ledger extract of one account: every entry line whose account code starts with the
' typed code, from the current company and from up to three additional company files. The lines
' are merged into a temporary Extracte table and bound to the grid with debit, credit and running
' balance. zDGV1Carregar is the single rebuild path, and most controls end by calling it, usually
' after zActualitzarDadesCompte has loaded the account into mClsGwCompte and refilled the currency
' combo. State is shared through the globals LaActual, LaTemporal and LaComparada, and through
' pbTriatNota with the note editor. Each row keeps a source number (0 for the current company, 1
' to 3 for the additional files) that later decides colouring, which rows may be edited and which
' file is opened. The print preview points a Crystal Reports file at the same temporary database,
' with sort order and parameters taken from the form's options.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Each rebuild empties the temporary table through LaTemporal and refills it, so the grid rows
''' reflect the files as of the last reload, not live data.
''' </summary>
Public Class frmExtracteFitxa
    ''' <summary>
    ''' Set by the caller before Show. Me_Shown copies it into txtCompte once and loads it; an empty
    ''' value leaves the form waiting for the user to pick an account.
    ''' </summary>
    Public mCompte As String = ""

    ''' <summary>
    ''' Holds the account being shown. zActualitzarDadesCompte fills it, zDGV1Carregar reloads it to
    ''' read the accumulated totals, and the previous/next buttons and zConfigurarDGV read it.
    ''' </summary>
    Private mClsGwCompte As New clsGwCompte
    ''' <summary>
    ''' Writes verification flags and notes for entry lines; the double-click handler also uses it
    ''' to load a single line for the note editor.
    ''' </summary>
    Private mClsGwAssentDet As New clsGwAssentDet
    ''' <summary>
    ''' Reset to True in Me_Load and cleared by the first Shown event, so later activations do not
    ''' reload the account.
    ''' </summary>
    Private mPrimeraActivació As Boolean = True
    Private mMiss As String = ""

    ''' <summary>
    ''' Index of the last row after a reload; the current cell is placed on that row.
    ''' </summary>
    Private mDGV1_Fila As Integer = 0
    ''' <summary>
    ''' Column index of the date column, recorded by zConfigurarDGV and used whenever CurrentCell is
    ''' set, since a cell in a hidden column cannot become current.
    ''' </summary>
    Private mDGV1_PrimeraColumnaVisible As Integer = 0

    ''' <summary>
    ''' Connection built with the read-only connection string for the main query. It is rebuilt with
    ''' the writable string when a note is edited, and closed and disposed when the form closes.
    ''' </summary>
    Private mConexió As New System.Data.OleDb.OleDbConnection

    ''' <summary>
    ''' False while the grid is being rebuilt and True only after a complete load. The
    ''' additional-file checkboxes reload only when it is True, which also stops their
    ''' CheckedChanged from starting a second load when zDGV1Carregar itself unchecks a box.
    ''' </summary>
    Private mDGV1Carregat As Boolean = False

    ''' <summary>
    ''' Three slots, index 0 to 2 for the files in boxes B, C and D, holding the account's
    ''' description in each additional file. They are filled during loading and passed to the
    ''' report.
    ''' </summary>
    Private mCompteDescripcióAddicional(2) As String
    ''' <summary>
    ''' Same indexing as the descriptions: the company name of each additional file, left empty when
    ''' that file was not loaded.
    ''' </summary>
    Private mNomEmpresaAddicional(2) As String

    ''' <summary>
    ''' True while zCarregarComboDivises repopulates the combo, so the SelectedValueChanged handler
    ''' does not start a reload for each item change.
    ''' </summary>
    Private mCarregantComboDivises As Boolean = False
    Private mActiu As Boolean = False


    ''' <summary>
    ''' Checked state of optData, recorded by the other sort options after they reload.
    ''' optData_Click reloads only when optData's state differs from it. Because it starts at True,
    ''' clicking Data while it is still the initial choice does nothing.
    ''' </summary>
    Private mOptDataAnteriorChecked As Boolean = True

    ''' <summary>
    ''' Set in Me_Load from the saved EstilInicial setting; it chooses TriaCompteClassic instead of
    ''' TriaCompte when picking an account.
    ''' </summary>
    Private mEstilClassic As Boolean = False

    ''' <summary>
    ''' Runs only on the first show. It loads the account and the grid when the caller set mCompte
    ''' before showing the form.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If Not mPrimeraActivació Then Exit Sub

            mPrimeraActivació = False
            ' The text box is filled before loading because both zActualitzarDadesCompte and
            ' zDGV1Carregar read the account code from txtCompte, not from mCompte.
            txtCompte.Text = mCompte
            If txtCompte.Text <> "" Then zActualitzarDadesCompte()
            If txtCompte.Text <> "" Then zDGV1Carregar()

        Catch ex As Exception
            ' Errors are shown with the form and method name instead of propagating; many handlers
            ' below end the same way.
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the form closes: it unchecks the menu item tied to this form, saves position and
    ''' size, then releases the form's connection and the temporary Extracte table and closes the
    ''' temporary database.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The same pattern btnLlistatConfigurable uses for the listing form: the menu item's
            ' check mark stands for the form being open, so it is cleared on close.
            pbfrmMenúGeneral.mnuLlistatsExtractesDeCompteExtracteIndividual.Checked = False

            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            If Not IsNothing(mConexió) Then
                mConexió.Close()
                mConexió.Dispose()
            End If

            ' The temporary table and adapter are released only when LaTemporal has a connection.
            ' A failed close is reported together with the temporary file path.
            If Not IsNothing(LaTemporal.Connexió) Then
                LaTemporal.ExtracteTable.Clear()
                LaTemporal.ExtracteTable.Dispose()
                LaTemporal.ExtracteAdapter.Dispose()

                If Not LaTemporal.TancarConnexió() Then MsgBox("error en TancarConexió de " & LaTemporal.Camí)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the form before it is shown. It empties the combo, shows the currency group only
    ''' for companies with the currency option, restores geometry, relabels controls for other
    ''' languages and reads the preferred account-picker style.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            ' Cleared so that no additional-file checkbox reloads the grid before the first load.
            mDGV1Carregat = False
            comboDivises.Items.Clear()
            grpDivises.Visible = LaActual.OpcióDivisa
            lblCompteDescripció.Text = ""

            ' Set again here so that the Shown handler loads mCompte even when the form instance
            ' is reused.
            mPrimeraActivació = True

            ' Rows come from the temporary extract, so adding and deleting through the navigator
            ' is hidden.
            With Me.BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
            End With

            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            ' Width and height are also capped by the size of pbfrmlogo. For example, a saved
            ' width of 1200 with pbfrmlogo 1000 wide gives 1000.
            Me.Width = Math.Min(FormSettingWidth(Me.Name, 950, 950, pbXmax), pbfrmlogo.Width)
            Me.Height = Math.Min(FormSettingHeight(Me.Name, 600, 600, pbYmax), pbfrmlogo.Height)

            ' This runs only when the language is not "CA". Each control with a Tag gets its Text
            ' from Trad for that tag, with the current text passed as the second argument.
            ' Controls inside groups are reached one level deep, and only when the group's name
            ' starts with "grp" in any case; deeper nesting is not visited.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)

                For Each ctrl In Controls
                    If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text)
                    'grups
                    If LCase(Strings.Left(CType(ctrl, Object).name, 3)) = "grp" Then
                        For Each ctrl2 In ctrl.Controls
                            If ctrl2.tag <> "" Then ctrl2.text = Trad(ctrl2.tag, ctrl2.text)
                        Next
                    End If
                Next

                ' Context menu items are handled separately because they are not part of the
                ' form's Controls collection.
                For Each mnu As ToolStripMenuItem In ContextMenuStripV.Items
                    If Not IsNothing(mnu.Tag) Then mnu.Text = Trad(mnu.Tag, mnu.Text, True)
                Next
            End If

            'Estil
            Dim XPossibleEstil As String = GetSetting(Application.ProductName, "Settings", "EstilInicial", "")
            ' Either spelling of the setting value selects the classic picker.
            If XPossibleEstil = "Taula" Or XPossibleEstil = "Tabla" Then mEstilClassic = True

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaCompte_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCompte.Click
        zTriaCompte()
        Me.Refresh()
    End Sub

    Private Sub txtCompte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCompte.KeyDown
        ' F1 in the account box opens the same picker as the button.
        If e.KeyValue = Keys.F1 Then zTriaCompte()
    End Sub

    Private Sub txtCompte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompte.KeyPress
        ' Enter is swallowed and turned into Tab, so focus leaves the box and Validated loads the
        ' account just as if the user had tabbed out.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}") ' Emulación de la pulsación de tabulador 
        End If
    End Sub

    ''' <summary>
    ''' Runs after the account box loses focus. A blank box does nothing, so the previous grid
    ''' stays. Otherwise the code is passed through ExpandirPunt with LaActual.NivellMaxLong and the
    ''' result is written back before the lookup.
    ''' </summary>
    Private Sub txtCompte_Validated(sender As Object, e As System.EventArgs) Handles txtCompte.Validated
        Try
            If Trim(txtCompte.Text) <> "" Then
                txtCompte.Text = ExpandirPunt(txtCompte.Text, LaActual.NivellMaxLong)
                zActualitzarDadesCompte()
                zDGV1Carregar()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the account picker in the chosen style. When it returns a code, the account is loaded,
    ''' the grid rebuilt and the effects button updated; an empty return leaves everything
    ''' unchanged.
    ''' </summary>
    Private Sub zTriaCompte()
        Try
            Dim xCodiSortida As String = ""

            If mEstilClassic Then
                ' The classic picker starts from an empty code, while the other picker starts from
                ' whatever is already typed.
                xCodiSortida = TriaCompteClassic(xCodiSortida)
            Else
                xCodiSortida = TriaCompte(txtCompte.Text)
            End If

            If xCodiSortida <> "" Then
                txtCompte.Text = xCodiSortida
                zActualitzarDadesCompte()
                zDGV1Carregar()
                zMostrarBotoEfectes()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the typed code into mClsGwCompte and shows its description. If no account is found,
    ''' ComCodi is empty, so the box is cleared and refocused; the zDGV1Carregar call that each
    ''' caller makes next then sees an empty code and only blanks the grid and totals. On success
    ''' the grid is marked stale and, for currency companies, the currency combo is refilled for the
    ''' new account.
    ''' </summary>
    Private Sub zActualitzarDadesCompte()
        ' Appending "" turns a Nothing text into an empty string.
        mClsGwCompte.Carregar(LaActual, txtCompte.Text & "")
        lblCompteDescripció.Text = mClsGwCompte.ComDescripció

        If mClsGwCompte.ComCodi = "" Then
            MsgBox(Trad(1054.83, "Compte inexistent") & ": " & txtCompte.Text, MsgBoxStyle.Exclamation)
            txtCompte.Text = ""
            txtCompte.Focus()
        Else
            mDGV1Carregat = False
            If LaActual.OpcióDivisa Then zCarregarComboDivises()
        End If
    End Sub

    ''' <summary>
    ''' Fills the currency combo with the distinct currencies used by lines of the account and its
    ''' sub-accounts, since the pattern is the code followed by %. With more than one currency, an
    ''' extra first item ("*-" plus Trad's text for Totes) is added and selected. A single currency
    ''' is added and selected alone, and no lines leave the combo empty. For example, currencies ""
    ''' and "USD" give the items "*-Totes", "", "USD" with the first one selected.
    ''' </summary>
    Private Sub zCarregarComboDivises()
        mCarregantComboDivises = True

        Try
            ' AsdIdDivisa & '' turns a null currency into an empty string, so lines without a
            ' currency fall into the same group as lines with an empty code. The "?" marker is
            ' positional in OleDb, so the parameter name passed to AddWithValue plays no part.
            Dim xSQL As String = "SELECT AsdIdDivisa & '' As xDivisa From AssentDet Where AsdCompte like ? " &
                "Group By AsdIdDivisa & ''"
            Dim xConexió As OleDb.OleDbConnection = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            Dim xAdaptador As New OleDb.OleDbDataAdapter(xSQL, xConexió)
            xAdaptador.SelectCommand.Parameters.AddWithValue("?", mClsGwCompte.ComCodi & "%")
            Dim xDT As New DataTable
            Dim xDR As DataRow

            xAdaptador.Fill(xDT)
            comboDivises.Items.Clear()
            If xDT.Rows.Count > 0 Then
                If xDT.Rows.Count > 1 Then
                    comboDivises.Items.Add("*-" & Trad(113.001, "Totes"))

                    For Each xDR In xDT.Rows
                        With xDR
                            comboDivises.Items.Add(xDR("xDivisa"))
                        End With
                    Next

                    ' The first item is the "all" entry: zDGV1Carregar, zConfigurarDGV and the
                    ' report treat combo text equal to item 0 as no currency filter.
                    comboDivises.Text = comboDivises.Items(0).ToString
                Else
                    comboDivises.Items.Add(xDT.Rows(0)("xDivisa"))
                    comboDivises.Text = xDT.Rows(0)("xDivisa")
                End If
            End If
            xDT.Clear()
            xDT.Dispose()
            xAdaptador.Dispose()
            xConexió.Close()
            xConexió.Dispose()

            mCarregantComboDivises = False

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole extract. It blanks the grid and totals, exits if the code is empty, and
    ''' recreates and empties the temporary table. It then copies matching lines of the current
    ''' company (source 0) and of each checked additional file (sources 1 to 3), sorts the table by
    ''' the chosen option, binds it and writes running balances into it. When xFila is 0 or more,
    ''' that row is reselected afterwards so that toggles and note edits keep the user's place.
    ''' </summary>
    Private Sub zDGV1Carregar(Optional ByVal xFila As Integer = -1)
        ' Stays False until the very end, so a failure anywhere leaves the form marked as not
        ' loaded.
        mDGV1Carregat = False

        ' Unbinding first means a reload that stops early leaves an empty grid rather than the
        ' previous account's rows.
        dgv1.DataSource = Nothing
        dgv1.Refresh()

        lblTotalDeure.Text = ""
        lblTotalDeure.Refresh()
        lblTotalHaver.Text = ""
        lblTotalHaver.Refresh()
        lblTotalSaldo.Text = ""
        lblTotalSaldo.Refresh()

        Dim xCompte As String = Trim(txtCompte.Text)
        If Trim(xCompte) = "" Then
            Exit Sub
        Else
            Dim xEntrem As Boolean = False

            Dim xDeureA As Double = 0, xHaverA As Double = 0
            Dim xDeure As Double = 0, xHaver As Double = 0

            Try
                Cursor = Cursors.WaitCursor

                '***************************************************************************
                '*** creant temporal
                If LaTemporal.CreaDbTemporal() Then
                    ' Both the temporary database and its Extracte table must be ready; otherwise
                    ' the cursor is restored and the grid stays unbound.
                    If LaTemporal.Extracte_BuidariObrir() Then
                        xEntrem = True
                    End If
                End If
                If Not xEntrem Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If

                '***************************************************************************
                Dim xSQL As String = "SELECT AssentCap.*, AssentDet.*, IIf(IsNull(AsdnNota),'',Trim(Left(AsdnNota,200))) AS xHiHaNota, " &
                    "Comptes.ComDescripció FROM ((AssentCap LEFT JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " &
                        "LEFT JOIN AssentDetNotes ON AssentDet.AsdIdDet = AssentDetNotes.AsdnIdDet) LEFT JOIN " &
                        "Comptes ON AssentDet.AsdCompte = Comptes.ComCodi WHERE AsdCompte like ?"
                ' Parameters are filled in list order to match the "?" markers: first the account
                ' pattern, then the currency when a filter applies. The statement above is reused
                ' unchanged for every additional file, so any clause added to it applies to them
                ' too. Notes come back cut to their first 200 characters and trimmed, with an
                ' absent note returned as an empty string.
                Dim xParàmetres As New List(Of Object)
                xParàmetres.Add(xCompte & "%")

                ' Verification filter: Sí keeps verified lines, No keeps unverified ones, and Tots
                ' adds nothing.
                If optVerificacióSí.Checked Then xSQL &= " And AsdVerificat"
                If optVerificacióNo.Checked Then xSQL &= " And Not AsdVerificat"

                ' A currency clause is added only when the combo lists several currencies and the
                ' "all" entry is not chosen; with a single currency every line already uses it.
                ' Example: items "*-Totes", "EUR", "USD" with text "USD" add AsdIdDivisa = ? with
                ' the value "USD".
                If LaActual.OpcióDivisa Then
                    If comboDivises.Items.Count > 1 Then
                        If comboDivises.Text <> comboDivises.Items(0) Then
                            xSQL &= " And AsdIdDivisa = ?"
                            xParàmetres.Add(comboDivises.Text)
                        End If
                    End If
                End If

                ' This is the order in which rows are added; the order shown in the grid is set
                ' later by Extracte_Refrescar from the sort option.
                xSQL &= " Order by AscData, AscTipus, AscDiari & '', AscNúmero, AsdLínia"

                ' Opened with the read-only connection string and closed once the rows have been
                ' copied.
                mConexió = New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
                mConexió.Open()
                Dim xAdaptador As New OleDb.OleDbDataAdapter(xSQL, mConexió)
                For Each xValor As Object In xParàmetres
                    xAdaptador.SelectCommand.Parameters.AddWithValue("?", xValor)
                Next
                Dim xDT As New DataTable
                xAdaptador.Fill(xDT)

                Dim xDR As DataRow
                Dim xCanvi As Double = 0

                ' Copies each line into the temporary table with source 0 and accumulates the
                ' debit and credit totals from AsdImport.
                For Each xDR In xDT.Rows
                    With xDR
                        ' The rate is the currency amount divided by the base amount, and a zero
                        ' or null base amount gives 0 instead. Example: AsdImportDivisa 110 and
                        ' AsdImport 100 give 1.1. Without the currency option the rate stays at
                        ' its initial 0.
                        If LaActual.OpcióDivisa Then
                            If NullToZero(.Item("AsdImport")) = 0 Then
                                xCanvi = 0
                            Else
                                xCanvi = Divideix(NullToZero(.Item("AsdImportDivisa")), .Item("AsdImport"))
                            End If
                        End If

                        ' A blank entry type is stored as "Q". The amount goes into the debit
                        ' column when AsdDH is "D" and into the credit column otherwise, for both
                        ' the base amount and the currency amount.
                        LaTemporal.Extracte_AddRecord(0, CStr(.Item("AscDiari") & ""),
                            .Item("AscNúmero"),
                            .Item("AscIdCap"),
                            .Item("AscData"),
                            CStr(IIf(CStr(.Item("AscTipus") & "") = "", "Q", .Item("AscTipus"))),
                            .Item("AsdIdDet"),
                            .Item("AsdLínia"),
                            CStr(.Item("AsdCompte") & ""),
                            CStr(.Item("ComDescripció") & ""),
                            CStr(.Item("AsdCentreCost") & ""),
                            CStr(.Item("AsdDescripció") & ""),
                            Trim(CStr(.Item("AsdControl") & "")),
                            CStr(.Item("AsdDH") & ""),
                            CType(.Item("AsdImport"), Double),
                            CType(IIf(CStr(.Item("AsdDH") & "") = "D", .Item("AsdImport"), 0), Double),
                            CType(IIf(CStr(.Item("AsdDH") & "") = "D", 0, .Item("AsdImport")), Double),
                            0,
                            CBool(.Item("AsdVerificat")),
                            CType(NullToZero(.Item("AsdImportDivisa")), Double),
                            CType(IIf(CStr(.Item("AsdDH") & "") = "D", NullToZero(.Item("AsdImportDivisa")), 0), Double),
                            CType(IIf(CStr(.Item("AsdDH") & "") = "D", 0, NullToZero(.Item("AsdImportDivisa"))), Double),
                            0,
                            CStr(.Item("AsdIdDivisa") & ""),
                            CStr(.Item("AsdTipus") & ""),
                            CStr(.Item("xHiHaNota")), xCanvi)

                        ' Any value other than "D" counts as credit, matching the split above.
                        If .Item("AsdDH") = "D" Then
                            xDeure += .Item("AsdImport")
                        Else
                            xHaver += .Item("AsdImport")
                        End If
                    End With
                Next

                xDT.Dispose()
                xAdaptador.Dispose()
                mConexió.Close()

                ' The account is reloaded here so that its accumulated debit and credit are read
                ' as they stand after the query.
                mClsGwCompte.Carregar(LaActual, xCompte)

                ' The accumulated figures are checked only when neither the verification filter
                ' nor the currency filter narrows the lines. The totals at this point cover the
                ' current company only, because additional files are added afterwards. Differences
                ' are rounded to 2 decimals: a sum of 1500.004 against 1500.00 rounds to 0 and
                ' gives no warning, while 1500.02 does.
                Dim xComprovarAcumulats As Boolean = optVerificacióTots.Checked
                If xComprovarAcumulats AndAlso LaActual.OpcióDivisa Then
                    If comboDivises.Items.Count > 1 Then xComprovarAcumulats = (comboDivises.Text = comboDivises.Items(0))
                End If

                If xComprovarAcumulats Then
                    If (Math.Round(xDeure - mClsGwCompte.ComDeure(13), 2) <> 0) Or (Math.Round(xHaver - mClsGwCompte.ComHaver(13), 2) <> 0) Then
                        mMiss = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes")
                        mMiss &= ":" & fCR() &
                            Trad(27, "Deure") & ": " & mClsGwCompte.ComDeure(13) & fCR(1) &
                            Trad(28, "Haver") & ": " & mClsGwCompte.ComHaver(13)
                        mMiss &= fCR(2) & Trad(3501.002, "Caldrà que efectueu el procés -Reacumular els assentaments-") & fCR(1) & Trad(3501.003, "Menú Gral. / Utilitats / Comptabilitat actual")
                        MsgBox(mMiss, MsgBoxStyle.Exclamation)
                    End If
                End If

                'incourem els registres de la comptabilitat comparada
                Dim xHiHaAddicional As Boolean = False
                Dim xAddicional As String = ""
                Dim xClsGwCompte As New clsGwCompte
                Dim ConexióC As New System.Data.OleDb.OleDbConnection

                ' Index i values 0, 1 and 2 stand for boxes B, C and D, and rows from file i get
                ' source number i + 1. The description and company-name slots are cleared first,
                ' so a file that is unchecked or fails to load passes empty values to the report.
                For i As Byte = 0 To 2
                    mNomEmpresaAddicional(i) = ""
                    mCompteDescripcióAddicional(i) = ""

                    Select Case i
                        Case 0
                            xHiHaAddicional = chkAddicionalB.Checked
                            xAddicional = txtAddicionalB.Text
                        Case 1
                            xHiHaAddicional = chkAddicionalC.Checked
                            xAddicional = txtAddicionalC.Text
                        Case 2
                            xHiHaAddicional = chkAddicionalD.Checked
                            xAddicional = txtAddicionalD.Text
                    End Select

                    ' A slot is used only when its box is checked and holds a path to an existing
                    ' file; a checked box whose file does not exist is skipped without changing
                    ' the box.
                    If xHiHaAddicional And (xAddicional <> "") Then
                        If System.IO.File.Exists(xAddicional) Then
                            ' LaComparada is emptied before and after each file because a single
                            ' object serves all three slots.
                            LaComparada.Buidar()

                            If LaComparada.Carregar(xAddicional, False, False, True) Then

                                ' The same typed code is looked up in the additional file. If its
                                ' description is not already part of the label, it is appended
                                ' after " // " and the label turns red.
                                xClsGwCompte.Carregar(LaComparada, txtCompte.Text)
                                mCompteDescripcióAddicional(i) = xClsGwCompte.ComDescripció

                                If InStr(lblCompteDescripció.Text, xClsGwCompte.ComDescripció) = 0 Then
                                    lblCompteDescripció.ForeColor = Color.Red
                                    lblCompteDescripció.Text &= "  //  " & xClsGwCompte.ComDescripció
                                End If

                                ' The additional file is read with its own connection string but
                                ' with the same statement and parameters as the current company.
                                ConexióC = New System.Data.OleDb.OleDbConnection(LaComparada.CadenaConnexió)
                                ConexióC.Open()

                                mNomEmpresaAddicional(i) = LaComparada.Nom

                                Dim AdaptadorC As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(xSQL, ConexióC)
                                For Each xValor As Object In xParàmetres
                                    AdaptadorC.SelectCommand.Parameters.AddWithValue("?", xValor)
                                Next
                                Dim DTC As New DataTable
                                Dim DRC As DataRow

                                AdaptadorC.Fill(DTC)

                                ' The rate is reset for each file and then computed as above.
                                ' Additional rows add to the same debit and credit totals, so the
                                ' labels show the combined sum of all sources.
                                xCanvi = 0
                                For Each DRC In DTC.Rows
                                    With DRC
                                        If LaActual.OpcióDivisa Then
                                            If NullToZero(.Item("AsdImport")) = 0 Then
                                                xCanvi = 0
                                            Else
                                                xCanvi = Divideix(NullToZero(.Item("AsdImportDivisa")), .Item("AsdImport"))
                                            End If
                                        End If

                                        ' Same mapping as for the current company, except that the
                                        ' source number is i + 1.
                                        LaTemporal.Extracte_AddRecord(i + 1, CStr(.Item("AscDiari") & ""),
                                               .Item("AscNúmero"),
                                               .Item("AscIdCap"),
                                               .Item("AscData"),
                                               CStr(IIf(CStr(.Item("AscTipus") & "") = "", "Q", .Item("AscTipus"))),
                                               .Item("AsdIdDet"),
                                               .Item("AsdLínia"),
                                               CStr(.Item("AsdCompte") & ""),
                                               CStr(.Item("ComDescripció") & ""),
                                               CStr(.Item("AsdCentreCost") & ""),
                                               CStr(.Item("AsdDescripció") & ""),
                                               Trim(CStr(.Item("AsdControl") & "")),
                                               CStr(.Item("AsdDH") & ""),
                                               CType(.Item("AsdImport"), Double),
                                               CType(IIf(CStr(.Item("AsdDH") & "") = "D", .Item("AsdImport"), 0), Double),
                                               CType(IIf(CStr(.Item("AsdDH") & "") = "D", 0, .Item("AsdImport")), Double),
                                               0,
                                               CBool(.Item("AsdVerificat")),
                                               CType(NullToZero(.Item("AsdImportDivisa")), Double),
                                               CType(IIf(CStr(.Item("AsdDH") & "") = "D", NullToZero(.Item("AsdImportDivisa")), 0), Double),
                                               CType(IIf(CStr(.Item("AsdDH") & "") = "D", 0, NullToZero(.Item("AsdImportDivisa"))), Double),
                                               0,
                                               CStr(.Item("AsdIdDivisa") & ""),
                                               CStr(.Item("AsdTipus") & ""),
                                               CStr(.Item("xHiHaNota")), xCanvi)

                                        If .Item("AsdDH") = "D" Then
                                            xDeure += .Item("AsdImport")
                                        Else
                                            xHaver += .Item("AsdImport")
                                        End If
                                    End With
                                Next

                                LaComparada.Buidar()

                                ConexióC.Close()
                                ConexióC.Dispose()
                                AdaptadorC.Dispose()
                                DTC.Dispose()
                            Else
                                ' When the file cannot be loaded as a company, its box is cleared
                                ' and unchecked. mDGV1Carregat is False at this point, so the
                                ' checkbox's change handler does not start a nested reload.
                                Select Case i
                                    Case 0
                                        txtAddicionalB.Text = ""
                                        chkAddicionalB.Checked = False
                                    Case 1
                                        txtAddicionalC.Text = ""
                                        chkAddicionalC.Checked = False
                                    Case 2
                                        txtAddicionalD.Text = ""
                                        chkAddicionalD.Checked = False
                                End Select
                            End If
                        End If
                    End If
                Next

                '*** Refrescant
                Dim xOrdre As String = ""

                ' Each sort option maps to an ORDER BY list for the temporary table. In all five
                ' lists the source number is a tiebreaker before diary, number and line, so lines
                ' of one entry from one source stay together. The Import order sorts by AsdImport
                ' whether the line is debit or credit.
                If optData.Checked Then xOrdre = "Extr_AscData, Extr_AscTipus, Extr_Comparada, Extr_AscDiari & '', Extr_AscNúmero, Extr_AsdLínia"
                If optNúmero.Checked Then xOrdre = "Extr_Comparada, Extr_AscDiari & '', Extr_AscNúmero, Extr_AsdLínia"
                If optImport.Checked Then xOrdre = "Extr_AsdImport, Extr_AscData, Extr_Comparada, Extr_AscDiari & '', Extr_AscNúmero, Extr_AsdLínia"
                If optControl.Checked Then xOrdre = "Extr_AsdControl & '', Extr_AscData, Extr_Comparada, Extr_AscDiari & '', Extr_AscNúmero, " & "Extr_AsdLínia"
                If optDescripció.Checked Then xOrdre = "Extr_AsdDescripció & '', Extr_AscData, Extr_Comparada, Extr_AscDiari & '', " & "Extr_AscNúmero, Extr_AsdLínia"

                ' Extract rows are put in this order in ExtracteTable, which is bound below and
                ' walked for balances.
                LaTemporal.Extracte_Refrescar(xOrdre)

                '***************************************************************************
                '*** Totals auxiliar temporal mostrats en labels
                lblTotalDeure.Text = Format(xDeure + xDeureA, LaActual.NumFormat)
                lblTotalDeure.Refresh()
                lblTotalHaver.Text = Format(xHaver + xHaverA, LaActual.NumFormat)
                lblTotalHaver.Refresh()
                lblTotalSaldo.Text = Format(xDeure + xDeureA - xHaver - xHaverA, LaActual.NumFormat)
                lblTotalSaldo.Refresh()

                '*** carregar BindingSource amb dades de DT auxiliar de temporals.extracte
                BS_DGV.DataSource = LaTemporal.ExtracteTable
                ' The navigator and the grid share BS_DGV, so moving in one moves the other.
                BN_DGV.BindingSource = BS_DGV

                '*** pasar dades del BindingSource al DGV
                dgv1.DataSource = BS_DGV

                ' Must run after binding, because it looks up the bound columns by name.
                zConfigurarDGV()

                dgv1.Refresh()

                ' The current cell goes to the last row, in the date column.
                If dgv1.Rows.Count > 0 Then
                    mDGV1_Fila = dgv1.Rows.Count - 1
                    If mDGV1_Fila >= 0 Then dgv1.CurrentCell = dgv1(mDGV1_PrimeraColumnaVisible, mDGV1_Fila)
                End If

                Dim xControlAnterior As String = ""
                Dim xSaldo As Double = 0, xSaldoDivisa As Double = 0

                ' Running balances are computed over the table rows in the order the table holds
                ' after Extracte_Refrescar and written back into Extr_Saldo and Extr_SaldoDivisa.
                ' D adds and anything else subtracts, with rounding to 2 decimals at every step.
                ' With the Control order, the balance restarts at each new control value, compared
                ' trimmed and ignoring case. Example: control "a" D 100, "A" H 30, "B" D 50 gives
                ' 100, 70, 50.
                For Each LaTemporal.ExtracteRow In LaTemporal.ExtracteTable.Rows
                    With LaTemporal.ExtracteRow
                        If optControl.Checked Then
                            If xControlAnterior <> UCase(Trim(CStr(.Item("Extr_AsdControl") & ""))) Then
                                xSaldo = 0
                                xSaldoDivisa = 0
                                xControlAnterior = UCase(Trim(CStr(.Item("Extr_AsdControl") & "")))
                            End If
                        End If

                        If .Item("Extr_AsdDH") = "D" Then
                            xSaldo = Math.Round(xSaldo + .Item("Extr_AsdImport"), 2)
                            xSaldoDivisa = Math.Round(xSaldoDivisa + .Item("Extr_AsdImportDivisa"), 2)
                        Else
                            xSaldo = Math.Round(xSaldo - .Item("Extr_AsdImport"), 2)
                            xSaldoDivisa = Math.Round(xSaldoDivisa - .Item("Extr_AsdImportDivisa"), 2)
                        End If

                        .Item("Extr_Saldo") = Math.Round(xSaldo, 2)
                        .Item("Extr_SaldoDivisa") = Math.Round(xSaldoDivisa, 2)
                    End With
                Next

                dgv1.Refresh()
                ' The grid is marked loaded only here; from now on, checkbox changes trigger a
                ' reload.
                mDGV1Carregat = True

                Cursor = Cursors.Default
                Me.Enabled = True

                ' Restores the row the caller had before reloading; it is selected and made
                ' current in the date column.
                If xFila >= 0 Then
                    dgv1.Rows(xFila).Selected = True
                    dgv1.CurrentCell = dgv1(mDGV1_PrimeraColumnaVisible, xFila)
                End If

            Catch ex As Exception
                MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub optData_Click(sender As Object, e As System.EventArgs) Handles optData.Click
        ' Reloads only when optData's state differs from the last state recorded by another sort
        ' option.
        If optData.Checked <> mOptDataAnteriorChecked Then zDGV1Carregar()
    End Sub

    ''' <summary>
    ''' This handler and the three below it reload every time, then record that Data is now
    ''' unchecked.
    ''' </summary>
    Private Sub optNúmero_Click(sender As Object, e As System.EventArgs) Handles optNúmero.Click
        zDGV1Carregar()
        mOptDataAnteriorChecked = optData.Checked
    End Sub

    Private Sub optImport_Click(sender As Object, e As System.EventArgs) Handles optImport.Click
        zDGV1Carregar()
        mOptDataAnteriorChecked = optData.Checked
    End Sub

    Private Sub optControl_Click(sender As Object, e As System.EventArgs) Handles optControl.Click
        zDGV1Carregar()
        mOptDataAnteriorChecked = optData.Checked
    End Sub

    Private Sub optDescripció_Click(sender As Object, e As System.EventArgs) Handles optDescripció.Click
        zDGV1Carregar()
        mOptDataAnteriorChecked = optData.Checked
    End Sub

    ''' <summary>
    ''' Clicking the verified checkbox toggles verification of that line in the current company;
    ''' rows from additional files get a message instead. The new value is the inverse of the cell,
    ''' saved by DesarVerificacio under the line's id. On success the grid is rebuilt, because its
    ''' cells are read-only and show only the temporary copy.
    ''' </summary>
    Private Sub dgv1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick
        Try
            If dgv1.Columns(e.ColumnIndex).Name = "Extr_AsdVerificat" Then
                ' The row kept for restoring is the current cell's, read before the reload.
                Dim xFila As Integer = dgv1.CurrentCell.RowIndex
                If dgv1.Rows(e.RowIndex).Cells("Extr_Comparada").Value = 0 Then
                    Dim xNovaVerificació As Boolean = Not (dgv1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                    Dim LngAsdIdDet As Long = dgv1.Rows(e.RowIndex).Cells("Extr_AsdIdDet").Value

                    If mClsGwAssentDet.DesarVerificacio(LngAsdIdDet, xNovaVerificació) Then zDGV1Carregar(xFila)
                Else
                    ' The message ends with the current company's path, the only file this form
                    ' changes.
                    Dim xMiss As String = Trad("Només es poden modificar assentaments de la comptabilitat {ES} Solo se pueden modificar asientos de la contabilidad ", "")
                    xMiss &= LaActual.Camí
                    MsgBox(xMiss, MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' A right-click on the verified column opens the menu whose items call
    ''' DesarVerificacioTotElCompte with "S", "N" or "I". The menu appears 200 pixels left of and
    ''' 100 pixels above the cell's top-left corner.
    ''' </summary>
    Private Sub dgv1_CellMouseClick(sender As System.Object, e As DataGridViewCellMouseEventArgs) Handles dgv1.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If dgv1.Columns(e.ColumnIndex).Name = "Extr_AsdVerificat" Then
                Dim xRECT_Cell As New System.Drawing.Rectangle
                xRECT_Cell = dgv1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)

                Dim positionX As Integer = xRECT_Cell.Location.X - 200
                Dim positionY As Integer = xRECT_Cell.Location.Y - 100
                ContextMenuStripV.Show(dgv1, New Point(positionX, positionY))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides amounts by painting their text in the cell's background colour: the debit cell on H
    ''' lines, the credit cell on D lines, and zero currency amounts and rates. A negative amount on
    ''' the shown side is red. Date, number and line cells of rows from additional files take the
    ''' colour of the matching checkbox: B for source 1, C for 2 and D for 3.
    ''' </summary>
    Private Sub dgv1_CellFormatting1(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting

        Select Case dgv1.Columns(e.ColumnIndex).Name
            Case "Extr_Deure" 'Deure
                If dgv1.Rows(e.RowIndex).Cells("Extr_AsdDH").Value = "H" Then
                    e.CellStyle.ForeColor = e.CellStyle.BackColor
                ElseIf NullToZero(dgv1.Rows(e.RowIndex).Cells("Extr_AsdImport").Value) < 0 Then
                    e.CellStyle.ForeColor = Color.Red
                End If
            Case "Extr_Haver" 'Haver
                If dgv1.Rows(e.RowIndex).Cells("Extr_AsdDH").Value = "D" Then
                    e.CellStyle.ForeColor = e.CellStyle.BackColor
                ElseIf NullToZero(dgv1.Rows(e.RowIndex).Cells("Extr_AsdImport").Value) < 0 Then
                    e.CellStyle.ForeColor = Color.Red
                End If
            Case "Extr_AsdImportDivisa"
                If e.Value = 0 Then e.CellStyle.ForeColor = e.CellStyle.BackColor
            Case "Extr_Canvi"
                If e.Value = 0 Then e.CellStyle.ForeColor = e.CellStyle.BackColor

            Case "Extr_AscData", "Extr_AscNúmero", "Extr_AsdLínia"
                If dgv1.Rows(e.RowIndex).Cells("Extr_Comparada").Value = 1 Then e.CellStyle.BackColor = chkAddicionalB.BackColor
                If dgv1.Rows(e.RowIndex).Cells("Extr_Comparada").Value = 2 Then e.CellStyle.BackColor = chkAddicionalC.BackColor
                If dgv1.Rows(e.RowIndex).Cells("Extr_Comparada").Value = 3 Then e.CellStyle.BackColor = chkAddicionalD.BackColor

        End Select

    End Sub

    ''' <summary>
    ''' Each verification option rebuilds the grid with its filter.
    ''' </summary>
    Private Sub optVerificacióTots_Click(sender As System.Object, e As System.EventArgs) Handles optVerificacióTots.Click
        zDGV1Carregar()
    End Sub

    Private Sub optVerificacióNo_Click(sender As System.Object, e As System.EventArgs) Handles optVerificacióNo.Click
        zDGV1Carregar()
    End Sub

    Private Sub optVerificacióSí_Click(sender As System.Object, e As System.EventArgs) Handles optVerificacióSí.Click
        zDGV1Carregar()
    End Sub

    Private Sub comboDivises_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles comboDivises.SelectedValueChanged
        ' Reloads when the user picks a currency; this is suppressed while the combo is being
        ' filled.
        If Not mCarregantComboDivises Then
            zDGV1Carregar()
        End If
    End Sub

    ''' <summary>
    ''' Opens the full entry form for the selected line. Lines of the current company open on
    ''' LaActual. Lines from an additional file first load that file into LaComparada from the box
    ''' matching their source; if that load fails, nothing opens.
    ''' </summary>
    Private Sub btnAssentament_Click(sender As System.Object, e As System.EventArgs) Handles btnAssentament.Click
        Dim xFrm As New frmAssentamentFitxa
        Dim xCompte As String = ""
        Dim Comparada As Integer
        ' An empty statement has no line to open.
        If IsNothing(dgv1.CurrentRow) Then Exit Sub
        ' The source number decides which file is opened: 0 is the current company, and 1 to 3 are
        ' the paths in boxes B, C and D.
        Comparada = CInt(dgv1.CurrentRow.Cells("Extr_Comparada").Value)

        Try
            If Comparada > 0 Then
                Select Case Comparada
                    Case 1
                        xCompte = txtAddicionalB.Text
                    Case 2
                        xCompte = txtAddicionalC.Text
                    Case 3
                        xCompte = txtAddicionalD.Text
                End Select

                LaComparada.Buidar()
                If Not LaComparada.Carregar(xCompte, False, True, True) Then Exit Sub
            End If

            With xFrm
                ' The form gets LaActual for source 0 and LaComparada otherwise. It is opened by
                ' line id alone, with mAscIdCap 0, and mModeConsulta is True for any source but 0.
                .mClsComptabilitat = IIf(Comparada = 0, LaActual, LaComparada)
                .mAsdIdDet = dgv1.CurrentRow.Cells("Extr_AsdIdDet").Value
                .mAscIdCap = 0
                .mModeConsulta = (Comparada <> 0)

                .btnExtracte.Visible = False

                .ShowDialog()
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a Crystal Reports preview of the current extract. ExtracteP.rpt from the program
    ''' folder is pointed at the temporary database, so it prints the rows zDGV1Carregar last wrote,
    ''' running balances included. Its sort fields and parameters are set from the form's options.
    ''' An empty grid does nothing.
    ''' </summary>
    Private Sub btnLlistatVistaPrèvia_Click(sender As System.Object, e As System.EventArgs) Handles btnLlistatVistaPrèvia.Click
        Dim xFiltreCR As New frmCrViewer

        Dim xTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim xTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim xInfoConnexioCristall As New TableLogOnInfo
        Dim xInfoConnexio As New ConnectionInfo

        Try
            Cursor = Cursors.WaitCursor

            If dgv1.Rows.Count <= 0 Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            xFiltreCR.mCryRpt.Load(Application.StartupPath & "\ExtracteP.rpt")

            'conectant amb les taules de la comptabilitat actual
            With xInfoConnexio
                ' Only the database name is set, to the temporary file path, and it is applied to
                ' every table of the report.
                .DatabaseName = LaTemporal.Camí
            End With

            xTables = xFiltreCR.mCryRpt.Database.Tables
            For Each xTable In xTables
                With xTable
                    xInfoConnexioCristall = .LogOnInfo
                    xInfoConnexioCristall.ConnectionInfo = xInfoConnexio
                    .ApplyLogOnInfo(xInfoConnexioCristall)
                End With
            Next

            'assignem ordre
            Dim xCarpetaÚnicaDocuments As String = ""
            Dim xOrdre As String = ""

            Dim xData As FieldDefinition
            Dim xTipus As FieldDefinition
            Dim xComparada As FieldDefinition
            Dim xAsdDiari As FieldDefinition
            Dim xNúmero As FieldDefinition
            Dim xLínia As FieldDefinition
            Dim xImport As FieldDefinition
            Dim xControl As FieldDefinition
            Dim xDescripció As FieldDefinition

            ' The field definitions are looked up once in the report's Extracte table and reused
            ' by each sort option.
            xData = xFiltreCR.mCryRpt.Database.Tables.Item("Extracte").Fields.Item("Extr_AscData")
            xTipus = xFiltreCR.mCryRpt.Database.Tables.Item("Extracte").Fields.Item("Extr_AscTipus")
            xComparada = xFiltreCR.mCryRpt.Database.Tables.Item("Extracte").Fields.Item("Extr_Comparada")
            xAsdDiari = xFiltreCR.mCryRpt.Database.Tables.Item("Extracte").Fields.Item("Extr_AscDiari")
            xNúmero = xFiltreCR.mCryRpt.Database.Tables.Item("Extracte").Fields.Item("Extr_AscNúmero")
            xLínia = xFiltreCR.mCryRpt.Database.Tables.Item("Extracte").Fields.Item("Extr_AsdLínia")
            xImport = xFiltreCR.mCryRpt.Database.Tables.Item("Extracte").Fields.Item("Extr_AsdImport")
            xControl = xFiltreCR.mCryRpt.Database.Tables.Item("Extracte").Fields.Item("Extr_AsdControl")
            xDescripció = xFiltreCR.mCryRpt.Database.Tables.Item("Extracte").Fields.Item("Extr_AsdDescripció")

            ' The report's sort fields follow the grid's ORDER BY lists, except that the source
            ' number is sorted descending here. The Número order sets only four fields, so fields
            ' 4 and 5 keep whatever the report file holds. xOrdre carries the option's name to the
            ' report as pOrdre.
            With xFiltreCR.mCryRpt.DataDefinition
                If optData.Checked Then
                    xOrdre = "Data"
                    .SortFields(0).Field = xData
                    .SortFields(0).SortDirection = SortDirection.AscendingOrder
                    .SortFields(1).Field = xTipus
                    .SortFields(1).SortDirection = SortDirection.AscendingOrder
                    .SortFields(2).Field = xComparada
                    .SortFields(2).SortDirection = SortDirection.DescendingOrder
                    .SortFields(3).Field = xAsdDiari
                    .SortFields(3).SortDirection = SortDirection.AscendingOrder
                    .SortFields(4).Field = xNúmero
                    .SortFields(4).SortDirection = SortDirection.AscendingOrder
                    .SortFields(5).Field = xLínia
                    .SortFields(5).SortDirection = SortDirection.AscendingOrder
                End If

                If optNúmero.Checked Then
                    xOrdre = "Número"
                    .SortFields(0).Field = xComparada
                    .SortFields(0).SortDirection = SortDirection.DescendingOrder
                    .SortFields(1).Field = xAsdDiari
                    .SortFields(1).SortDirection = SortDirection.AscendingOrder
                    .SortFields(2).Field = xNúmero
                    .SortFields(2).SortDirection = SortDirection.AscendingOrder
                    .SortFields(3).Field = xLínia
                    .SortFields(3).SortDirection = SortDirection.AscendingOrder
                End If

                If optImport.Checked Then
                    xOrdre = "Import"
                    .SortFields(0).Field = xImport
                    .SortFields(0).SortDirection = SortDirection.AscendingOrder
                    .SortFields(1).Field = xData
                    .SortFields(1).SortDirection = SortDirection.AscendingOrder
                    .SortFields(2).Field = xComparada
                    .SortFields(2).SortDirection = SortDirection.DescendingOrder
                    .SortFields(3).Field = xAsdDiari
                    .SortFields(3).SortDirection = SortDirection.AscendingOrder
                    .SortFields(4).Field = xNúmero
                    .SortFields(4).SortDirection = SortDirection.AscendingOrder
                    .SortFields(5).Field = xLínia
                    .SortFields(5).SortDirection = SortDirection.AscendingOrder
                End If
                If optControl.Checked Then
                    xOrdre = "Control"
                    .SortFields(0).Field = xControl
                    .SortFields(0).SortDirection = SortDirection.AscendingOrder
                    .SortFields(1).Field = xData
                    .SortFields(1).SortDirection = SortDirection.AscendingOrder
                    .SortFields(2).Field = xComparada
                    .SortFields(2).SortDirection = SortDirection.DescendingOrder
                    .SortFields(3).Field = xAsdDiari
                    .SortFields(3).SortDirection = SortDirection.AscendingOrder
                    .SortFields(4).Field = xNúmero
                    .SortFields(4).SortDirection = SortDirection.AscendingOrder
                    .SortFields(5).Field = xLínia
                    .SortFields(5).SortDirection = SortDirection.AscendingOrder
                End If
                If optDescripció.Checked Then
                    xOrdre = "Descripció"
                    .SortFields(0).Field = xDescripció
                    .SortFields(0).SortDirection = SortDirection.AscendingOrder
                    .SortFields(1).Field = xData
                    .SortFields(1).SortDirection = SortDirection.AscendingOrder
                    .SortFields(2).Field = xComparada
                    .SortFields(2).SortDirection = SortDirection.DescendingOrder
                    .SortFields(3).Field = xAsdDiari
                    .SortFields(3).SortDirection = SortDirection.AscendingOrder
                    .SortFields(4).Field = xNúmero
                    .SortFields(4).SortDirection = SortDirection.AscendingOrder
                    .SortFields(5).Field = xLínia
                    .SortFields(5).SortDirection = SortDirection.AscendingOrder
                End If
            End With

            ' The remaining parameters describe the account, the company, the filters, the note
            ' option, the document folders and the additional files.
            PasParamCR(xFiltreCR.mCryRpt, "pOrdre", xOrdre)

            PasParamCR(xFiltreCR.mCryRpt, "pCompte", Trim(txtCompte.Text))
            PasParamCR(xFiltreCR.mCryRpt, "pCompteDescripció", lblCompteDescripció.Text)

            PasParamCR(xFiltreCR.mCryRpt, "pNomEmpresa", LaActual.Nom)

            PasParamCR(xFiltreCR.mCryRpt, "pDivises", LaActual.OpcióDivisa)

            PasParamCR(xFiltreCR.mCryRpt, "pEuros", LaActual.Euros)

            PasParamCR(xFiltreCR.mCryRpt, "pIdioma", LaActual.Idioma)

            PasParamCR(xFiltreCR.mCryRpt, "pImprimirNotes", chkNotes.Checked)

            ' Sí and No pass Trad's description of the filter, while Tots passes an empty text.
            If optVerificacióSí.Checked Then PasParamCR(xFiltreCR.mCryRpt, "pFiltreVerificació", Trad(3500.021, "Només assentaments verificats"))
            If optVerificacióNo.Checked Then PasParamCR(xFiltreCR.mCryRpt, "pFiltreVerificació", Trad(3500.022, "Només assentaments NO verificats"))
            If optVerificacióTots.Checked Then PasParamCR(xFiltreCR.mCryRpt, "pFiltreVerificació", "")

            PasParamCR(xFiltreCR.mCryRpt, "pComptabActualCarpeta", LaActual.CarpetaUbicació)
            PasParamCR(xFiltreCR.mCryRpt, "pComptabActualCamí", LaActual.Camí)

            ' The document folder comes from the saved CarpetaÚnicaDocuments setting, and both
            ' relocation parameters are passed empty.
            xCarpetaÚnicaDocuments = GetSetting(Application.ProductName, "Settings", "CarpetaÚnicaDocuments", "")
            PasParamCR(xFiltreCR.mCryRpt, "pCarpetaÚnicaDocuments", xCarpetaÚnicaDocuments)
            PasParamCR(xFiltreCR.mCryRpt, "pReubicacióDocumentsCarpetaOriginal", "")
            PasParamCR(xFiltreCR.mCryRpt, "pReubicacióDocumentsCarpetaNova", "")

            ' The names and descriptions of additional files are passed only for checked boxes,
            ' taken from the slots filled in the last reload.
            If chkAddicionalB.Checked Then
                PasParamCR(xFiltreCR.mCryRpt, "pCompteDescripcióB", mCompteDescripcióAddicional(0))
                PasParamCR(xFiltreCR.mCryRpt, "pNomEmpresaB", mNomEmpresaAddicional(0))

            Else
                PasParamCR(xFiltreCR.mCryRpt, "pCompteDescripcióB", "")
                PasParamCR(xFiltreCR.mCryRpt, "pNomEmpresaB", "")
            End If

            If chkAddicionalC.Checked Then
                PasParamCR(xFiltreCR.mCryRpt, "pCompteDescripcióC", mCompteDescripcióAddicional(1))
                PasParamCR(xFiltreCR.mCryRpt, "pNomEmpresaC", mNomEmpresaAddicional(1))

            Else
                PasParamCR(xFiltreCR.mCryRpt, "pCompteDescripcióC", "")
                PasParamCR(xFiltreCR.mCryRpt, "pNomEmpresaC", "")
            End If

            If chkAddicionalD.Checked Then
                PasParamCR(xFiltreCR.mCryRpt, "pCompteDescripcióD", mCompteDescripcióAddicional(2))
                PasParamCR(xFiltreCR.mCryRpt, "pNomEmpresaD", mNomEmpresaAddicional(2))

            Else
                PasParamCR(xFiltreCR.mCryRpt, "pCompteDescripcióD", "")
                PasParamCR(xFiltreCR.mCryRpt, "pNomEmpresaD", "")
            End If

            ' Same condition as the query's currency filter. An empty currency code gives the text
            ' for lines without currency; otherwise the code is appended to the description.
            Dim xFiltreDivisa As String = ""

            If LaActual.OpcióDivisa Then
                If comboDivises.Items.Count > 1 Then
                    If comboDivises.Text <> comboDivises.Items(0) Then
                        If Trim(comboDivises.Text) = "" Then
                            xFiltreDivisa = Trad(3500.031, "Només assentaments sense divisa")
                        Else
                            xFiltreDivisa = Trad(3500.032, "Només assentaments en la divisa:") & " " & comboDivises.Text
                        End If
                    End If
                End If
            End If

            PasParamCR(xFiltreCR.mCryRpt, "pFiltreDivisa", xFiltreDivisa)

            ' The currency balance is printed only when the company uses currencies and the grid
            ' is showing that column.
            If LaActual.OpcióDivisa Then
                PasParamCR(xFiltreCR.mCryRpt, "pMostrarSaldoDivisa", dgv1.Columns("Extr_SaldoDivisa").Visible)
            Else
                PasParamCR(xFiltreCR.mCryRpt, "pMostrarSaldoDivisa", False)
            End If

            ' The tool panel is hidden, and the viewer is shown without blocking this form.
            With xFiltreCR.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = xFiltreCR.mCryRpt
                .Refresh()
            End With

            With xFiltreCR
                .Text = .Text & ":  " & Me.Text
                .Show()
            End With

            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The listing form is opened only once. When its menu item is checked, the form is just
    ''' focused; otherwise it opens in the same MDI parent with the trimmed account and the item is
    ''' checked.
    ''' </summary>
    Private Sub btnLlistatConfigurable_Click(sender As System.Object, e As System.EventArgs) Handles btnLlistatConfigurable.Click
        Try
            If pbfrmMenúGeneral.mnuLlistatsExtractesDeCompteLlistats.Checked Then
                My.Forms.frmExtractesDeCompteLlistat.Focus()
            Else
                My.Forms.frmExtractesDeCompteLlistat.MdiParent = Me.MdiParent
                My.Forms.frmExtractesDeCompteLlistat.mCompte = Trim(txtCompte.Text)
                My.Forms.frmExtractesDeCompteLlistat.Show()

                pbfrmMenúGeneral.mnuLlistatsExtractesDeCompteLlistats.Checked = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks a file for box B, starting from the current company's path when the box is empty. A
    ''' cancelled dialog returns "" and empties the box. The grid is rebuilt either way, and the new
    ''' path is read only if box B is checked.
    ''' </summary>
    Private Sub btnExplorarB_Click(sender As System.Object, e As System.EventArgs) Handles btnExplorarB.Click
        If txtAddicionalB.Text = "" Then
            txtAddicionalB.Text = zExplorar(LaActual.Camí)
        Else
            txtAddicionalB.Text = zExplorar(txtAddicionalB.Text)
        End If

        zDGV1Carregar()
    End Sub

    Private Sub mnuTotesSi_Click(sender As System.Object, e As System.EventArgs) Handles mnuTotesSi.Click
        ' The typed code and "S" go to DesarVerificacioTotElCompte; the grid reloads only when the
        ' returned value is above 0. The two handlers below differ only in passing "N" and "I".
        Dim ValorE As Long = mClsGwAssentDet.DesarVerificacioTotElCompte(txtCompte.Text, "S")
        If ValorE > 0 Then zDGV1Carregar()
    End Sub

    Private Sub mnuTotesNo_Click(sender As System.Object, e As System.EventArgs) Handles mnuTotesNo.Click
        Dim ValorE As Long = mClsGwAssentDet.DesarVerificacioTotElCompte(txtCompte.Text, "N")
        If ValorE > 0 Then zDGV1Carregar()
    End Sub

    Private Sub mnuTotesInvertir_Click(sender As System.Object, e As System.EventArgs) Handles mnuTotesInvertir.Click
        Dim ValorE As Long = mClsGwAssentDet.DesarVerificacioTotElCompte(txtCompte.Text, "I")
        If ValorE > 0 Then zDGV1Carregar()
    End Sub

    Private Sub mnuSortir_Click(sender As System.Object, e As System.EventArgs) Handles mnuSortir.Click
    End Sub

    ''' <summary>
    ''' Same as box B, for box C.
    ''' </summary>
    Private Sub btnExplorarC_Click(sender As System.Object, e As System.EventArgs) Handles btnExplorarC.Click
        If txtAddicionalC.Text = "" Then
            txtAddicionalC.Text = zExplorar(LaActual.Camí)
        Else
            txtAddicionalC.Text = zExplorar(txtAddicionalC.Text)
        End If

        zDGV1Carregar()
    End Sub

    ''' <summary>
    ''' Opens frmVencimPaga for codes starting with 40 or 41 and frmVencimCobr for codes starting
    ''' with 43, passing the full typed code; any other code does nothing. zMostrarBotoEfectes shows
    ''' this button only for those prefixes.
    ''' </summary>
    Private Sub btnEfectes_Click(sender As System.Object, e As System.EventArgs) Handles btnEfectes.Click
        If Mid(Trim(txtCompte.Text), 1, 2) = "40" Or Mid(Trim(txtCompte.Text), 1, 2) = "41" Then
            Dim xfrmVencimPaga As New frmVencimPaga

            xfrmVencimPaga.txtCodi.Text = txtCompte.Text
            xfrmVencimPaga.ShowDialog()
            xfrmVencimPaga.Dispose()
        End If

        If Mid(Trim(txtCompte.Text), 1, 2) = "43" Then
            Dim xfrmVencimCobr As New frmVencimCobr

            xfrmVencimCobr.txtCodi.Text = txtCompte.Text
            xfrmVencimCobr.ShowDialog()
            xfrmVencimCobr.Dispose()
        End If
    End Sub

    Private Sub txtCompte_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCompte.TextChanged
    End Sub

    ''' <summary>
    ''' Same as box B, for box D.
    ''' </summary>
    Private Sub btnExplorarD_Click(sender As System.Object, e As System.EventArgs) Handles btnExplorarD.Click
        If txtAddicionalD.Text = "" Then
            txtAddicionalD.Text = zExplorar(LaActual.Camí)
        Else
            txtAddicionalD.Text = zExplorar(txtAddicionalD.Text)
        End If

        zDGV1Carregar()
    End Sub

    ''' <summary>
    ''' Checking the box shows its browse button and opens the file dialog at once; unchecking hides
    ''' the button. The grid reloads only if it was fully loaded, which also keeps zDGV1Carregar
    ''' from being re-entered when it unchecks a box itself. The C and D handlers below work the
    ''' same way.
    ''' </summary>
    Private Sub chkAddicionalB_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAddicionalB.CheckedChanged
        If chkAddicionalB.Checked Then
            btnExplorarB.Visible = True

            If txtAddicionalB.Text = "" Then
                txtAddicionalB.Text = zExplorar(LaActual.Camí)
            Else
                txtAddicionalB.Text = zExplorar(txtAddicionalB.Text)
            End If
        Else
            btnExplorarB.Visible = False
        End If

        If mDGV1Carregat Then zDGV1Carregar()
    End Sub

    Private Sub chkAddicionalC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAddicionalC.CheckedChanged
        If chkAddicionalC.Checked Then
            btnExplorarC.Visible = True

            If txtAddicionalC.Text = "" Then
                txtAddicionalC.Text = zExplorar(LaActual.Camí)
            Else
                txtAddicionalC.Text = zExplorar(txtAddicionalC.Text)
            End If
        Else
            btnExplorarC.Visible = False
        End If

        If mDGV1Carregat Then zDGV1Carregar()
    End Sub

    Private Sub chkAddicionalD_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAddicionalD.CheckedChanged
        If chkAddicionalD.Checked Then
            btnExplorarD.Visible = True

            If txtAddicionalD.Text = "" Then
                txtAddicionalD.Text = zExplorar(LaActual.Camí)
            Else
                txtAddicionalD.Text = zExplorar(txtAddicionalD.Text)
            End If
        Else
            btnExplorarD.Visible = False
        End If

        If mDGV1Carregat Then zDGV1Carregar()
    End Sub

    ''' <summary>
    ''' Returns the chosen file name, or "" on cancel or error. The dialog starts from the given
    ''' path, and with an empty path it opens in the current company's folder. Files are filtered to
    ''' .mdb by default, with all files as the second choice.
    ''' </summary>
    Private Function zExplorar(ByVal xCamí As String) As String
        Dim xRetorn As String = ""
        Try
            With OpenFileDialog1
                .FileName = xCamí
                .DefaultExt = "mdb"
                If xCamí = "" Then .InitialDirectory = LaActual.CarpetaUbicació
                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    xRetorn = .FileName
                End If
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xRetorn
    End Function

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        ' Rebuilds from the files, picking up changes made elsewhere since the last load.
        zDGV1Carregar()
    End Sub

    ''' <summary>
    ''' Sets up the grid after each bind. All columns become read-only, unsortable by header and
    ''' hidden. The wanted columns are then shown one by one with consecutive DisplayIndex values,
    ''' so the display order follows the blocks below rather than the table's column order. Finally,
    ''' the currency columns are shown or hidden according to the currency combo.
    ''' </summary>
    Private Sub zConfigurarDGV()
        Try
            Dim xColumn As DataGridViewColumn
            Dim xDisplayIndex As Integer

            With dgv1
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                '*** dades per verificar en format taula
                For Each xColumn In .Columns
                    ' Header sorting is off because row order comes from the temporary table, and
                    ' the running balances were computed in that order.
                    xColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                    xColumn.ReadOnly = True
                Next

                xDisplayIndex = 0

                '*** columnes existents al temporal.extracte
                '*** primer es deixa invisible tot
                For Each xColumn In .Columns
                    xColumn.Visible = False
                Next

                '*** AscData
                With .Columns("Extr_AscData")
                    .Width = 70
                    .DefaultCellStyle.Format = "dd/MM/yyyy"
                    .HeaderText = Trad(8, "Data")
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                    ' The date column is the first one shown, so its index becomes the column used
                    ' for CurrentCell.
                    mDGV1_PrimeraColumnaVisible = .Index
                End With

                '*** AscDiari
                With .Columns("Extr_AscDiari")
                    .Width = 40
                    .HeaderText = Trad(51, "diari", True)
                    ' The diary column appears only for companies with the multi-diary option.
                    .Visible = LaActual.OpcióMultiDiari
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AscNúmero
                With .Columns("Extr_AscNúmero")
                    .Width = 50
                    .HeaderText = Trad(18.001, "Núm.")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AsdLínia
                With .Columns("Extr_AsdLínia")
                    .Width = 35
                    .HeaderText = "lín."
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AsdDescripció
                With .Columns("Extr_AsdDescripció")
                    .Width = 200
                    .HeaderText = Trad(10, "Descripció")
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AsdControl
                With .Columns("Extr_AsdControl")
                    .Width = 90
                    .HeaderText = "Control"
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** Deure
                With .Columns("Extr_Deure")
                    .Width = 80
                    .DefaultCellStyle.Format = "#,0.00"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .HeaderText = Trad(27, "Deure")
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** Haver
                With .Columns("Extr_Haver")
                    .Width = 80
                    .DefaultCellStyle.Format = "#,0.00"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .HeaderText = Trad(28, "Haver")
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** Saldo
                With .Columns("Extr_Saldo")
                    .Width = 80
                    .DefaultCellStyle.Format = "#,0.00"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .HeaderText = "Saldo"
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AsdVerificat
                With .Columns("Extr_AsdVerificat")
                    .HeaderText = "ver"
                    .Width = 30
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AsdImportDivisa
                With .Columns("Extr_AsdImportDivisa")
                    .Width = 80
                    .DefaultCellStyle.Format = "#,0.00"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .HeaderText = Trad(16, "Import Divisa", False)
                    .Visible = LaActual.OpcióDivisa
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** Canvi
                With .Columns("Extr_Canvi")
                    .Width = 80
                    .DefaultCellStyle.Format = "0.00000"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .HeaderText = "1 € ="
                    .Visible = LaActual.OpcióDivisa
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** DeureDivisa
                With .Columns("Extr_DeureDivisa")
                    .Width = 80
                    .DefaultCellStyle.Format = "#,0.00"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .HeaderText = Trad(27, "Deure")
                    .Visible = False
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** HaverDivisa
                With .Columns("Extr_HaverDivisa")
                    .Width = 80
                    .DefaultCellStyle.Format = "#,0.00"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .HeaderText = Trad(28, "Haver")
                    .Visible = False
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** SaldoDivisa
                With .Columns("Extr_SaldoDivisa")
                    .Width = 80
                    .DefaultCellStyle.Format = "#,0.00"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .HeaderText = "Saldo"
                    ' Shown here, but the currency block at the end decides its final visibility.
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AsdIdDivisa
                With .Columns("Extr_AsdIdDivisa")
                    .HeaderText = Trad(15, "Div.")
                    .Width = 35
                    .Visible = LaActual.OpcióDivisa
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AsdCentreCost
                With .Columns("Extr_AsdCentreCost")
                    .Width = 70
                    .HeaderText = Trad(13, "Centre")
                    .Visible = LaActual.OpcióCostos
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AsdCompteCodi
                With .Columns("Extr_AsdCompteCodi")
                    .Width = 70
                    .HeaderText = Trad(9, "Compte")
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AsdTipus
                With .Columns("Extr_AsdTipus")
                    .HeaderText = "T"
                    .Width = 20
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** Extr_Nota
                With .Columns("Extr_Nota")
                    .HeaderText = "Nota"
                    .Width = 250
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AscIdCap
                With .Columns("Extr_AscIdCap")
                    .Width = 50
                    .DefaultCellStyle.BackColor = Color.LightGray
                    .HeaderText = Trad(18.001, "Id.As.")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*** AsdIdDet
                With .Columns("Extr_AsdIdDet")
                    .Width = 50
                    .DefaultCellStyle.BackColor = Color.LightGray
                    .HeaderText = "Id.Lin."
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Visible = True
                    .DisplayIndex = xDisplayIndex: xDisplayIndex += 1
                End With

                '*****************************************************   *****************************************************

                .Columns("Extr_AsdCompteCodi").Visible = Not mClsGwCompte.ComÉsOperatiu

                ' Three cases. With no currency in the combo, all currency columns are hidden.
                ' With one currency selected (the single item when it is non-empty, or any item
                ' but "all" in a longer list), debit, credit and balance in that currency are
                ' shown, with the code added to their headers, for example "USD" after the Deure
                ' header. Otherwise ("all", or a single empty currency), the line's currency
                ' amount and rate are shown instead of those three columns.
                If comboDivises.Text = "" Or comboDivises.Items.Count = 0 Then
                    'sense comptabilitat amb divises
                    .Columns("Extr_AsdImportDivisa").Visible = False
                    .Columns("Extr_DeureDivisa").Visible = False
                    .Columns("Extr_HaverDivisa").Visible = False
                    .Columns("Extr_SaldoDivisa").Visible = False
                    .Columns("Extr_AsdIdDivisa").Visible = False
                    .Columns("Extr_Canvi").Visible = False
                Else
                    If (comboDivises.Items.Count = 1 And comboDivises.Text <> "") Or (comboDivises.Items.Count > 1 And comboDivises.Text <> comboDivises.Items(0)) Then
                        'amb divises
                        .Columns("Extr_AsdIdDivisa").Visible = True
                        .Columns("Extr_AsdImportDivisa").Visible = False
                        .Columns("Extr_DeureDivisa").Visible = True
                        .Columns("Extr_HaverDivisa").Visible = True
                        .Columns("Extr_SaldoDivisa").Visible = True
                        .Columns("Extr_Canvi").Visible = True
                        .Columns("Extr_DeureDivisa").HeaderText = .Columns("Extr_Deure").HeaderText & " " & comboDivises.Text
                        .Columns("Extr_HaverDivisa").HeaderText = .Columns("Extr_Haver").HeaderText & " " & comboDivises.Text
                        .Columns("Extr_SaldoDivisa").HeaderText = .Columns("Extr_Saldo").HeaderText & " " & comboDivises.Text
                    Else
                        .Columns("Extr_AsdIdDivisa").Visible = True
                        .Columns("Extr_AsdImportDivisa").Visible = True
                        .Columns("Extr_Canvi").Visible = True
                        .Columns("Extr_DeureDivisa").Visible = False
                        .Columns("Extr_HaverDivisa").Visible = False
                        .Columns("Extr_SaldoDivisa").Visible = False
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Moves to the account returned by mClsGwCompte.Anterior, but only when an account is loaded;
    ''' an empty result leaves the form as it is.
    ''' </summary>
    Private Sub btnPrevious_Click(sender As System.Object, e As System.EventArgs) Handles btnAnterior.Click
        Dim xNouCnt As String = ""

        If mClsGwCompte.ComCodi <> "" Then
            xNouCnt = mClsGwCompte.Anterior()
            If xNouCnt <> "" Then
                txtCompte.Text = xNouCnt

                zActualitzarDadesCompte()
                zDGV1Carregar()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the previous-account button, using mClsGwCompte.Posterior.
    ''' </summary>
    Private Sub btnPosterior_Click(sender As System.Object, e As System.EventArgs) Handles btnPosterior.Click
        Dim xNouCnt As String = ""

        If mClsGwCompte.ComCodi <> "" Then
            xNouCnt = mClsGwCompte.Posterior()
            If xNouCnt <> "" Then
                txtCompte.Text = xNouCnt

                zActualitzarDadesCompte()
                zDGV1Carregar()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a cell in one column edits the line's note; a double-click anywhere else
    ''' opens the full entry form.
    ''' </summary>
    Private Sub dgv1_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        Try
            ' Index 25 is the column's position in the bound table's columns, not its
            ' DisplayIndex, so reordering the blocks in zConfigurarDGV does not move it.
            If e.ColumnIndex = 25 Then
                Dim xFila As Integer = dgv1.CurrentCell.RowIndex
                ' As with the verified column, only lines of the current company (source 0) can be
                ' changed: a line's id from an additional file names another line here.
                If dgv1.CurrentRow.Cells("Extr_Comparada").Value <> 0 Then
                    MsgBox(Trad("Només es poden modificar assentaments de la comptabilitat {ES} Solo se pueden modificar asientos de la contabilidad ", "") & LaActual.Camí, MsgBoxStyle.Information)
                    Exit Sub
                End If

                Dim xfrmAsdNota As New frmAssentamentEditNota

                ' The line is loaded first: the grid holds only the note's first 200 characters,
                ' and the whole note is what the editor must get. This uses the writable
                ' connection string, not the read-only one used for loading.
                mConexió = New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexió)
                mConexió.Open()
                ' The line is looked up by the id in the grid row, over the connection just
                ' opened.
                mClsGwAssentDet.Carregar(dgv1.CurrentRow.Cells("Extr_AsdIdDet").Value, mConexió)

                With xfrmAsdNota
                    ' pbTriatNota carries the full note into the dialog.
                    pbTriatNota = mClsGwAssentDet.AsdnNota
                    .lblDiari.Text = dgv1.CurrentRow.Cells("Extr_AscDiari").Value & ""
                    .lblLínia.Text = dgv1.CurrentRow.Cells("Extr_AsdLínia").Value & ""
                    .lblNúmero.Text = dgv1.CurrentRow.Cells("Extr_AscNúmero").Value & ""
                    .lblCompte.Text = txtCompte.Text & ""
                    .lblNomCompte.Text = dgv1.CurrentRow.Cells("Extr_AsdDescripció").Value & ""
                    .ShowDialog()
                End With

                ' The note is written back after the dialog closes whatever its result, with
                ' whatever pbTriatNota then holds.
                With mClsGwAssentDet
                    .AsdnNota = pbTriatNota
                    .Desar(mConexió)
                End With

                mConexió.Close()

                ' The grid is rebuilt to show the new note, and the row that was current is
                ' restored.
                zDGV1Carregar(xFila)
            Else
                'deixem fer les inclusions i eliminacions d'una línea en cas de quede amb l'assentament complert
                btnAssentament_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtCompte_LostFocus(sender As Object, e As System.EventArgs) Handles txtCompte.LostFocus
        ' Leaving the account box updates the effects button for the typed prefix, even before
        ' Validated loads the account.
        zMostrarBotoEfectes()
    End Sub

    ''' <summary>
    ''' The button is shown only when the trimmed code starts with 40, 41 or 43, the prefixes
    ''' btnEfectes_Click handles.
    ''' </summary>
    Private Sub zMostrarBotoEfectes()
        If Mid(Trim(txtCompte.Text), 1, 2) = "40" Or Mid(Trim(txtCompte.Text), 1, 2) = "41" Or Mid(Trim(txtCompte.Text), 1, 2) = "43" Then
            btnEfectes.Visible = True
        Else
            btnEfectes.Visible = False
        End If
    End Sub

End Class
