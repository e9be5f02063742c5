' Lets the user choose a code range, a level and a sort order, then prints the cost-centre listing
' through a Crystal report shown in a separate viewer form. Load restores the saved window
' geometry, fills the level list, proposes the full code range and translates captions. The click
' handler loads the report, points its tables at the current company's database, passes the form's
' choices as parameters and opens the viewer. FormClosing saves the geometry under the same
' form-name key that Load reads.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmCentresLlistat

    ''' <summary>
    ''' Geometry is stored under Me.Name so that the FormSetting calls in Me_Load find it next time.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' ------------------------------
        ' desa els valor del formulari
        ' ------------------------------
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        ' --------------------------------------
        ' desclica la opció corresponent al menú
        ' --------------------------------------
        pbfrmMenúGeneral.mnuLlistatsPlaDeComptes.Checked = False

    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim lNiv As Integer
        Dim lCentreD0() As String

        Try

            '------------------
            ' Form.Posició.Tamany
            '------------------
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, MyClass.Size.Width, MyClass.MinimumSize.Width, 300)
            Me.Height = FormSettingHeight(Me.Name, MyClass.Size.Height, MyClass.MaximumSize.Height, 400)

            '----------------
            ' ompli els nivells
            '----------------
            For lNiv = 1 To LaActual.NivellsCostosComptesQuants
                ' The loop counts from 1 but NivellsCostosComptes is indexed from 0. With 3
                ' levels, items 0 to 2 are added and index 2, the last one, is selected. With no
                ' levels the index becomes -1 and the text stays empty, so CInt in
                ' btnLlistar_Click throws and the error is shown.
                Me.comboNivells.Items.Add(LaActual.NivellsCostosComptes(lNiv - 1))
            Next
            Me.comboNivells.SelectedIndex = LaActual.NivellsCostosComptesQuants - 1

            '-----------------------------------------------------------------------------------------------------------------
            ' llegeix els extrems de totes les longituds existents als diferents nivells
            '-----------------------------------------------------------------------------------------------------------------
            lCentreD0 = New String(1) {}
            ' Item 0 and item 1 are the lowest and highest existing codes, so the default range
            ' covers everything. MaxLength stops typing past the longest level length.
            lCentreD0 = LaActual.Centre_i_CompteMinMax()
            ' desa els extrems
            Me.txtCodiA.Text = lCentreD0(0)
            Me.txtCodiA.MaxLength = LaActual.NivellMaxLong
            Me.txtCodiZ.Text = lCentreD0(1)
            Me.txtCodiZ.MaxLength = LaActual.NivellMaxLong
            '-----------------
            ' Form.Traducció
            '-----------------
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            ' Only controls with a non-empty Tag are translated. Trad also gets the current text.
            For Each lControl In Me.Controls
                If lControl.tag <> "" Then lControl.text = Trad(lControl.tag, lControl.text, False)
                ' --------------
                ' Group.Traducció
                ' --------------
                If LCase(Strings.Left(lControl.name, 8)) = "groupbox" Then
                    For Each lGroup In lControl.Controls
                        If lGroup.tag <> "" Then lGroup.text = Trad(lGroup.tag, lGroup.text, False)
                    Next
                End If
            Next

        Catch ex As Exception
            ' Any failure is only shown, so the form still opens with whatever was filled before
            ' the error.
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click

        Dim lfrmCrViewer As New frmCrViewer
        Dim lTableLogonInfos As New TableLogOnInfos
        Dim lTableLogonInfo As New TableLogOnInfo
        Dim lConnectionInfo As New ConnectionInfo
        Dim lCryTbs As CrystalDecisions.CrystalReports.Engine.Tables
        Dim lCryTb As CrystalDecisions.CrystalReports.Engine.Table

        Try

            Me.Cursor = Cursors.WaitCursor

            '-----------------
            ' Carrega el report
            '-----------------
            lfrmCrViewer.mCryRpt.Load(Application.StartupPath & "\Centres.rpt")
            '------------------
            ' Empresa Actual
            '------------------
            With lConnectionInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            lCryTbs = lfrmCrViewer.mCryRpt.Database.Tables
            ' Every table in the report gets the same database path and password, so it reads the
            ' current company rather than its stored source.
            For Each lCryTb In lCryTbs
                lTableLogonInfo = lCryTb.LogOnInfo
                lTableLogonInfo.ConnectionInfo = lConnectionInfo
                lCryTb.ApplyLogOnInfo(lTableLogonInfo)
            Next
            '-----------------
            ' Paràmetres
            '-----------------
            PasParamCR(lfrmCrViewer.mCryRpt, "pCompteA", Trim(Me.txtCodiA.Text))
            PasParamCR(lfrmCrViewer.mCryRpt, "pCompteZ", Trim(Me.txtCodiZ.Text))
            PasParamCR(lfrmCrViewer.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(lfrmCrViewer.mCryRpt, "pIdioma", LaActual.Idioma)
            ' pNivell0 is the last entry of NivellsCostosCentres, while pNivellMax is the level
            ' picked in the combo.
            PasParamCR(lfrmCrViewer.mCryRpt, "pNivell0", CInt(LaActual.NivellsCostosCentres(LaActual.NivellsCostosCentresQuants - 1)))
            PasParamCR(lfrmCrViewer.mCryRpt, "pNivellMax", CInt(Me.comboNivells.Text))
            PasParamCR(lfrmCrViewer.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' The sort code is C for code, D for description, or N when neither option is checked.
            PasParamCR(lfrmCrViewer.mCryRpt, "pOrdenació", IIf(Me.optCodi.Checked, "C", IIf(Me.optDescripció.Checked, "D", "N")))
            PasParamCR(lfrmCrViewer.mCryRpt, "pSaldos", Me.chkSaldos.Checked)
            '------
            'Mostra el report
            '------
            With lfrmCrViewer.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = lfrmCrViewer.mCryRpt
                .Refresh()
            End With
            lfrmCrViewer.Text = lfrmCrViewer.Text & ":  " & Me.Text
            ' Show is non-modal, so this form stays usable and several listings can be open at
            ' once.
            lfrmCrViewer.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Cursor = Cursors.Default
            ' The viewer was never shown, so it and its loaded report are disposed here. On
            ' success the open viewer keeps them.
            lfrmCrViewer.mCryRpt.Dispose()
            lfrmCrViewer.Dispose()
        End Try

    End Sub
End Class
