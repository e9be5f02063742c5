' Lets the user pick a range of cost-centre codes and a date range, then shows a Crystal Reports
' extract in a separate viewer form. Load fills the fields with defaults from LaActual and
' translates captions when the language is not Catalan. The list button normalises both ranges,
' loads one of two report files, points every report table at the current database and passes the
' parameters. The two pick buttons fill the code boxes, and closing the form unchecks its menu
' item.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Partial Class frmExtractesDeCentreLlistat
    
    Private Sub frmExtractesDeCentreLlistat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unchecks the menu entry so that it shows the form is no longer open.
        pbfrmMenúGeneral.mnuCostosLlistatExtracteCentre.Checked = False
    End Sub

    Private Sub frmExtractesDeCentreLlistat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hh() As String = New String(1) {}
        ' Inicialització dels controls:
        hh = LaActual.CentreMinMax
        Me.txtCodiA.Text = hh(0)
        ' Room for an operative centre code plus the longest level suffix; the upper box reuses
        ' the same limit.
        Me.txtCodiA.MaxLength = LaActual.LongitudCentreCostOperatiu + LaActual.NivellMaxLong
        Me.txtCodiZ.Text = hh(1)
        Me.txtCodiZ.MaxLength = Me.txtCodiA.MaxLength
        Me.dtpA.Value = LaActual.DataInici
        Me.dtpZ.Value = LaActual.DataFi
        Me.chkDivises.Checked = LaActual.OpcióDivisa
        ' The currency checkbox and its label appear only when the currency option is on, and the
        ' box starts ticked in that case.
        Me.chkDivises.Visible = LaActual.OpcióDivisa
        Me.lblDivises.Visible = LaActual.OpcióDivisa
        '
        If pbIdiomaActual <> "CA" Then
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            Dim ctrl As Object, ctrl1 As Object
            For Each ctrl In Me.Controls
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text, False)
                ' Only controls whose name starts with "groupbox", in any case, have their
                ' children translated, and only one level deep.
                If LCase(Microsoft.VisualBasic.Left(ctrl.name, 8)) = "groupbox" Then
                    For Each ctrl1 In ctrl.Controls
                        If ctrl1.tag <> "" Then ctrl1.text = Trad(ctrl1.tag, ctrl1.text, False)
                    Next ctrl1
                End If
            Next ctrl
        End If
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Dim infForm As New frmCrViewer
        
        Me.txtCodiA.Text = Trim(Me.txtCodiA.Text)
        Me.txtCodiZ.Text = Trim(Me.txtCodiZ.Text)
        ' If just one end of the code range is given, it is copied to the other end, so a single
        ' centre can be listed. If both are empty, the user is warned and nothing is listed.
        If Len(Me.txtCodiZ.Text) = 0 Then
            If Len(Me.txtCodiA.Text) = 0 Then
                MsgBox(Trad(3523, "Escolliu al menys un compte inicial", False))
                txtCodiA.Focus()
                Exit Sub
            Else
                txtCodiZ.Text = Me.txtCodiA.Text
            End If
        Else
            If Len(Me.txtCodiA.Text) = 0 Then Me.txtCodiA.Text = Me.txtCodiZ.Text
        End If
        Dim xCtaA As String = txtCodiA.Text
        ' For the account-grouped report, nines are appended to the upper code, so "12" becomes
        ' "12999999999" and codes such as "1205" still compare below it as strings.
        Dim xCtaZ As String = Me.txtCodiZ.Text & If(chkCompta.Checked, "999999999", "")
        Dim Temp As Object
        ' The codes are compared as strings, and the two ends are swapped if typed in reverse; the
        ' dates are treated the same way below.
        If xCtaA > xCtaZ Then
            Temp = xCtaA
            xCtaA = xCtaZ
            xCtaZ = Temp
        End If
        Dim xDtA As Date = dtpA.Value
        Dim xDtZ As Date = dtpZ.Value
        If xDtA > xDtZ Then
            Temp = xDtA
            xDtA = xDtZ
            xDtZ = Temp
        End If
        ' Earlier sums are shown only when the start date is later than the period start, since
        ' only then are there earlier movements.
        Dim VeureAnt As Boolean = (xDtA > LaActual.DataInici)
        '
        Dim Tlog As New TableLogOnInfos
        Dim Tlogon As New TableLogOnInfo
        Dim ConInf As New ConnectionInfo
        Try
            Me.Cursor = Cursors.WaitCursor
            If chkCompta.Checked Then
                ' The checkbox chooses the account-grouped report, which has a group tree panel,
                ' or the centre report, which has no side panel.
                infForm.mCryRpt.Load(Application.StartupPath & "\ExtractesCCompte.rpt")
                infForm.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
            Else
                infForm.mCryRpt.Load(Application.StartupPath & "\ExtractesCCentre.rpt")
                infForm.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
            End If
            With ConInf
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            ' Passam paràmetres al report:
            With infForm.mCryRpt
                Dim Ta As Table
                ' Every table gets the same database path and password before any parameter is
                ' passed.
                For Each Ta In .Database.Tables
                    Tlogon = Ta.LogOnInfo
                    Tlogon.ConnectionInfo = ConInf
                    Ta.ApplyLogOnInfo(Tlogon)
                Next Ta
            End With
            With infForm
                PasParamCR(.mCryRpt, "pCompteA", Trim(xCtaA))
                PasParamCR(.mCryRpt, "pCompteZ", Trim(xCtaZ))
                PasParamCR(.mCryRpt, "pDataA", xDtA)
                PasParamCR(.mCryRpt, "pDataZ", xDtZ)
                PasParamCR(.mCryRpt, "pDivises", chkDivises.Checked)
                PasParamCR(.mCryRpt, "pEuros", LaActual.Euros)
                PasParamCR(.mCryRpt, "pIdioma", LaActual.Idioma)
                PasParamCR(.mCryRpt, "pNomEmpresa", LaActual.Nom)
                PasParamCR(.mCryRpt, "pSaltarPàginaCadaCompte", chkSepPag.Checked)
                PasParamCR(.mCryRpt, "pVeureSumesAnteriors", VeureAnt)
                With .CrystalReportViewer1
                    .ReportSource = infForm.mCryRpt
                    .Refresh()
                End With
                ' Appends this form's caption to the viewer's title.
                .Text &= ":  " & Me.Text
                .Show()

            End With
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Restores the cursor on failure as well, then shows the error text.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnTriaCentreA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCentreA.Click
        Dim xx As String = txtCodiA.Text
        xx = TriaCentre(xx)
        ' An empty result from TriaCentre leaves the current code unchanged.
        If xx <> "" Then Me.txtCodiA.Text = xx
    End Sub

    Private Sub btnTriaCentreZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCentreZ.Click
        Dim xx As String = txtCodiZ.Text
        xx = TriaCentre(xx)
        If xx <> "" Then Me.txtCodiZ.Text = xx
    End Sub
End Class
