Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmCCLlistatRemeses

    Private Sub frmCCLlistatRemeses_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        pbfrmMenúGeneral.mnuLlistatsccLlistatRemeses.Checked = False
    End Sub

    Private Sub frmCCLlistatRemeses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lArray(1) As Long, aArray() As String, LL As Integer

        ' Texts are translated only when the language is not "CA". Controls inside "grp"
        ' containers are translated one level deep.
        If pbIdiomaActual <> "CA" Then
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
            For Each Ctrl In Me.Controls
                If Ctrl.tag <> "" Then Ctrl.text = Trad(Ctrl.tag, Ctrl.text)
                Select Case LCase(Strings.Left(Ctrl.name, 3))
                    Case "grp"
                        For Each Ctrl2 In Ctrl.Controls
                            If Ctrl2.tag <> "" Then Ctrl2.text = Trad(Ctrl2.tag, Ctrl2.text)
                        Next Ctrl2
                    Case Else

                End Select
            Next Ctrl
        End If

        lArray = LaActual.RemesesMinMaxNúmero
        Me.txtRemA.Text = lArray(0)
        Me.txtRemZ.Text = lArray(1)

        ' The first entry stands for all banks. Its text starts with spaces, so its first four
        ' characters trim to empty, which the listing turns into "#TOTS#".
        Me.comboBanc.Items.Add(Trad("     - Tots{ES}     - Todos", "", True))

        aArray = LaActual.RemesesBancs()
        If aArray IsNot Nothing Then
            For LL = 0 To aArray.Count - 1
                Me.comboBanc.Items.Add(aArray(LL))
            Next LL
        End If

        ' Selects the all-banks entry by default. Item 0 is always present, even when no banks are
        ' returned.
        Me.comboBanc.Text = Me.comboBanc.Items(0)

    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Dim fCrView As New frmCrViewer, cBanc As String
        Dim logoninfos As New TableLogOnInfos, info As New TableLogOnInfo, cci As New ConnectionInfo

        Me.Cursor = Cursors.WaitCursor

        Try
            ' The bank is taken from the first four characters of the selected entry. For example,
            ' "0049 ..." gives "0049".
            cBanc = Trim(Strings.Left(Me.comboBanc.Text, 4))

            If cBanc = "" Then cBanc = "#TOTS#"

            With cci
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With

            fCrView.mCryRpt.Load(Application.StartupPath & "\ccRemeses.rpt")

            Dim mTables As Tables = fCrView.mCryRpt.Database.Tables

            ' Every table gets the same connection info, so the report reads the current company's
            ' database with its password.
            For Each cTable As Object In mTables

                info = cTable.LogOnInfo
                info.ConnectionInfo = cci
                cTable.ApplyLogOnInfo(info)

            Next

            PasParamCR(fCrView.mCryRpt, "pBanc", Trim(cBanc))
            PasParamCR(fCrView.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(fCrView.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' CLng fails on non-numeric text. The Catch then disposes the report and viewer and
            ' shows the message.
            PasParamCR(fCrView.mCryRpt, "pRemesaA", CLng(Me.txtRemA.Text))
            PasParamCR(fCrView.mCryRpt, "pRemesaZ", CLng(Me.txtRemZ.Text))

            With fCrView.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = fCrView.mCryRpt
                .Refresh()
            End With
            fCrView.Text &= ":  " & Me.Text

            fCrView.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            fCrView.mCryRpt.Dispose()
            fCrView.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)
        End Try


    End Sub

    Private Sub txtRemA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemA.LostFocus
        ' Rewrites the box as a whole number when it loses focus.
        Me.txtRemA.Text = CLng(PuntToComa(txtRemA.Text, True))
    End Sub

    Private Sub txtRemZ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemZ.LostFocus
        Me.txtRemZ.Text = CLng(PuntToComa(txtRemZ.Text, True))
    End Sub

End Class
