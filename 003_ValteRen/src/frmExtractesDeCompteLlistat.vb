''' <summary>
''' Collects an account range, a date range and printing options, then loads the Extractes.rpt
''' Crystal report, points each of its tables at the current company database, passes the choices as
''' report parameters and shows the result in a separate viewer form. On load, the fields default to
''' the company's lowest and highest accounts and its start and end dates, unless mCompte was set
''' before loading. Closing the form unchecks its entry in the general menu.
''' </summary>
Public Class frmExtractesDeCompteLlistat
    ''' <summary>
    ''' When a caller fills this before the form loads, both ends of the range start on that single
    ''' account.
    ''' </summary>
    Public mCompte As String = ""

    Private Sub frmExtractesDeCompteLlistat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        pbfrmMenúGeneral.mnuLlistatsExtractesDeCompteLlistats.Checked = False
    End Sub

    Private Sub frmExtractesDeCompteLlistat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim cn() As String = New String(1) {}

            ' cn(0) holds the lowest account code and cn(1) the highest, which become the default
            ' range.
            cn = LaActual.CompteMinMax()

            If mCompte = "" Then
                txtCodiA.Text = cn(0)
                txtCodiA.MaxLength = LaActual.NivellMaxLong
                txtCodiZ.Text = cn(1)
                txtCodiZ.MaxLength = LaActual.NivellMaxLong
            Else
                txtCodiA.Text = mCompte
                txtCodiZ.Text = mCompte
            End If

            dtpA.Value = LaActual.DataInici
            dtpZ.Value = LaActual.DataFi

            ' A company without cost centres or currencies gets these options hidden and
            ' unchecked, so the report always receives False for them.
            chkCentresDeCost.Checked = LaActual.OpcióCostos
            chkCentresDeCost.Visible = LaActual.OpcióCostos
            lblCentresDeCost.Visible = LaActual.OpcióCostos

            chkDivises.Checked = LaActual.OpcióDivisa
            chkDivises.Visible = LaActual.OpcióDivisa
            lblDivises.Visible = LaActual.OpcióDivisa

            ' Tag holds the text id passed to Trad. Only top-level controls and the direct
            ' children of controls whose name starts with "groupbox" are translated.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)

                Dim ctl, c As Object
                For Each ctl In Me.Controls
                    If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                    If LCase(Microsoft.VisualBasic.Left(ctl.name, 8)) = "groupbox" Then
                        For Each c In ctl.Controls
                            If c.tag <> "" Then c.text = Trad(c.tag, c.text, False)
                        Next
                    End If
                Next
            End If
            ' The print date comes from the shared pbDataImpressió, which btnLlistar_Click writes
            ' back, so the last date used carries over to the next opening.
            dtpImpressió.Value = pbDataImpressió

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub btnTriaCompteA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteA.Click
        Dim cta As String = txtCodiA.Text

        ' An empty result leaves the text box unchanged.
        cta = TriaCompte(cta)
        If cta <> "" Then
            txtCodiA.Text = cta
        End If
    End Sub

    Private Sub btnTriaCompteZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteZ.Click
        Dim ctz As String = txtCodiZ.Text

        ctz = TriaCompte(ctz)
        If ctz <> "" Then
            txtCodiZ.Text = ctz
        End If
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Dim FormRpt As New frmCrViewer

        ' The trimmed codes are written back to the boxes, so the form shows what was actually
        ' used.
        txtCodiA.Text = Trim(txtCodiA.Text)
        Dim ca As String = txtCodiA.Text

        txtCodiZ.Text = Trim(txtCodiZ.Text)
        Dim cz As String = txtCodiZ.Text

        ' One empty end copies the other, e.g. "430" and "" gives the range 430 to 430. Both empty
        ' stops here and disposes the unused viewer form.
        If Len(cz) = 0 Then
            If Len(ca) = 0 Then
                MsgBox(Trad(3523, "Escolliu al menys un compte inicial", False))
                txtCodiA.Focus()
                FormRpt.Dispose()
                Exit Sub
            End If
            cz = ca
        Else
            If Len(ca) = 0 Then
                ca = cz
            End If
        End If

        ' Codes compare as strings, so "57" to "43" is swapped to 43 to 57.
        If ca > cz Then
            Dim tmp As Object = ca
            ca = cz
            cz = tmp
        End If

        Dim da As Date = dtpA.Value
        Dim dz As Date = dtpZ.Value
        If da > dz Then
            Dim tmp As Object = da
            da = dz
            dz = tmp
        End If

        ' Previous sums are shown only when the chosen start date is later than the company start
        ' date.
        Dim b As Boolean = da > LaActual.DataInici

        Dim cnxInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim cnxInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim cnxConnexió As New CrystalDecisions.Shared.ConnectionInfo
        Dim x As CrystalDecisions.CrystalReports.Engine.Table
        Try
            Cursor = Cursors.WaitCursor

            Call FormRpt.mCryRpt.Load(Application.StartupPath & "\Extractes.rpt")

            With cnxConnexió
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With

            ' Every table in the report gets the same database path and password.
            For Each x In FormRpt.mCryRpt.Database.Tables
                cnxInfo = x.LogOnInfo
                cnxInfo.ConnectionInfo = cnxConnexió
                x.ApplyLogOnInfo(cnxInfo)
            Next x

            Call PasParamCR(FormRpt.mCryRpt, "pCompteA", Trim(ca))
            Call PasParamCR(FormRpt.mCryRpt, "pCompteZ", Trim(cz))

            Call PasParamCR(FormRpt.mCryRpt, "pDataA", da)
            Call PasParamCR(FormRpt.mCryRpt, "pDataZ", dz)

            Call PasParamCR(FormRpt.mCryRpt, "pDivises", chkDivises.Checked)
            Call PasParamCR(FormRpt.mCryRpt, "pEuros", LaActual.Euros)
            Call PasParamCR(FormRpt.mCryRpt, "pIdioma", LaActual.Idioma)
            Call PasParamCR(FormRpt.mCryRpt, "pNomEmpresa", LaActual.Nom)
            Call PasParamCR(FormRpt.mCryRpt, "pSaltarPàginaCadaCompte", chkSepPag.Checked)
            Call PasParamCR(FormRpt.mCryRpt, "pVeureSumesAnteriors", b)
            Call PasParamCR(FormRpt.mCryRpt, "pArrastrarAcumulatsAnteriors", chkSumesAnteriors.Checked)
            Call PasParamCR(FormRpt.mCryRpt, "pCostos", chkCentresDeCost.Checked)

            pbDataImpressió = dtpImpressió.Value
            Call PasParamCR(FormRpt.mCryRpt, "pDataImpressió", pbDataImpressió)

            With FormRpt.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = FormRpt.mCryRpt
                .Refresh()
            End With

            With FormRpt
                .Text = .Text & ":  " & Me.Text
                .Show()
            End With

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' On any failure the report and viewer are disposed, so no half-built viewer is left
            ' open.
            Me.Cursor = Cursors.Default
            FormRpt.mCryRpt.Dispose()
            FormRpt.Dispose()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmExtractesDeCompteLlistat_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Only the single-account preset is cleared; the values already in the boxes remain.
        mCompte = ""
    End Sub


End Class
