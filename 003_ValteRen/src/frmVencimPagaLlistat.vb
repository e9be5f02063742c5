' A Windows form for choosing and launching the supplier payment due-date listings. On load it
' fills the bank and situation combos and the default number and due-date ranges from LaActual,
' then translates its captions. The option buttons show or hide the sort and filter groups and
' relabel the date and situation fields for the chosen listing. btnLlistar opens
' frmVencimPagaQuadre for the balance check; for any other listing it loads a Crystal report,
' points it at the current database and passes it the filter values. The report then appears in a
' non-modal frmCrViewer.
Imports CrystalDecisions.Shared

Public Class frmVencimPagaLlistat

    Private Sub frmVencimPagaLlistat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Unticks the menu entry when the form closes, so the menu's check mark follows whether
        ' this listing window is open.
        pbfrmMenúGeneral.mnuLlistatsVencimPaga.Checked = False

    End Sub

    ''' <summary>
    ''' Fills the combos with fixed positions that later code relies on: item 0 always means "all",
    ''' and in comboSituació item 1 is the paid-situation code and item 2 is the blank entry. Any
    ''' exception is only shown in a message box, so the form can still open with some fields empty.
    ''' </summary>
    Private Sub frmVencimPagaLlistat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        Try

            'Carreguem els continguts dels combos

            'Combo de selecció de Banc
            comboBanc.Items.Add(Trad(113, "Tots", False))
            ' Banks come after the "Tots" entry, so index 0 stays the "all banks" choice that
            ' btnLlistar turns into "*TOTS*".
            Dim aBancs() As String = LaActual.VencimPagaBancs
            If aBancs IsNot Nothing Then
                For i = 0 To aBancs.Count - 1
                    comboBanc.Items.Add(aBancs(i))
                Next
            End If
            comboBanc.Text = comboBanc.Items(0)

            'Combo de selecció de Situació
            Dim aSitFact() As String = LaActual.VencimPagaSituacions
            Dim hihaP As Boolean = False
            Dim hihaPG As Boolean = False
            ' The paid-situation code defaults to "PG". It becomes "P" only when the stored
            ' situations contain "P" but not "PG". For example, {"P","X"} gives sitPP = "P", while
            ' {"PG","P"} keeps "PG".
            Dim sitPP As String = "PG" 'Situació de previsió de vencements en pagaments
            If aSitFact IsNot Nothing Then
                For i = 0 To aSitFact.Count - 1
                    If aSitFact(i) = "P" Then
                        hihaP = True
                    End If
                    If aSitFact(i) = "PG" Then
                        hihaPG = True
                    End If
                Next
            End If
            If (Not hihaPG) And hihaP Then sitPP = "P"
            comboSituació.Items.Add(Trad(113.001, "Totes", False))
            ' sitPP goes at index 1 and the blank at index 2, whether or not the data holds them.
            ' optTempsPagament selects index 1, and the other listings select index 2.
            comboSituació.Items.Add(sitPP)
            comboSituació.Items.Add("")
            If aSitFact IsNot Nothing Then
                For i = 0 To aSitFact.Count - 1
                    ' Skips sitPP and blanks because they were already added above. For example,
                    ' {"P","X"} yields the items [Totes, P, "", X].
                    If aSitFact(i) <> sitPP And aSitFact(i) <> "" Then
                        comboSituació.Items.Add(aSitFact(i))
                    End If
                Next
            End If
            ' Starts on the blank situation, the same default the non-payment-time listings reset
            ' to.
            comboSituació.Text = comboSituació.Items(2)

            'Valors per defecte
            Dim arrayLng(1) As Long
            ' Element 0 seeds the "from" number and element 1 the "to" number. The Dim size is
            ' replaced by the array that the property returns.
            arrayLng = LaActual.VencimPagaMinMaxId
            txtNúmeroA.Text = arrayLng(0)
            txtNúmeroZ.Text = arrayLng(1)

            Dim arrayDate(1) As Date
            ' Same pattern for due dates: element 0 goes in the start box and element 1 in the end
            ' box.
            arrayDate = LaActual.VencimPagaMinMaxVencim
            txtVencimentA.Text = arrayDate(0)
            txtVencimentZ.Text = arrayDate(1)

            'Traduim el formulari
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                ' Late-bound Object access lets every control type expose tag, text and name
                ' without casts. Only top-level controls and the direct children of controls whose
                ' name starts with "grp" (any case) are translated, one level deep.
                For Each c As Object In Controls
                    If c.tag <> "" Then
                        c.text = Trad(c.tag, c.text, False)
                    End If
                    If LCase(Microsoft.VisualBasic.Left(c.name, 3)) = "grp" Then
                        For Each ctl As Object In c.Controls
                            If ctl.tag <> "" Then
                                ctl.text = Trad(ctl.tag, ctl.text, False)
                            End If
                        Next
                    End If
                Next
            End If

            ' Set after translation so the account label always starts as the translated "Tots",
            ' meaning no account filter.
            lblCompteDescripció.Text = Trad(113, "Tots", False)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub btnCalendarA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendarA.Click

        ' An empty or non-date box leaves dInData at Date's default value, which is what Calendari
        ' receives in that case.
        Dim dInData As Date = Nothing
        If Not IsDate(txtVencimentA.Text) = True Then
        Else
            dInData = CDate(txtVencimentA.Text)
        End If

        dInData = Calendari(dInData)

        ' The box is changed only when Calendari returns something other than the default date, so
        ' a default result leaves the typed text as it was.
        If dInData <> Nothing Then
            txtVencimentA.Text = dInData
        End If

    End Sub

    ''' <summary>
    ''' Mirror of btnCalendarA_Click for the end of the date range.
    ''' </summary>
    Private Sub btnCalendarZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendarZ.Click

        Dim dInData As Date = Nothing
        If Not IsDate(txtVencimentZ.Text) = True Then
        Else
            dInData = CDate(txtVencimentZ.Text)
        End If

        dInData = Calendari(dInData)

        If dInData <> Nothing Then
            txtVencimentZ.Text = dInData
        End If

    End Sub

    Private Sub btnTriaCompte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompte.Click

        Dim Codi As String
        ' With no code typed, the account chooser starts from "400".
        If txtCodi.Text = "" Then
            Codi = "400"
        Else
            Codi = txtCodi.Text
        End If
        Codi = TriaCompte(Codi)
        ' An empty result clears the code and sets the label back to "Tots", so the listing runs
        ' unfiltered by account. Otherwise the description is read from pbTriatCompteDescripció,
        ' which TriaCompte is expected to have set.
        If Codi <> "" Then
            txtCodi.Text = Codi
            lblCompteDescripció.Text = pbTriatCompteDescripció
        Else
            txtCodi.Text = ""
            lblCompteDescripció.Text = Trad(113, "Tots", False)
        End If

    End Sub

    Private Sub txtCodi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodi.LostFocus
        'Que no hi hagi codis erronis, completem amb 0 les caselles buides

        txtCodi.Text = ExpandirPunt(txtCodi.Text, LaActual.NivellMaxLong)
        If txtCodi.Text = "" Then
            lblCompteDescripció.Text = Trad(113, "Tots", False)
        Else
            ' Loads the account by the expanded code and shows its description. The label
            ' therefore shows whatever ComDescripció holds after Carregar, even when no account
            ' matches.
            Dim RcteCompte As clsGwCompte = New clsGwCompte
            RcteCompte.Carregar(LaActual, txtCodi.Text, Nothing)
            lblCompteDescripció.Text = RcteCompte.ComDescripció
        End If

    End Sub

    Private Sub optComprovacióSaldos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optComprovacióSaldos.Click

        ' The balance check opens frmVencimPagaQuadre and passes none of these filters, so both
        ' groups are hidden.
        grpOrdre.Visible = False
        grpFiltre.Visible = False

    End Sub

    Private Sub optPrevisióCompteSit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPrevisióCompteSit.Click

        grpOrdre.Visible = False
        grpFiltre.Visible = True
        ' Each listing except the payment-time one resets to the blank situation at index 2 and
        ' restores the due-date captions, undoing what optTempsPagament_Click changes.
        comboSituació.Text = comboSituació.Items(2)
        lblSituacióPagat.Text = Trad(83, "Situació", False)
        lblDataFacturaVenciment.Text = Trad(80, "Venciment", False)
        chkDetallat.Visible = False

    End Sub

    ''' <summary>
    ''' Same layout as the account-and-situation forecast; only the report that btnLlistar loads
    ''' differs.
    ''' </summary>
    Private Sub optPrevisióVencimSit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPrevisióVencimSit.Click

        grpOrdre.Visible = False
        grpFiltre.Visible = True
        comboSituació.Text = comboSituació.Items(2)
        lblSituacióPagat.Text = Trad(83, "Situació", False)
        lblDataFacturaVenciment.Text = Trad(80, "Venciment", False)
        chkDetallat.Visible = False

    End Sub

    Private Sub optRelació_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRelació.Click

        ' Only the plain listing uses grpOrdre, whose choice picks the report's sort fields.
        grpOrdre.Visible = True
        grpFiltre.Visible = True
        comboSituació.Text = comboSituació.Items(2)
        lblSituacióPagat.Text = Trad(83, "Situació", False)
        lblDataFacturaVenciment.Text = Trad(80, "Venciment", False)
        chkDetallat.Visible = False

    End Sub

    Private Sub optTempsPagament_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTempsPagament.Click

        grpOrdre.Visible = False
        grpFiltre.Visible = True
        ' Index 1 is the paid-situation code chosen in Load. The labels change because, for this
        ' report, the situation box gives the "paid" value and the date range is read as invoice
        ' dates (pDataA/pDataZ).
        comboSituació.Text = comboSituació.Items(1)
        lblSituacióPagat.Text = Trad(83.102, "Situació 'PAGAT' =", False)
        lblDataFacturaVenciment.Text = Trad(8.002, "Data Factura", False)
        chkDetallat.Visible = True

    End Sub

    Private Sub txtVencimentA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVencimentA.LostFocus

        ' Both date boxes are checked through ComprovarDates when they lose focus, before
        ' btnLlistar converts them with CDate.
        txtVencimentA.Text = ComprovarDates(txtVencimentA, False)

    End Sub

    Private Sub txtVencimentZ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVencimentZ.LostFocus

        txtVencimentZ.Text = ComprovarDates(txtVencimentZ, False)

    End Sub

    ''' <summary>
    ''' All listings except the balance check follow the same steps: load the .rpt from the startup
    ''' folder, rebind every table, pass parameters, then show the viewer. Any failure in
    ''' conversion, loading or parameters ends in the Catch, which restores the cursor and reports
    ''' the message.
    ''' </summary>
    Private Sub btnLlistar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLlistar.Click

        'Llistat

        If optComprovacióSaldos.Checked Then

            frmVencimPagaQuadre.ShowDialog()

        Else
            Dim mCrw As New frmCrViewer
            Dim LogonInfo As New TableLogOnInfos
            Dim LogonInfoItem As New TableLogOnInfo
            Dim ConnectionInfo As New ConnectionInfo

            'Cal canviar el cursor
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                Dim sBanc As String = UCase(comboBanc.Text)

                ' The "all" entries are matched case-insensitively against item 0 and replaced by
                ' "*TOTS*", the value the reports receive for "no filter".
                If sBanc = UCase(comboBanc.Items(0)) Then sBanc = "*TOTS*"
                Dim sSituació As String = UCase(comboSituació.Text)

                If sSituació = UCase(comboSituació.Items(0)) Then sSituació = "*TOTS*"

                ' One ConnectionInfo is shared by every branch. It carries the current database
                ' path and password, which each table's logon info is then set to.
                With ConnectionInfo
                    .DatabaseName = LaActual.Camí
                    .Password = LaActual.PasswordMDB
                End With

                If optRelació.Checked Then

                    'Informe
                    mCrw.mCryRpt.Load(Application.StartupPath & "\PagaRelac.rpt")

                    'Canviem la taula de la Base original per l'actual
                    For Each table As CrystalDecisions.CrystalReports.Engine.Table In mCrw.mCryRpt.Database.Tables
                        ' Tables are rebound one at a time through their own LogOnInfo, so each
                        ' keeps its other logon settings and changes only its connection.
                        LogonInfoItem = table.LogOnInfo
                        LogonInfoItem.ConnectionInfo = ConnectionInfo
                        table.ApplyLogOnInfo(LogonInfoItem)
                    Next

                    Dim vFieldId As CrystalDecisions.CrystalReports.Engine.FieldDefinition
                    Dim vFieldCompte As CrystalDecisions.CrystalReports.Engine.FieldDefinition
                    Dim vFieldVenciment As CrystalDecisions.CrystalReports.Engine.FieldDefinition
                    ' The fields are taken from the VencimPaga table by name, so these names must
                    ' match the report's design.
                    vFieldId = mCrw.mCryRpt.Database.Tables("VencimPaga").Fields("VenPagId")
                    vFieldCompte = mCrw.mCryRpt.Database.Tables("VencimPaga").Fields("VenPagProveidor")
                    vFieldVenciment = mCrw.mCryRpt.Database.Tables("VencimPaga").Fields("VenPagVenciment")
                    ' Account and due-date order write SortFields(0) and (1), so the report must
                    ' define at least two sort fields. Number order writes only the first and
                    ' leaves the second as the report defines it.
                    If optCompte.Checked Then
                        mCrw.mCryRpt.DataDefinition.SortFields(0).Field = vFieldCompte
                        mCrw.mCryRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
                        mCrw.mCryRpt.DataDefinition.SortFields(1).Field = vFieldId
                        mCrw.mCryRpt.DataDefinition.SortFields(1).SortDirection = SortDirection.AscendingOrder
                    End If
                    If optNúmero.Checked Then
                        mCrw.mCryRpt.DataDefinition.SortFields(0).Field = vFieldId
                        mCrw.mCryRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
                    End If
                    If optVenciment.Checked Then
                        mCrw.mCryRpt.DataDefinition.SortFields(0).Field = vFieldVenciment
                        mCrw.mCryRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
                        mCrw.mCryRpt.DataDefinition.SortFields(1).Field = vFieldId
                        mCrw.mCryRpt.DataDefinition.SortFields(1).SortDirection = SortDirection.AscendingOrder
                    End If

                    ' These parameter names must exist in PagaRelac.rpt. CLng and CDate throw on
                    ' text that is not a number or date, which sends control to the Catch.
                    PasParamCR(mCrw.mCryRpt, "pBanc", Trim(sBanc))
                    PasParamCR(mCrw.mCryRpt, "pCompte", Trim(txtCodi.Text))
                    PasParamCR(mCrw.mCryRpt, "pEuros", LaActual.Euros)
                    PasParamCR(mCrw.mCryRpt, "pIdioma", LaActual.Idioma)
                    PasParamCR(mCrw.mCryRpt, "pNomEmpresa", LaActual.Nom)
                    PasParamCR(mCrw.mCryRpt, "pNúmeroA", CLng(txtNúmeroA.Text))
                    PasParamCR(mCrw.mCryRpt, "pNúmeroZ", CLng(txtNúmeroZ.Text))
                    PasParamCR(mCrw.mCryRpt, "pSituació", sSituació)
                    PasParamCR(mCrw.mCryRpt, "pVencimentA", CDate(txtVencimentA.Text))
                    PasParamCR(mCrw.mCryRpt, "pVencimentZ", CDate(txtVencimentZ.Text))

                End If

                If optPrevisióCompteSit.Checked Then

                    'Informe
                    mCrw.mCryRpt.Load(Application.StartupPath & "\PagaPrevis.rpt")

                    'Canviem la taula de la Base original per l'actual
                    For Each table As CrystalDecisions.CrystalReports.Engine.Table In mCrw.mCryRpt.Database.Tables
                        LogonInfoItem = table.LogOnInfo
                        LogonInfoItem.ConnectionInfo = ConnectionInfo
                        table.ApplyLogOnInfo(LogonInfoItem)
                    Next

                    ' Same parameter set as the plain listing, against PagaPrevis.rpt, with no
                    ' sort changes.
                    PasParamCR(mCrw.mCryRpt, "pBanc", Trim(sBanc))
                    PasParamCR(mCrw.mCryRpt, "pCompte", Trim(txtCodi.Text))
                    PasParamCR(mCrw.mCryRpt, "pEuros", LaActual.Euros)
                    PasParamCR(mCrw.mCryRpt, "pIdioma", LaActual.Idioma)
                    PasParamCR(mCrw.mCryRpt, "pNomEmpresa", LaActual.Nom)
                    PasParamCR(mCrw.mCryRpt, "pNúmeroA", CLng(txtNúmeroA.Text))
                    PasParamCR(mCrw.mCryRpt, "pNúmeroZ", CLng(txtNúmeroZ.Text))
                    PasParamCR(mCrw.mCryRpt, "pSituació", sSituació)
                    PasParamCR(mCrw.mCryRpt, "pVencimentA", CDate(txtVencimentA.Text))
                    PasParamCR(mCrw.mCryRpt, "pVencimentZ", CDate(txtVencimentZ.Text))

                End If

                If optPrevisióVencimSit.Checked Then

                    'Informe
                    mCrw.mCryRpt.Load(Application.StartupPath & "\PagaPrevisVencim.rpt")

                    'Canviem la taula de la Base original per l'actual
                    For Each table As CrystalDecisions.CrystalReports.Engine.Table In mCrw.mCryRpt.Database.Tables
                        LogonInfoItem = table.LogOnInfo
                        LogonInfoItem.ConnectionInfo = ConnectionInfo
                        table.ApplyLogOnInfo(LogonInfoItem)
                    Next

                    ' Identical parameters to the previous forecast; only the report file differs.
                    PasParamCR(mCrw.mCryRpt, "pBanc", Trim(sBanc))
                    PasParamCR(mCrw.mCryRpt, "pCompte", Trim(txtCodi.Text))
                    PasParamCR(mCrw.mCryRpt, "pEuros", LaActual.Euros)
                    PasParamCR(mCrw.mCryRpt, "pIdioma", LaActual.Idioma)
                    PasParamCR(mCrw.mCryRpt, "pNomEmpresa", LaActual.Nom)
                    PasParamCR(mCrw.mCryRpt, "pNúmeroA", CLng(txtNúmeroA.Text))
                    PasParamCR(mCrw.mCryRpt, "pNúmeroZ", CLng(txtNúmeroZ.Text))
                    PasParamCR(mCrw.mCryRpt, "pSituació", sSituació)
                    PasParamCR(mCrw.mCryRpt, "pVencimentA", CDate(txtVencimentA.Text))
                    PasParamCR(mCrw.mCryRpt, "pVencimentZ", CDate(txtVencimentZ.Text))

                End If

                If optTempsPagament.Checked Then

                    'Informe
                    mCrw.mCryRpt.Load(Application.StartupPath & "\TempsPagament.rpt")

                    'Canviem la taula de la Base original per l'actual
                    For Each table As CrystalDecisions.CrystalReports.Engine.Table In mCrw.mCryRpt.Database.Tables
                        LogonInfoItem = table.LogOnInfo
                        LogonInfoItem.ConnectionInfo = ConnectionInfo
                        table.ApplyLogOnInfo(LogonInfoItem)
                    Next

                    PasParamCR(mCrw.mCryRpt, "pBanc", Trim(sBanc))
                    ' This report takes the account as pProveïdor. Its description is sent only
                    ' when a code is present, otherwise an empty string, so the "Tots" caption
                    ' never reaches the report.
                    PasParamCR(mCrw.mCryRpt, "pProveïdor", Trim(txtCodi.Text))
                    PasParamCR(mCrw.mCryRpt, "pDescrProveïdor", IIf(Trim(txtCodi.Text) = "", "", lblCompteDescripció.Text))
                    PasParamCR(mCrw.mCryRpt, "pIdioma", LaActual.Idioma)
                    PasParamCR(mCrw.mCryRpt, "pNomEmpresa", LaActual.Nom)
                    PasParamCR(mCrw.mCryRpt, "pNúmeroA", CLng(txtNúmeroA.Text))
                    PasParamCR(mCrw.mCryRpt, "pNúmeroZ", CLng(txtNúmeroZ.Text))
                    PasParamCR(mCrw.mCryRpt, "pSituació", sSituació)
                    ' The same two boxes supply the report's date range, labelled "Data Factura"
                    ' for this listing.
                    PasParamCR(mCrw.mCryRpt, "pDataA", CDate(txtVencimentA.Text))
                    PasParamCR(mCrw.mCryRpt, "pDataZ", CDate(txtVencimentZ.Text))
                    PasParamCR(mCrw.mCryRpt, "pDetallat", chkDetallat.Checked)

                End If

                'Mostrem pantalla preliminar
                With mCrw.CrystalReportViewer1
                    ' Hides the viewer's side panel before binding the report. Refresh then draws
                    ' it with the parameters already passed.
                    .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                    .ReportSource = mCrw.mCryRpt
                    .Refresh()
                End With
                ' The viewer's title gets this form's possibly translated title appended, so
                ' several open viewers can be told apart.
                mCrw.Text = mCrw.Text & ":  " & Me.Text
                ' Show is non-modal, so the viewer lives on after this handler returns and the Try
                ' ends without disposing it.
                mCrw.Show()

                'Cal canviar el cursor
                Me.Cursor = System.Windows.Forms.Cursors.Default

            Catch ex As Exception

                'Restaurem el cursor
                Me.Cursor = System.Windows.Forms.Cursors.Default
                ' An exclamation-style box tells a report failure apart from the plain message box
                ' used in Load.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                ' The viewer was not shown, so its report and the form are released here.
                mCrw.mCryRpt.Close()
                mCrw.mCryRpt.Dispose()
                mCrw.Dispose()

            End Try

        End If

    End Sub

End Class
