''' <summary>
''' Collects a cost-centre code range, a date range and a pressupost code range, then opens a
''' frmCrViewer showing one of two Crystal Reports files filled from those ranges. On load the
''' fields take their defaults from LaActual and captions are translated when the language is not
''' "CA". The list button fills in and orders each range, points every report table at LaActual's
''' database and passes the values through PasParamCR. The picker buttons write dialog results into
''' the code boxes, and closing the form clears the check on the pbfrmMenúGeneral menu entry.
''' </summary>
Public Class frmExtractesPressupostCentres

    Private Sub frmExtractesPressupostCentres_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        pbfrmMenúGeneral.mnuCostosLlistatExtracteCentre.Checked = False
    End Sub

    Private Sub frmExtractesPressupostCentres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strMinMax(1) As String
        strMinMax = LaActual.CentreMinMax()
        txtCodiA.Text = strMinMax(0)
        ' Both code boxes share one limit: the operative centre length plus the largest level
        ' length (txtCodiZ copies it on the next line but one).
        txtCodiA.MaxLength = LaActual.LongitudCentreCostOperatiu + LaActual.NivellMaxLong
        txtCodiZ.Text = strMinMax(1)
        txtCodiZ.MaxLength = txtCodiA.MaxLength
        dtpA.Value = LaActual.DataInici
        dtpZ.Value = LaActual.DataFi
        ' The divises option is checked, and is visible with its label, only when
        ' LaActual.OpcióDivisa is set.
        chkDivises.Checked = LaActual.OpcióDivisa
        chkDivises.Visible = LaActual.OpcióDivisa
        lblDivises.Visible = LaActual.OpcióDivisa
        ' multiidioma
        Dim ctl, control As Object
        ' Captions are translated only for languages other than "CA", using each Tag as the Trad
        ' key. Only direct children of the form are reached, plus one level inside controls whose
        ' name starts with "groupbox" in any case. Controls nested deeper keep their text.
        If pbIdiomaActual <> "CA" Then
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 8)) = "groupbox" Then
                    For Each control In ctl.Controls
                        If control.tag <> "" Then control.text = Trad(control.tag, control.text, False)
                    Next
                End If
            Next
        End If
        ' Called directly so that the Enabled state of the code boxes matches chkCompta from the
        ' start, without waiting for the user to change it.
        chkCompta_CheckedChanged(sender, e)
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click

        ' frmCrViewer per visualitzar informe del CrystalReports
        Dim mfrmCrViewer As New frmCrViewer
        txtCodiA.Text = Trim(txtCodiA.Text)
        txtCodiZ.Text = Trim(txtCodiZ.Text)
        txtPressupostA.Text = Trim(txtPressupostA.Text)
        txtPressupostZ.Text = Trim(txtPressupostZ.Text)
        Dim vCompteA As String
        Dim vCompteZ As String
        Dim vPressupostA As String
        Dim vPressupostZ As String
        Dim vdataA As Date
        Dim vdataZ As Date
        Dim aux As Object
        Dim vVeureSumesAnteriors As Boolean
        ' assignar codi de compte
        If Len(txtCodiZ.Text) = 0 Then
            If Len(txtCodiA.Text) = 0 Then
                MsgBox(Trad(3523, "Escolliu al menys un compte inicial", False))
                txtCodiA.Focus()
                Exit Sub
            Else
                txtCodiZ.Text = txtCodiA.Text
            End If
        Else
            If Len(txtCodiA.Text) = 0 Then
                txtCodiA.Text = txtCodiZ.Text
            End If
        End If
        vCompteA = txtCodiA.Text
        vCompteZ = txtCodiZ.Text
        ' With chkCompta checked, the upper code is padded so that every code beginning with it
        ' sorts inside the range. For example, "12" becomes "12999999999", which is above "1205".
        If chkCompta.Checked Then
            vCompteZ = vCompteZ & "999999999"
        End If
        ' The ends are swapped when reversed. This is a string comparison, so "9" sorts above
        ' "10".
        If vCompteA > vCompteZ Then
            aux = vCompteA
            vCompteA = vCompteZ
            vCompteZ = aux
        End If

        vdataA = dtpA.Value
        vdataZ = dtpZ.Value
        ' Reversed dates are swapped the same way, so the report always gets a start date no later
        ' than its end date.
        If vdataA > vdataZ Then
            aux = vdataA
            vdataA = vdataZ
            vdataZ = aux
        End If

        ' es veuran les sumes anteriors si la data d'inici és posterior a la data d'inici de l'exercici
        vVeureSumesAnteriors = (vdataA > LaActual.DataInici)
        ' TABLES
        Dim myLogons As New CrystalDecisions.Shared.TableLogOnInfos
        Dim myLogon As New CrystalDecisions.Shared.TableLogOnInfo
        Dim myConnection As New CrystalDecisions.Shared.ConnectionInfo
        Dim myTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim myTable As CrystalDecisions.CrystalReports.Engine.Table
        ' Aplicar els parametres de la taula
        Try
            Cursor = Cursors.WaitCursor
            ' The checkbox chooses the report file. Both files show the group tree panel in the
            ' viewer.
            If chkCompta.Checked = True Then
                mfrmCrViewer.mCryRpt.Load(Application.StartupPath & "\ExtractesPressupostCCentre.rpt")
                mfrmCrViewer.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
            Else
                mfrmCrViewer.mCryRpt.Load(Application.StartupPath & "\ExtractesPressupost.rpt")
                mfrmCrViewer.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
            End If

            ' Every table in the loaded report is redirected to LaActual.Camí with
            ' LaActual.PasswordMDB before parameters are set.
            With myConnection
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            myTables = mfrmCrViewer.mCryRpt.Database.Tables
            For Each myTable In myTables
                myLogon = myTable.LogOnInfo
                myLogon.ConnectionInfo = myConnection
                myTable.ApplyLogOnInfo(myLogon)
            Next

            ' Same fill rule as the centre codes. Here both boxes may stay empty, and that case is
            ' rejected further down.
            If Len(txtPressupostZ.Text) = 0 Then
                If Len(txtPressupostA.Text) = 0 Then
                Else
                    txtPressupostZ.Text = txtPressupostA.Text
                End If
            Else
                If Len(txtPressupostA.Text) = 0 Then
                    txtPressupostA.Text = txtPressupostZ.Text
                End If
            End If
            vPressupostA = txtPressupostA.Text
            vPressupostZ = txtPressupostZ.Text
            ' These parameters are passed before the pressupost check. If that check fails, the
            ' loaded report is dropped without being shown.
            PasParamCR(mfrmCrViewer.mCryRpt, "pCompteA", Trim(vCompteA))
            PasParamCR(mfrmCrViewer.mCryRpt, "pCompteZ", Trim(vCompteZ))
            PasParamCR(mfrmCrViewer.mCryRpt, "pDataA", vdataA)
            PasParamCR(mfrmCrViewer.mCryRpt, "pDataZ", vdataZ)
            PasParamCR(mfrmCrViewer.mCryRpt, "pDivises", chkDivises.Checked)
            PasParamCR(mfrmCrViewer.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(mfrmCrViewer.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(mfrmCrViewer.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(mfrmCrViewer.mCryRpt, "pSaltarPàginaCadaCompte", chkSepPag.Checked)
            PasParamCR(mfrmCrViewer.mCryRpt, "pVeureSumesAnteriors", vVeureSumesAnteriors)

            If txtPressupostA.Text = "" And txtPressupostZ.Text = "" Then
                MsgBox(Trad("Ompliu els camps de pressupost.{ES}Rellene los campos de presupuesto.", "", False), MsgBoxStyle.Exclamation)
                ' The cursor is restored before leaving, because this exit skips the reset at the
                ' end of the Try block.
                Cursor = Cursors.Default : Exit Sub
            Else
                ' The pressupost codes are also ordered by string comparison before being trimmed
                ' and passed.
                If vPressupostA > vPressupostZ Then
                    aux = vPressupostA
                    vPressupostA = vPressupostZ
                    vPressupostZ = aux
                End If
                PasParamCR(mfrmCrViewer.mCryRpt, "pPressupostA", Trim(vPressupostA))
                PasParamCR(mfrmCrViewer.mCryRpt, "pPressupostZ", Trim(vPressupostZ))
            End If
            ' visualitzem 
            With mfrmCrViewer.CrystalReportViewer1
                ' Refresh runs the report with the parameters set above, then the viewer caption
                ' gets this form's caption appended.
                .ReportSource = mfrmCrViewer.mCryRpt
                .Refresh()
            End With
            With mfrmCrViewer
                .Text = .Text & ":  " & Me.Text
                .Show()
            End With
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaCentreA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCentreA.Click
        Dim strCentre As String = txtCodiA.Text
        ' An empty result from TriaCentre leaves the current code untouched.
        strCentre = TriaCentre(strCentre)
        If strCentre <> "" Then txtCodiA.Text = strCentre
    End Sub
    Private Sub btnTriaCentreZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCentreZ.Click
        Dim strCentre As String = txtCodiZ.Text
        strCentre = TriaCentre(strCentre)
        If strCentre <> "" Then txtCodiZ.Text = strCentre
    End Sub
    ''' <summary>
    ''' The picker opens even for a read-only box, but its result is written only when the box is
    ''' editable and the result is not empty. Focus returns to the box in every case.
    ''' </summary>
    Private Sub zTriaCodiPressupost(ByVal ptxt As TextBox)
        Dim strPressupost As String = TriaCodiPressupost(ptxt.Text)
        If Not ptxt.ReadOnly Then
            If strPressupost <> "" Then
                ptxt.Text = strPressupost
            End If
        End If
        ActiveControl = ptxt
    End Sub
    Private Sub btnTriaPressupstA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaPressupstA.Click
        zTriaCodiPressupost(txtPressupostA)
    End Sub
    Private Sub btnTriaPressupostZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaPressupostZ.Click
        zTriaCodiPressupost(txtPressupostZ)
    End Sub

    Private Sub chkCompta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCompta.CheckedChanged
        ' The code boxes are editable only while chkCompta is checked. When it is unchecked, their
        ' text is still used by the list button.
        If Not chkCompta.Checked Then
            txtCodiA.Enabled = False
            txtCodiZ.Enabled = False
        Else
            txtCodiA.Enabled = True
            txtCodiZ.Enabled = True
        End If
    End Sub
End Class
