''' <summary>
''' Lets the user pick filters for a supported-VAT listing and shows it as the Crystal Reports file
''' IvaSuportat.rpt in a new frmCrViewer. Load restores saved window geometry, sets default number
''' and date ranges, and fills four filter combos, each starting with an "all" entry. The date and
''' number range controls are shown or hidden by optData_CheckedChanged. btnLlistar_Click turns the
''' selections into report parameters, points every report table at LaActual.Camí, and shows the
''' viewer. FormClosing saves the geometry that Load reads back.
''' </summary>
Public Class frmIvaSupLlistat

    Private Sub frmIvaSupLlistat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves position and size under the form name so the FormSetting* calls in Load can
        ' restore them next time.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        pbfrmMenúGeneral.mnuLlistatsIvaSup.Checked = False
    End Sub

    Private Sub frmIvaSupLlistat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Item As Integer = 0

        Try
            ' Each call gets the form name, a fallback value and two limits: position between 0
            ' and three quarters of pbYmax/pbXmax, size between MinimumSize and the full
            ' pbXmax/pbYmax.
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Me.Name, Width, Me.MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Me.Name, Height, Me.MinimumSize.Height, pbYmax)

            ' The default number range 1 to 99999 covers every number up to five digits.
            txtNúmeroA.Text = "1"
            txtNúmeroZ.Text = "99999"
            DateTimePickerA.Value = LaActual.DataInici
            DateTimePickerZ.Value = LaActual.DataFi

            ' Item 0 must stay first, because btnLlistar_Click compares the selected text with
            ' Items(0) to detect "all".
            comboResum.Items.Add(Trad(113, "Tots", False))
            Dim Resums() As String = LaActual.IvaSupResums()
            ' If the array is Nothing, the combo holds only the "all" entry.
            If Not IsNothing(Resums) Then
                For Item = 0 To Resums.Count - 1
                    comboResum.Items.Add(Resums(Item))
                Next
            End If
            ' Every filter starts on "all".
            comboResum.Text = comboResum.Items(0)

            comboCompte.Items.Add(Trad(113, "Tots", False))
            Dim Comptes() As String = LaActual.IvaSupComptesUsats(False)
            If Not IsNothing(Comptes) Then
                For Item = 0 To Comptes.Count - 1
                    comboCompte.Items.Add(Comptes(Item))
                Next
            End If
            comboCompte.Text = comboCompte.Items(0)

            comboNif.Items.Add(Trad(113, "Tots", False))
            Dim Nifs() As String = LaActual.IvaSupNifs()
            If Not IsNothing(Nifs) Then
                For Item = 0 To Nifs.Count - 1
                    comboNif.Items.Add(Nifs(Item))
                Next
            End If
            comboNif.Text = comboNif.Items(0)

            comboPaís.Items.Add(Trad(113, "Tots", False))
            Dim Paisos() As String = LaActual.IvaSupPaïsos()
            If Not IsNothing(Paisos) Then
                For Item = 0 To Paisos.Count - 1
                    comboPaís.Items.Add(Paisos(Item))
                Next
            End If
            comboPaís.Text = comboPaís.Items(0)

            ' pbDataImpressió is shared with btnLlistar_Click, which writes it back, so the last
            ' print date chosen carries over to the next opening.
            DateTimePicker1.Value = pbDataImpressió


            'Llengua del formulari
            If pbIdiomaActual <> "CA" Then
                ' A control's Tag is passed to Trad only when it is non-empty. Nesting is followed
                ' only one level, into controls whose name starts with "groupbox" in any letter
                ' case.
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each Controls As Object In Me.Controls
                    If Controls.tag <> "" Then Controls.text = Trad(Controls.tag, Controls.text, False)

                    If LCase(Microsoft.VisualBasic.Left(Controls.name, 8)) = "groupbox" Then
                        For Each GroupBoxControls As Object In Controls.Controls
                            If GroupBoxControls.tag <> "" Then GroupBoxControls.text = Trad(GroupBoxControls.tag, GroupBoxControls.text, False)
                        Next
                    End If
                Next
            End If

        Catch Ex As Exception
            ' An error skips the rest of Load, so some combos may stay partly filled.
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only optData's event is handled; the number controls take optNúmero's state at that moment.
    ''' </summary>
    Private Sub optData_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optData.CheckedChanged
        lblDataA.Visible = optData.Checked
        lblDataZ.Visible = optData.Checked
        DateTimePickerA.Visible = optData.Checked
        DateTimePickerZ.Visible = optData.Checked
        lblNúmeroA.Visible = optNúmero.Checked
        lblNúmeroZ.Visible = optNúmero.Checked
        txtNúmeroA.Visible = optNúmero.Checked
        txtNúmeroZ.Visible = optNúmero.Checked
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLlistar.Click

        Dim frmVisor As New frmCrViewer

        Dim Resum, Compte, Nif, País As String
        Dim Index As Integer

        Dim myLogOnInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim myLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim myTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim myTable As Object
        Dim myConnInfo As New CrystalDecisions.Shared.ConnectionInfo

        ' The wait cursor and disabled button block repeat clicks, and both the success and error
        ' paths restore them.
        Me.Cursor = Cursors.WaitCursor
        btnLlistar.Enabled = False

        Try
            Resum = comboResum.Text
            ' "All" becomes "" for Resum and Compte but "*TOTS*" for Nif and País, and the report
            ' receives these values as they are.
            If Resum = comboResum.Items(0) Then Resum = ""
            Compte = comboCompte.Text
            If Compte = comboCompte.Items(0) Then Compte = ""
            ' Keeps only the part before " · ". For "4720 · Text", InStr returns 5 and Left keeps
            ' "4720". InStr returns 0 when there is no separator, so the text is kept whole.
            Index = InStr(Compte, " · ")
            If Index Then Compte = Microsoft.VisualBasic.Left(Compte, Index - 1)
            Nif = comboNif.Text
            If Nif = comboNif.Items(0) Then Nif = "*TOTS*"
            Index = InStr(Nif, " · ")
            If Index Then Nif = Microsoft.VisualBasic.Left(Nif, Index - 1)
            ' Only País is trimmed before the comparison with the "all" entry.
            País = Trim(comboPaís.Text)
            If País = comboPaís.Items(0) Then País = "*TOTS*"

            ' The report is loaded from the application's start folder. A missing file raises an
            ' error that the Catch below handles.
            frmVisor.mCryRpt.Load(Application.StartupPath & "\IvaSuportat.rpt")
            With myConnInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With

            myTables = frmVisor.mCryRpt.Database.Tables
            ' Each table gets the current LaActual path and password, so the report reads that
            ' database.
            For Each myTable In myTables
                myLogOnInfo = myTable.LogOnInfo
                myLogOnInfo.ConnectionInfo = myConnInfo
                myTable.ApplyLogOnInfo(myLogOnInfo)
            Next

            PasParamCR(frmVisor.mCryRpt, "pCodiCompte", Trim(Compte))
            PasParamCR(frmVisor.mCryRpt, "pCodiResum", Trim(Resum))
            PasParamCR(frmVisor.mCryRpt, "pDetallVisible", chkDetall.Checked)
            PasParamCR(frmVisor.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(frmVisor.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(frmVisor.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(frmVisor.mCryRpt, "pResumVisible", chkResum.Checked)
            PasParamCR(frmVisor.mCryRpt, "pNif", Nif)
            PasParamCR(frmVisor.mCryRpt, "pPaís", País)
            PasParamCR(frmVisor.mCryRpt, "pSeleccióDataNúmero", IIf(optData.Checked, "D", "N"))
            PasParamCR(frmVisor.mCryRpt, "pBensInversio", chkBensInversió.Checked)
            ' Both ranges are always passed. The unused one gets Today or 0, and
            ' pSeleccióDataNúmero ("D" or "N") selects the one that applies.
            If optData.Checked Then
                PasParamCR(frmVisor.mCryRpt, "pDataA", DateTimePickerA.Value)
                PasParamCR(frmVisor.mCryRpt, "pDataZ", DateTimePickerZ.Value)
                PasParamCR(frmVisor.mCryRpt, "pNúmeroA", 0)
                PasParamCR(frmVisor.mCryRpt, "pNúmeroZ", 0)
            Else
                PasParamCR(frmVisor.mCryRpt, "pDataA", Today)
                PasParamCR(frmVisor.mCryRpt, "pDataZ", Today)
                ' CLng throws on non-numeric text, which leads to the error path.
                PasParamCR(frmVisor.mCryRpt, "pNúmeroA", CLng(txtNúmeroA.Text))
                PasParamCR(frmVisor.mCryRpt, "pNúmeroZ", CLng(txtNúmeroZ.Text))
            End If
            ' pGrup is set only by the grouping option that is checked.
            If optGrupCompte.Checked Then PasParamCR(frmVisor.mCryRpt, "pGrup", "C")
            If optGrupResum.Checked Then PasParamCR(frmVisor.mCryRpt, "pGrup", "R")
            If optGrupPaís.Checked Then PasParamCR(frmVisor.mCryRpt, "pGrup", "P")
            If optGrupNO.Checked Then PasParamCR(frmVisor.mCryRpt, "pGrup", "")
            PasParamCR(frmVisor.mCryRpt, "pOpcioSII", LaActual.OpcióSII)  'EINF 228 - Suport SII a Iva Suportat

            pbDataImpressió = DateTimePicker1.Value
            PasParamCR(frmVisor.mCryRpt, "pDataImpressió", pbDataImpressió)


            With frmVisor.CrystalReportViewer1
                ' The group tree panel is hidden when no grouping is chosen.
                If optGrupNO.Checked Then
                    .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                Else
                    .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
                End If
                .ReportSource = frmVisor.mCryRpt
                .Refresh()
            End With
            frmVisor.Text = frmVisor.Text & ":  " & Me.Text
            frmVisor.Show()

            Me.Cursor = Cursors.Default
            btnLlistar.Enabled = True

        Catch Ex As Exception
            Me.Cursor = Cursors.Default
            btnLlistar.Enabled = True
            ' On failure the viewer and its report are disposed, because they were never shown.
            frmVisor.mCryRpt.Dispose()
            frmVisor.Dispose()
            MsgBox(Ex.Message)
        End Try
        ' Runs on both paths, so the chosen print date is kept even when the listing fails.
        pbDataImpressió = DateTimePicker1.Value
    End Sub
End Class
