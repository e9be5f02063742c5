' Collects filters for collection maturities (bank, situation, account, number range and date
' range) and then either opens the balance-check dialog or loads one of three Crystal Reports into
' a new viewer form. The Load handler fills the combos and ranges from LaActual, and the
' option-button Click handlers switch which group boxes, labels and checkbox apply.
' btnLlistar_Click reads those same controls, applies the database logon to every report table,
' sets sort fields and passes parameters. Several handlers rely on the fixed item order in
' comboSituació: 0 is "all", 1 is the default situation and 2 is blank.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmVencimCobrLlistat

    Private Sub frmVencimCobrLlistat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the check mark on the main menu's item whenever this form closes, however it is
        ' closed.
        pbfrmMenúGeneral.mnuLlistatsVencimCobr.Checked = False
    End Sub

    Private Sub frmVencimCobrLlistat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim i As Integer
            Dim BancsPos() As String = Nothing
            Dim SituColPos() As String = Nothing
            Dim CobrPos As Boolean
            Dim CBPos As Boolean
            Dim SitiuDef As String
            Dim IdsMinMax(1) As Long
            Dim VencimentsMinMax(1) As Date

            ' Item 0 is the "all" entry; btnLlistar_Click compares the chosen text with Items(0),
            ' ignoring case, and sends "*TOTS*" in its place.
            comboBanc.Items.Add(Trad(113, "Tots", False))
            BancsPos = LaActual.VencimCobrBancs
            If Not BancsPos Is Nothing Then
                For i = 0 To BancsPos.Count - 1
                    comboBanc.Items.Add(BancsPos(i))
                Next
            End If
            comboBanc.Text = comboBanc.Items(0)

            ' The default situation is "CB" unless the list holds "C" but not "CB". For example,
            ' {"C","P"} gives "C", {"C","CB"} gives "CB", and Nothing gives "CB".
            SituColPos = LaActual.VencimCobrSituacions
            CobrPos = False
            CBPos = False
            SitiuDef = "CB"
            If Not SituColPos Is Nothing Then
                For i = 0 To SituColPos.Count - 1
                    If SituColPos(i) = "C" Then CobrPos = True
                    If SituColPos(i) = "CB" Then CBPos = True
                Next
            End If
            If Not CBPos And CobrPos Then SitiuDef = "C"
            ' The order is fixed: 0 is all, 1 is the default situation and 2 is an empty entry;
            ' the option handlers select by these indexes.
            comboSituació.Items.Add(Trad(113.001, "Totes", False))
            comboSituació.Items.Add(SitiuDef)
            comboSituació.Items.Add("")
            If Not SituColPos Is Nothing Then
                For i = 0 To SituColPos.Count - 1
                    ' Skips the default and blank values so items 1 and 2 are not repeated further
                    ' down the list.
                    If SituColPos(i) <> SitiuDef And SituColPos(i) <> "" Then comboSituació.Items.Add(SituColPos(i))
                Next
            End If
            ' Starts on the blank entry, which is sent to the reports as an empty situation rather
            ' than "*TOTS*".
            comboSituació.Text = comboSituació.Items(2)

            ' Element 0 is the minimum and element 1 the maximum, so the range fields start out
            ' covering every record.
            IdsMinMax = LaActual.VencimCobrMinMaxId
            txtNúmeroA.Text = IdsMinMax(0)
            txtNúmeroZ.Text = IdsMinMax(1)

            VencimentsMinMax = LaActual.VencimCobrMinMaxVencim
            txtVencimentA.Text = VencimentsMinMax(0)
            txtVencimentZ.Text = VencimentsMinMax(1)

            ' For any language other than "CA", each caption with a non-empty Tag is replaced by
            ' Trad(Tag, current text). Only top-level controls and the children of controls whose
            ' name starts with "groupbox" (any case) are visited, so deeper controls keep their
            ' designer text.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then
                    Me.Text = Trad(Me.Tag, Me.Text, False)
                End If
                For Each obj As Object In Me.Controls
                    If obj.tag <> "" Then obj.text = Trad(obj.tag, obj.text, False)
                    If LCase(Microsoft.VisualBasic.Left(obj.name, 8)) = "groupbox" Then
                        For Each obj2 As Object In obj.Controls
                            If obj2.tag <> "" Then obj2.text = Trad(obj2.tag, obj2.text, False)
                        Next
                    End If
                Next
            End If

            ' Runs after the relabelling, so the account label always starts as the "all" text
            ' whatever its tag holds.
            Me.lblCompteDescripció.Text = Trad(113, "Tots", False)

        Catch ex As Exception
            ' Any failure while loading is shown in a message box, and the form still opens with
            ' whatever was filled before the error.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnCalendarA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendarA.Click
        Dim DataPos As Date
        ' Date.MinValue means "no date" both ways: Calendari gets it when the text is not a date,
        ' and the field changes only when Calendari returns something else.
        DataPos = Date.MinValue
        If IsDate(txtVencimentA.Text) Then DataPos = txtVencimentA.Text
        DataPos = Calendari(DataPos)
        If DataPos <> Date.MinValue Then
            txtVencimentA.Text = DataPos
        End If
    End Sub
    Private Sub btnCalendarZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendarZ.Click
        Dim DataPos As Date
        DataPos = Date.MinValue
        If IsDate(txtVencimentZ.Text) Then DataPos = txtVencimentZ.Text
        DataPos = Calendari(DataPos)
        If DataPos <> Date.MinValue Then
            txtVencimentZ.Text = DataPos
        End If
    End Sub

    Private Sub btnTriaCompteA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteA.Click
        Dim Compte As String

        ' When the account field is empty, the chooser starts from "430".
        If txtCodiA.Text = "" Then
            Compte = "430"
        Else
            Compte = txtCodiA.Text
        End If

        Compte = TriaCompte(Compte)
        ' An empty result clears the account filter and resets the label to "all". Otherwise the
        ' label takes pbTriatCompteDescripció as it stands after TriaCompte returns.
        If Compte <> "" Then
            txtCodiA.Text = Compte
            lblCompteDescripció.Text = pbTriatCompteDescripció
        Else
            txtCodiA.Text = ""
            lblCompteDescripció.Text = Trad(113, "Tots", False)
        End If
    End Sub

    Private Sub txtCodiA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodiA.LostFocus
        Dim ObjCompte As clsGwCompte

        ' Expands the typed code with ExpandirPunt up to LaActual.NivellMaxLong before the lookup.
        ' If the result is blank, the label resets to "all"; otherwise the label shows the
        ' description of the clsGwCompte loaded for that code.
        txtCodiA.Text = ExpandirPunt(txtCodiA.Text, LaActual.NivellMaxLong)
        If txtCodiA.Text = "" Then
            lblCompteDescripció.Text = Trad(113, "Tots", False)
        Else
            ObjCompte = New clsGwCompte
            ObjCompte.Carregar(LaActual, txtCodiA.Text, Nothing)
            lblCompteDescripció.Text = ObjCompte.ComDescripció
        End If
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        ' Balance checking opens frmVencimCobrQuadre modally and takes none of the report path or
        ' filters below.
        If optComprovacióSaldos.Checked Then
            frmVencimCobrQuadre.ShowDialog()
        Else
            Dim objFormViewer As New frmCrViewer
            Dim myLogonInfos As New TableLogOnInfos
            Dim myLogonInfo As New TableLogOnInfo
            Dim myConnectionInfo As New ConnectionInfo
            Dim Banc As String
            Dim Situació As String

            Me.Cursor = Cursors.WaitCursor
            Try
                ' Compared in upper case, so the "all" item becomes "*TOTS*" however it is
                ' written; any other bank or situation goes to the report in upper case.
                Banc = UCase(comboBanc.Text)
                If Banc = UCase(comboBanc.Items(0)) Then Banc = "*TOTS*"

                Situació = UCase(comboSituació.Text)
                If Situació = UCase(comboSituació.Items(0)) Then Situació = "*TOTS*"
                ' Connection data comes from LaActual.Camí and LaActual.PasswordMDB and is applied
                ' to each table of whichever report is loaded.
                With myConnectionInfo
                    .DatabaseName = LaActual.Camí
                    .Password = LaActual.PasswordMDB
                End With

                If optRelació.Checked Then

                    objFormViewer.mCryRpt.Load(Application.StartupPath & "\CobrRelac.rpt")

                    ' Each table's existing LogOnInfo is reused, with only its ConnectionInfo
                    ' swapped before it is applied back.
                    For Each myTable In objFormViewer.mCryRpt.Database.Tables
                        myLogonInfo = myTable.LogOnInfo
                        myLogonInfo.ConnectionInfo = myConnectionInfo
                        myTable.ApplyLogOnInfo(myLogonInfo)
                    Next

                    ' The lookups assume the report has a "VencimCobr" table with these fields; if
                    ' one is missing, the exception goes to the Catch below.
                    Dim Camp1 As FieldDefinition = objFormViewer.mCryRpt.Database.Tables("VencimCobr").Fields("VenCobId")
                    Dim Camp2 As FieldDefinition = objFormViewer.mCryRpt.Database.Tables("VencimCobr").Fields("VenCobClient")
                    Dim Camp3 As FieldDefinition = objFormViewer.mCryRpt.Database.Tables("VencimCobr").Fields("VenCobVenciment")

                    ' Sorting by account gives client then id, by number gives id alone (sort
                    ' field 1 keeps its report setting), and by due date gives due date then id.
                    ' The report needs at least two sort fields defined.
                    If optCompte.Checked Then
                        objFormViewer.mCryRpt.DataDefinition.SortFields.Item(0).Field = Camp2
                        objFormViewer.mCryRpt.DataDefinition.SortFields.Item(0).SortDirection = CrystalDecisions.[Shared].SortDirection.AscendingOrder
                        objFormViewer.mCryRpt.DataDefinition.SortFields.Item(1).Field = Camp1
                        objFormViewer.mCryRpt.DataDefinition.SortFields.Item(1).SortDirection = CrystalDecisions.[Shared].SortDirection.AscendingOrder
                    End If
                    If optNúmero.Checked Then
                        objFormViewer.mCryRpt.DataDefinition.SortFields.Item(0).Field = Camp1
                        objFormViewer.mCryRpt.DataDefinition.SortFields.Item(0).SortDirection = CrystalDecisions.[Shared].SortDirection.AscendingOrder
                    End If
                    If optVenciment.Checked Then
                        objFormViewer.mCryRpt.DataDefinition.SortFields.Item(0).Field = Camp3
                        objFormViewer.mCryRpt.DataDefinition.SortFields.Item(0).SortDirection = CrystalDecisions.[Shared].SortDirection.AscendingOrder
                        objFormViewer.mCryRpt.DataDefinition.SortFields.Item(1).Field = Camp1
                        objFormViewer.mCryRpt.DataDefinition.SortFields.Item(1).SortDirection = CrystalDecisions.[Shared].SortDirection.AscendingOrder
                    End If

                    ' CLng and CDate throw on non-numeric or non-date text in the range fields;
                    ' the Catch then disposes the viewer and shows the message.
                    PasParamCR(objFormViewer.mCryRpt, "pBanc", Trim(Banc))
                    PasParamCR(objFormViewer.mCryRpt, "pCompte", Trim(txtCodiA.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pEuros", LaActual.Euros)
                    PasParamCR(objFormViewer.mCryRpt, "pIdioma", LaActual.Idioma)
                    PasParamCR(objFormViewer.mCryRpt, "pNomEmpresa", LaActual.Nom)
                    PasParamCR(objFormViewer.mCryRpt, "pNúmeroA", CLng(txtNúmeroA.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pNúmeroZ", CLng(txtNúmeroZ.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pSituació", Situació)
                    PasParamCR(objFormViewer.mCryRpt, "pVencimentA", CDate(txtVencimentA.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pVencimentZ", CDate(txtVencimentZ.Text))

                End If

                If optPrevisióCompteSit.Checked Then

                    ' The forecast report takes the same parameters as the list report but keeps
                    ' its own sort order.
                    objFormViewer.mCryRpt.Load(Application.StartupPath & "\CobrPrevis.rpt")

                    For Each myTable In objFormViewer.mCryRpt.Database.Tables
                        myLogonInfo = myTable.LogOnInfo
                        myLogonInfo.ConnectionInfo = myConnectionInfo
                        myTable.ApplyLogOnInfo(myLogonInfo)
                    Next

                    PasParamCR(objFormViewer.mCryRpt, "pBanc", Trim(Banc))
                    PasParamCR(objFormViewer.mCryRpt, "pCompte", Trim(txtCodiA.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pEuros", LaActual.Euros)
                    PasParamCR(objFormViewer.mCryRpt, "pIdioma", LaActual.Idioma)
                    PasParamCR(objFormViewer.mCryRpt, "pNomEmpresa", LaActual.Nom)
                    PasParamCR(objFormViewer.mCryRpt, "pNúmeroA", CLng(txtNúmeroA.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pNúmeroZ", CLng(txtNúmeroZ.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pSituació", Situació)
                    PasParamCR(objFormViewer.mCryRpt, "pVencimentA", CDate(txtVencimentA.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pVencimentZ", CDate(txtVencimentZ.Text))

                End If

                If optTempsCobrament.Checked Then

                    objFormViewer.mCryRpt.Load(Application.StartupPath & "\TempsCobrament.rpt")

                    For Each myTable In objFormViewer.mCryRpt.Database.Tables
                        myLogonInfo = myTable.LogOnInfo
                        myLogonInfo.ConnectionInfo = myConnectionInfo
                        myTable.ApplyLogOnInfo(myLogonInfo)
                    Next

                    ' This report takes pClient and pDescrClient instead of pCompte, pDataA/pDataZ
                    ' for the range, and pDetallat, but no pEuros. The description is sent only
                    ' when an account code is entered.
                    PasParamCR(objFormViewer.mCryRpt, "pBanc", Trim(Banc))
                    PasParamCR(objFormViewer.mCryRpt, "pClient", Trim(txtCodiA.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pDescrClient", IIf(Trim(txtCodiA.Text) = "", "", lblCompteDescripció.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pIdioma", LaActual.Idioma)
                    PasParamCR(objFormViewer.mCryRpt, "pNomEmpresa", LaActual.Nom)
                    PasParamCR(objFormViewer.mCryRpt, "pNúmeroA", CLng(txtNúmeroA.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pNúmeroZ", CLng(txtNúmeroZ.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pSituació", Situació)
                    PasParamCR(objFormViewer.mCryRpt, "pDataA", CDate(txtVencimentA.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pDataZ", CDate(txtVencimentZ.Text))
                    PasParamCR(objFormViewer.mCryRpt, "pDetallat", chkDetallat.Checked)

                End If

                ' Hides the viewer's tool panel, binds the loaded report and refreshes it before
                ' the window appears.
                With objFormViewer.CrystalReportViewer1
                    .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                    .ReportSource = objFormViewer.mCryRpt
                    .Refresh()
                End With

                ' Appends this form's caption to the viewer title. Show is modeless, so each click
                ' opens a further independent viewer.
                objFormViewer.Text &= ":  " & Me.Text
                objFormViewer.Show()

                Me.Cursor = Cursors.Default

            Catch ex As Exception
                ' Restores the cursor and releases the report and the viewer so a failed attempt
                ' leaves no hidden window open.
                Me.Cursor = Cursors.Default
                objFormViewer.mCryRpt.Close()
                objFormViewer.mCryRpt.Dispose()
                objFormViewer.Dispose()
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Balance checking uses neither sort nor filter settings, so both group boxes are hidden.
    ''' </summary>
    Private Sub optComprovacióSaldos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optComprovacióSaldos.Click
        Me.GroupBoxOrdre.Visible = False
        Me.GroupBoxFiltre.Visible = False
    End Sub

    Private Sub optPrevisióCompteSit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPrevisióCompteSit.Click
        Me.GroupBoxOrdre.Visible = False
        Me.GroupBoxFiltre.Visible = True
        ' Resets situation to the blank entry (index 2) and restores the labels that the
        ' collection-time option changes.
        comboSituació.Text = comboSituació.Items(2)
        lblSituacióCobrat.Text = Trad(83, "Situació", False)
        lblDataFacturaVenciment.Text = Trad(80, "Venciment", False)
        Me.chkDetallat.Visible = False
    End Sub

    Private Sub optRelació_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRelació.Click
        Me.GroupBoxOrdre.Visible = True
        Me.GroupBoxFiltre.Visible = True
        comboSituació.Text = comboSituació.Items(2)
        lblSituacióCobrat.Text = Trad(83, "Situació", False)
        lblDataFacturaVenciment.Text = Trad(80, "Venciment", False)
        Me.chkDetallat.Visible = False
    End Sub

    Private Sub optTempsCobrament_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTempsCobrament.Click
        Me.GroupBoxOrdre.Visible = False
        Me.GroupBoxFiltre.Visible = True
        ' Collection time selects the default situation (index 1), relabels the situation as the
        ' value counted as collected and the dates as invoice dates, and shows chkDetallat.
        comboSituació.Text = comboSituació.Items(1)
        lblSituacióCobrat.Text = Trad(83.101, "Situació 'COBRAT' =", False)
        lblDataFacturaVenciment.Text = Trad(8.002, "Data Factura", False)
        Me.chkDetallat.Visible = True
    End Sub

    Private Sub txtVencimentA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVencimentA.LostFocus
        ' On leaving the field, replaces the text with the result of ComprovarDates for this
        ' textbox.
        txtVencimentA.Text = modFuncions.ComprovarDates(txtVencimentA, False)
    End Sub

    Private Sub txtVencimentZ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVencimentZ.LostFocus
        txtVencimentZ.Text = modFuncions.ComprovarDates(txtVencimentZ, False)
    End Sub

End Class
