' Collects an account range, a level range and a set of debit, credit and balance columns, then
' shows a Crystal Reports listing of accumulated values over 14 periods in a viewer form. On load
' the form restores its saved position and size, translates tagged captions when the language is
' not "CA", and defaults the ranges to the whole chart and all levels. The list button checks that
' at least one column is ticked and can first verify the accumulated values period by period. It
' then points every report table at the current accounting database, passes the parameters and
' shows the report.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmLlistatAcum14Per

    ''' <summary>
    ''' Saving the geometry here is what lets Me_Load restore it next time, and unticking the menu
    ''' entry keeps the menu in step with the closed form.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Al tancar el formulari
        Try
            FormSettingsDesar(Me.Name, Left, Top, Width, Height)
            pbfrmMenúGeneral.mnuLlistatsValorsAcumulats14Periodes.Checked = False
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Al carregar el formulari
        Try
            ' Position and size are read back by form name; position gets 10, 0 and three quarters
            ' of the screen extent, size gets the current size, the minimum size and the full
            ' screen extent.
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbYmax)
            'Idioma
            If pbIdiomaActual <> "CA" Then
                'Opcions de menú
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                ' Only top-level controls and the direct children of controls whose name starts
                ' with "grp" in any case are translated, and only those with a non-empty Tag.
                For Each c In Me.Controls
                    If c.tag <> "" Then c.text = Trad(c.tag, c.text, False)
                    If LCase(Strings.Left(c.name, 3)) = "grp" Then
                        For Each cc In c.controls
                            If cc.tag <> "" Then cc.text = Trad(cc.tag, cc.text, False)
                        Next
                    End If
                Next
            End If
            '
            lblProcésEnCurs.Text = ""
            lblProcésEnCurs.Visible = False
            '
            Dim mrsCli As String() = New String(1) {}
            ' CompteMinMax yields the lowest and highest account, so the range starts as the whole
            ' chart and the printout is unfiltered unless the user edits it.
            mrsCli = LaActual.CompteMinMax
            txtCodiA.Text = mrsCli(0)
            txtCodiA.MaxLength = LaActual.NivellMaxLong
            txtCodiZ.Text = mrsCli(1)
            txtCodiZ.MaxLength = LaActual.NivellMaxLong
            'Omplir el combo de nivells
            For i As Integer = 1 To LaActual.NivellsQuants
                comboNivellsA.Items.Add(LaActual.Nivells(i - 1))
                comboNivellsZ.Items.Add(LaActual.Nivells(i - 1))
            Next
            ' Selecting the first level for A and the last for Z gives the full level range; with
            ' no levels, setting index 0 raises an error that the handler below reports.
            comboNivellsA.SelectedIndex = 0
            comboNivellsZ.SelectedIndex = LaActual.NivellsQuants - 1
            DateTimePicker1.Value = pbDataImpressió
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaCompteA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCompteA.Click
        Dim mResposta As String = txtCodiA.Text
        ' An empty answer from TriaCompte leaves the current code untouched.
        mResposta = TriaCompte(mResposta)
        If mResposta <> "" Then txtCodiA.Text = mResposta
    End Sub

    Private Sub btnTriaCompteZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCompteZ.Click
        Dim mResposta As String = txtCodiZ.Text
        mResposta = TriaCompte(mResposta)
        If mResposta <> "" Then txtCodiZ.Text = mResposta
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        'Llistar
        Dim frm As New frmCrViewer
        Dim oTableLogonInfos As New TableLogOnInfos
        Dim oTableLogonInfo As New TableLogOnInfo
        Dim oConnectionInfo As New ConnectionInfo
        Dim oTables As Tables
        Dim oTable As Table

        Try
            Dim mrsCli As String() = LaActual.CompteMinMax
            '
            'validar que hi ha algun conecpte a llistar:
            'El nombre de conceptes
            Dim nombreConceptes As Byte = 0
            If chkDeureMensual.Checked = True Then
                nombreConceptes += 1
            End If
            If chkHaverMensual.Checked = True Then
                nombreConceptes += 1
            End If
            If chkSaldoMensual.Checked = True Then
                nombreConceptes += 1
            End If
            If chkDeureAcumAnual.Checked = True Then
                nombreConceptes += 1
            End If
            If chkHaverAcumAnual.Checked = True Then
                nombreConceptes += 1
            End If
            If chkSaldoAcumAnual.Checked = True Then
                nombreConceptes += 1
            End If
            '
            If nombreConceptes = 0 Then
                MsgBox("No heu seleccionat cap concepte per llistar", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            '
            Me.Cursor = Cursors.WaitCursor
            'Comprovar acumulats
            If chkVerificació.Checked = True Then
                lblProcésEnCurs.Visible = True
                ' Periods 0 to 13 are checked in turn, with the label showing "(0) ...", "(1) ..."
                ' and so on. On a failure the normal cursor is restored for the question.
                ' Answering No disposes the unused viewer and stops, while Yes goes on to the next
                ' period, so the question can come up once for each failing period.
                For mPer As Integer = 0 To 13
                    Me.Cursor = Cursors.WaitCursor
                    lblProcésEnCurs.Text = "(" & mPer & ") " & Trad(3200.002, "Comprovant els valors acumulats...", False)
                    lblProcésEnCurs.Refresh()
                    If LaActual.ComprovarAcumulats(mPer) = False Then
                        Me.Cursor = Cursors.Default
                        If MsgBox(Trad(3200.011, "Hi ha errors en els acumulats.", False) & fCR(1) _
                            & Trad(3200.012, "Voleu imprimir de totes maneres el balanç ?", False), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then frm.Dispose() : Exit Sub
                    End If
                Next
            End If
            '
            frm.mCryRpt.Load(Application.StartupPath & "\ValAcum14Per.rpt")
            With oConnectionInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            oTables = frm.mCryRpt.Database.Tables
            For Each oTable In oTables
                oTableLogonInfo = oTable.LogOnInfo
                oTableLogonInfo.ConnectionInfo = oConnectionInfo
                oTable.ApplyLogOnInfo(oTableLogonInfo)
            Next
            '
            PasParamCR(frm.mCryRpt, "pCompteLímits", mrsCli(0) <> txtCodiA.Text Or mrsCli(1) <> txtCodiZ.Text)
            PasParamCR(frm.mCryRpt, "pCompteA", Trim(txtCodiA.Text))
            PasParamCR(frm.mCryRpt, "pCompteZ", Trim(txtCodiZ.Text))
            PasParamCR(frm.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(frm.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(frm.mCryRpt, "pInactius", chkInactius.Checked)
            PasParamCR(frm.mCryRpt, "pMesInicial", LaActual.MesInici)
            PasParamCR(frm.mCryRpt, "pNivellLímits", comboNivellsA.Text <> LaActual.Nivells(0) Or comboNivellsZ.Text <> LaActual.NivellMaxLong)
            PasParamCR(frm.mCryRpt, "pNivellA", CInt(comboNivellsA.Text))
            PasParamCR(frm.mCryRpt, "pNivellZ", CInt(comboNivellsZ.Text))
            PasParamCR(frm.mCryRpt, "pNomComptabilitat", LaActual.Nom)
            PasParamCR(frm.mCryRpt, "pDM", chkDeureMensual.Checked)
            PasParamCR(frm.mCryRpt, "pHM", chkHaverMensual.Checked)
            PasParamCR(frm.mCryRpt, "pSM", chkSaldoMensual.Checked)
            PasParamCR(frm.mCryRpt, "pDA", chkDeureAcumAnual.Checked)
            PasParamCR(frm.mCryRpt, "pHA", chkHaverAcumAnual.Checked)
            PasParamCR(frm.mCryRpt, "pSA", chkSaldoAcumAnual.Checked)
            ' When the year starts in month 1, the first period label alone is sent; otherwise the
            ' labels of periods 1 and 13 are joined, such as "A-B".
            If LaActual.MesInici = 1 Then
                PasParamCR(frm.mCryRpt, "pPeriodeText", CStr(LaActual.PeriodesAny(1)))
            Else
                PasParamCR(frm.mCryRpt, "pPeriodeText", LaActual.PeriodesAny(1) & "-" & LaActual.PeriodesAny(13))
            End If
            ' Storing the chosen date globally makes it the default for the next Me_Load.
            pbDataImpressió = DateTimePicker1.Value
            PasParamCR(frm.mCryRpt, "pDataImpressió", pbDataImpressió)
            With frm.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
                .ReportSource = frm.mCryRpt
                .Refresh()
            End With
            ' The viewer title gets this form's caption appended so several open listings can be
            ' told apart.
            frm.Text &= ":  " & Me.Text
            frm.Show()
            Me.Cursor = Cursors.Default
            '
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        '
    End Sub

End Class
