' Shows the chart-of-accounts listing for the current company through a Crystal report, after the
' user picks a code range, a maximum level, a sort order and which details to print. On load, the
' form restores its saved position and size, fills the level list, sets the default code range and
' translates its captions. The list button loads Comptes.rpt, points every report table at the
' company database, passes the chosen options as parameters and opens the viewer. On closing, the
' form saves its geometry and clears the check mark on its menu entry.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmComptesLlistat

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing

        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        pbfrmMenúGeneral.mnuLlistatsPlaDeComptes.Checked = False

    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Dim i As Integer
            'Col.locar el formulari a la posicio on estava posicionat amb l'últim ús
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 300, 300, 300)
            Me.Height = FormSettingHeight(Me.Name, 400, 400, 400)

            'Carrega configuració de nivells de compte
            For i = 1 To LaActual.NivellsQuants
                comboNivells.Items.Add(LaActual.Nivells(i - 1))
            Next
            comboNivells.SelectedIndex = LaActual.NivellsQuants - 1
            Dim codisExt(1) As String
            ' The first element of the returned array fills the From code and the second fills the
            ' To code; MaxLength stops typing past the longest level code.
            codisExt = LaActual.CompteMinMax()
            txtCodiA.Text = codisExt(0)
            txtCodiA.MaxLength = LaActual.NivellMaxLong
            txtCodiZ.Text = codisExt(1)
            txtCodiZ.MaxLength = LaActual.NivellMaxLong

            'Traducció del formulari
            If Me.Tag <> "" Then
                Me.Text = Trad(Me.Tag, Me.Text, False)
            End If
            ' Translation goes only one level deep: children are translated just for controls
            ' whose name starts with "groupbox", in any case.
            For Each Obj In Me.Controls
                If Obj.tag <> "" Then Obj.text = Trad(Obj.tag, Obj.text, False)
                If LCase(Strings.Left(Obj.name, 8)) = "groupbox" Then
                    For Each Obj2 In Obj.Controls
                        If Obj2.tag <> "" Then Obj2.text = Trad(Obj2.tag, Obj2.text, False)
                    Next
                End If
            Next

        Catch ese As Exception
            MsgBox(ese.Message)
        End Try

    End Sub

    Private Sub btnLlistar_Click(sender As Object, e As EventArgs) Handles btnLlistar.Click

        Dim frmC As New frmCrViewer

        Try

            'Evitar problemes de permisos de Crystal
            Dim myTables As Tables
            Dim myTable As CrystalDecisions.CrystalReports.Engine.Table
            Dim myTableLogonInfo As New TableLogOnInfo
            Dim myLogonInfo As New CrystalDecisions.Shared.ConnectionInfo

            Me.Cursor = Cursors.WaitCursor

            frmC.mCryRpt.Load(Application.StartupPath & "\Comptes.rpt")

            With myLogonInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            myTables = frmC.mCryRpt.Database.Tables
            ' Each report table gets the current company's database path and password, so the
            ' report reads that company's data.
            For Each myTable In myTables
                myTableLogonInfo = myTable.LogOnInfo
                myTableLogonInfo.ConnectionInfo = myLogonInfo
                myTable.ApplyLogOnInfo(myTableLogonInfo)
            Next

            'Nomes pasem el parametre de conta informada per el Crystal.
            PasParamCR(frmC.mCryRpt, "pCompteA", Trim(txtCodiA.Text))
            PasParamCR(frmC.mCryRpt, "pCompteZ", Trim(txtCodiZ.Text))
            PasParamCR(frmC.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(frmC.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(frmC.mCryRpt, "pNivell0", LaActual.Nivells(0))
            ' The selected level text must convert to an integer; otherwise the exception is
            ' caught below and no viewer is shown.
            PasParamCR(frmC.mCryRpt, "pNivellMax", CInt(comboNivells.Text))
            PasParamCR(frmC.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' Sort code is "C" for code, "D" for description, and "N" when neither option is
            ' checked.
            PasParamCR(frmC.mCryRpt, "pOrdenació", IIf(optCodi.Checked, "C", IIf(optDescripció.Checked, "D", "N")))
            PasParamCR(frmC.mCryRpt, "pSaldos", chkSaldos.Checked)
            PasParamCR(frmC.mCryRpt, "pNIF", chkNif.Checked)
            PasParamCR(frmC.mCryRpt, "pDadesFiscals", chkDadesFiscals.Checked)
            PasParamCR(frmC.mCryRpt, "pObservacions", chkObservacions.Checked)
            ' pAmbSaldo is "" for all accounts, "S" for those with a balance and "N" for those
            ' without; if no option is checked, the parameter is not set here.
            If optTots.Checked Then PasParamCR(frmC.mCryRpt, "pAmbSaldo", "")
            If optAmbSaldo.Checked Then PasParamCR(frmC.mCryRpt, "pAmbSaldo", "S")
            If optSenseSaldo.Checked Then PasParamCR(frmC.mCryRpt, "pAmbSaldo", "N")

            With frmC.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = frmC.mCryRpt
                .Refresh()
            End With
            With frmC
                .Text = .Text & ":  " & Me.Text
            End With
            frmC.Show()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' On failure, the report is closed and the unshown viewer is disposed, so no
            ' half-built window stays open; the cursor is reset on both paths.
            MsgBox(ex.Message)
            frmC.mCryRpt.Close()
            frmC.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
