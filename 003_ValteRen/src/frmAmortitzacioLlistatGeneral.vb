' Builds and opens the ImmobilitzatGeneral report in a viewer window when the list button is
' clicked. The handler loads the .rpt file from the application's startup folder into the viewer
' form's report object. It points the report's tables at LaActual's database path and password,
' passes this form's options as report parameters, then binds the report to the viewer and shows
' it.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms

Public Class frmAmortitzacioLlistatGeneral

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click

        Dim frm As New frmCrViewer
        Dim crtableLogoninfos As New TableLogOnInfos
        Dim crtableLogoninfo As New TableLogOnInfo
        Dim crConnectionInfo As New ConnectionInfo
        Dim CrTables As Tables
        Dim CrTable As Object

        Me.Cursor = Cursors.WaitCursor
        Try

            With crConnectionInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With

            'Indiquem el nom de l'informe
            frm.mCryRpt.Load(Application.StartupPath & "\ImmobilitzatGeneral.rpt")

            'settings for the main report
            CrTables = frm.mCryRpt.Database.Tables
            ' Every table of the main report gets the same connection, replacing only the
            ' ConnectionInfo of its existing logon info; subreport tables are not covered by this
            ' loop.
            For Each CrTable In CrTables
                crtableLogoninfo = CrTable.LogOnInfo
                crtableLogoninfo.ConnectionInfo = crConnectionInfo
                CrTable.ApplyLogOnInfo(crtableLogoninfo)
            Next

            'Paràmetres del Rpt
            PasParamCR(frm.mCryRpt, "pDetall", chkDetall.Checked)
            PasParamCR(frm.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(frm.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(frm.mCryRpt, "pDataImpressio", DateTimePicker1.Value)
            ' The value is inverted, so leaving chkBaixesOcultar unticked passes pBaixes = True.
            PasParamCR(frm.mCryRpt, "pBaixes", Not (chkBaixesOcultar.Checked))


            'Visualitzem
            With frm.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = frm.mCryRpt
                .Refresh()
            End With
            frm.Text = frm.Text & ":  " & Me.Text
            frm.Show()

            Me.Cursor = Cursors.Default

        Catch ex As Exception

            ' There is no Finally block, so the cursor is reset on both paths; an error raised
            ' before Show leaves the viewer unopened.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub
End Class
