''' <summary>
''' Collects a date range, a range of partida codes and, optionally, a range of budget codes, then
''' opens a Crystal Reports extract in a frmCrViewer window. On load, the dates and the currency
''' option come from LaActual, controls are relabelled when the language is not CA, and the budget
''' boxes are matched to their checkbox. btnLlistar_Click puts each range in order, fills a missing
''' range end from the other end, points every report table at LaActual's database and passes the
''' values as report parameters. The picker buttons fill the boxes through shared helpers, and
''' closing the form unchecks its menu item.
''' </summary>
Public Class frmExtractesPartida

    Private Sub frmExtractesPartida_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unchecking here keeps the menu item's check mark in step with whether the form is open.
        pbfrmMenúGeneral.mnuCostosLlistatExtracteCentre.Checked = False
    End Sub

    Private Sub frmExtractesPartida_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dtpA.Value = LaActual.DataInici
        dtpZ.Value = LaActual.DataFi
        chkDivises.Checked = LaActual.OpcióDivisa
        ' The currency checkbox and its label are shown only when LaActual.OpcióDivisa is set, and
        ' the box starts checked in that case.
        chkDivises.Visible = LaActual.OpcióDivisa
        lblDivises.Visible = LaActual.OpcióDivisa
        If Not pbIdiomaActual = "CA" Then
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            ' Only top-level controls, and the direct children of controls whose name starts with
            ' "groupbox" (in any letter case), are passed through Trad. Controls nested any deeper
            ' keep their design-time text.
            For Each ctl As Object In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 8)) = "groupbox" Then
                    For Each ct2 As Object In ctl.Controls
                        If ct2.tag <> "" Then ct2.text = Trad(ct2.tag, ct2.text, False)
                    Next
                End If
            Next
        End If
        ' CheckedChanged does not fire at load unless the value changes, so it is called directly
        ' to set the budget boxes' Enabled state from the checkbox's initial value.
        chkPressupost_CheckedChanged(sender, e)
    End Sub


    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Dim vrpt As New frmCrViewer
        txtPressupostA.Text = Trim(txtPressupostA.Text)
        txtPressupostZ.Text = Trim(txtPressupostZ.Text)

        Dim vDA As Date = dtpA.Value
        Dim vDZ As Date = dtpZ.Value
        ' A reversed date range is swapped, so picking 31/12 as the start and 1/1 as the end still
        ' yields a valid range.
        If vDA > vDZ Then
            Dim vDd As Date = vDA
            vDA = vDZ
            vDZ = vDd
        End If
        Dim vA As Boolean = vDA > dtpA.MinDate


        Dim logoninfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim logoninfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim ConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo

        Try
            Cursor = Cursors.WaitCursor
            If chkPressupost.Checked Then
                ' The budget option picks a different report file and opens the viewer with its
                ' group tree panel.
                vrpt.mCryRpt.Load(Application.StartupPath & "\ExtractesPressupostPartida.rpt")
                vrpt.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
            Else
                vrpt.mCryRpt.Load(Application.StartupPath & "\ExtractesPartida.rpt")
            End If
            With ConnectionInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            Dim CrTables As CrystalDecisions.CrystalReports.Engine.Tables = vrpt.mCryRpt.Database.Tables
            ' Each table in the loaded report gets the same database path and password, so that
            ' the report reads from the current LaActual data rather than its saved connection.
            For Each CrTable As CrystalDecisions.CrystalReports.Engine.Table In CrTables
                logoninfo = CrTable.LogOnInfo
                logoninfo.ConnectionInfo = ConnectionInfo
                CrTable.ApplyLogOnInfo(logoninfo)
            Next

            ' When only one end of a range is filled, it is copied to the other end. For example,
            ' A="100" and Z="" becomes 100 to 100, giving a single-code range. When both ends are
            ' blank, they stay blank for the checks below.
            If Len(txtPressupostZ.Text) = 0 Then
                If Len(txtPressupostA.Text) = 0 Then
                Else
                    txtPressupostZ.Text = txtPressupostA.Text
                End If
            Else
                If Len(txtPressupostA.Text) = 0 Then txtPressupostA.Text = txtPressupostZ.Text
            End If

            If Len(txtPartidaZ.Text) = 0 Then
                If Len(txtPartidaA.Text) = 0 Then
                Else
                    txtPartidaZ.Text = txtPartidaA.Text
                End If
            Else
                If Len(txtPartidaA.Text) = 0 Then txtPartidaA.Text = txtPartidaZ.Text
            End If


            ' The values are read after the filling above, so they already reflect any copied
            ' ends.
            Dim vPa As String = txtPressupostA.Text
            Dim vPz As String = txtPressupostZ.Text

            Dim vCa As String = txtPartidaA.Text
            Dim vCz As String = txtPartidaZ.Text


            PasParamCR(vrpt.mCryRpt, "pDataA", vDA)
            PasParamCR(vrpt.mCryRpt, "pDataZ", vDZ)
            PasParamCR(vrpt.mCryRpt, "pDivises", chkDivises.Checked)
            PasParamCR(vrpt.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(vrpt.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(vrpt.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(vrpt.mCryRpt, "pSaltarPàginaCadaCompte", chkSepPag.Checked)


            ' After the copying above, both codes are empty only if the user left both blank. In
            ' that case the user is warned and no report opens.
            If txtPartidaA.Text = "" And txtPartidaZ.Text = "" Then
                MsgBox(Trad("Ompliu els camps de partida.{ES}Rellene los campos de partida.", "", False), MsgBoxStyle.Exclamation)
                Cursor = Cursors.Default : Exit Sub
            Else
                ' The partida ends are ordered by string comparison. For example, A="B20" and
                ' Z="A10" are swapped, giving A10 to B20.
                If vCa > vCz Then
                    Dim vC As Object = vCa
                    vCa = vCz
                    vCz = vC
                End If
                PasParamCR(vrpt.mCryRpt, "pPartidaA", Trim(vCa))
                PasParamCR(vrpt.mCryRpt, "pPartidaZ", Trim(vCz))
            End If

            ' When the budget option is checked, both budget ends are required. When it is
            ' unchecked, no budget parameters are passed at all.
            If (txtPressupostA.Text = "" Or txtPressupostZ.Text = "") And chkPressupost.Checked Then
                MsgBox(Trad("Ompliu els camps de pressupost.{ES}Rellene los campos de presupuesto.", "", False), MsgBoxStyle.Exclamation)
                Cursor = Cursors.Default : Exit Sub
            Else
                If txtPressupostA.Text <> "" And txtPressupostZ.Text <> "" And chkPressupost.Checked Then
                    ' The budget ends are ordered the same way as the partida ends before being
                    ' passed, trimmed, to the report.
                    If vPa > vPz Then
                        Dim vC As Object = vPa
                        vPa = vPz
                        vPz = vC
                    End If
                    PasParamCR(vrpt.mCryRpt, "pPressupostA", Trim(vPa))
                    PasParamCR(vrpt.mCryRpt, "pPressupostZ", Trim(vPz))
                End If
            End If
            With vrpt.CrystalReportViewer1
                .ReportSource = vrpt.mCryRpt
                .Refresh()
            End With
            ' The viewer title gets this form's caption appended, so that several open extracts
            ' can be told apart.
            vrpt.Text = vrpt.Text & ":  " & Me.Text
            vrpt.Show()
            Cursor = Cursors.Default
        Catch exc As Exception
            Cursor = Cursors.Default
            ' The error text combines the form name, the method name, fCR(1) and the exception
            ' message. The cursor is restored first so that it does not stay busy.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & exc.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zTriaCodiPartida(ByVal ptxt As TextBox)
        Dim vResultat As String
        ' The picker is started from the box's current text. An empty result leaves the text
        ' unchanged, as does a read-only box.
        vResultat = modGemWinComú.TriaCodiPartida(ptxt.Text)
        If Not ptxt.ReadOnly Then
            If vResultat <> "" Then
                ptxt.Text = vResultat
            End If
        End If
        ' Focus is returned to the box after the picker closes.
        ActiveControl = ptxt
    End Sub


    Private Sub btnTriaPartidaA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaPartidaA.Click
        zTriaCodiPartida(txtPartidaA)
    End Sub

    Private Sub btnTriaPartidaZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaPartidaZ.Click
        zTriaCodiPartida(txtPartidaZ)
    End Sub

    Private Sub zTriaCodiPressupost(ByVal ptxt As TextBox)
        Dim vResultat As String
        ' Works the same way as zTriaCodiPartida, but uses the budget-code picker.
        vResultat = modGemWinComú.TriaCodiPressupost(ptxt.Text)
        If Not ptxt.ReadOnly Then
            If vResultat <> "" Then
                ptxt.Text = vResultat
            End If
        End If
        ActiveControl = ptxt
    End Sub

    Private Sub btnTriaPressupstA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaPressupstA.Click
        zTriaCodiPressupost(txtPressupostA)
    End Sub

    Private Sub btnTriaPressupostZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaPressupostZ.Click
        zTriaCodiPressupost(txtPressupostZ)
    End Sub

    Private Sub chkPressupost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPressupost.CheckedChanged
        ' The budget range boxes can be edited only while the budget option is checked.
        If Not chkPressupost.Checked Then
            txtPressupostA.Enabled = False
            txtPressupostZ.Enabled = False
        Else
            txtPressupostA.Enabled = True
            txtPressupostZ.Enabled = True
        End If
    End Sub

End Class
