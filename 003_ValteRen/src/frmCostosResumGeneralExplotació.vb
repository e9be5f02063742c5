''' <summary>
''' The form takes a range of cost-centre codes and a period. It fills a temporary table with the
''' opening and period expense and income totals of each operating cost centre, then shows that
''' table in a Crystal Reports viewer. Load translates the captions when the language is not "CA",
''' seeds the code range from LaActual.CentreMinMax and lists 14 periods. The listing button can
''' first check the accumulated values. It then fills the temporary table in two passes, closes the
''' temporary connection and points every report table at the temporary database. Closing the form
''' unchecks its menu entry.
''' </summary>
Public Class frmCostosResumGeneralExplotació

    Private Sub btnTriaCentreA_Click(sender As Object, e As EventArgs) Handles btnTriaCentreA.Click

        Dim pc As String = Me.txtCodiA.Text
        pc = TriaCentre(pc)
        ' An empty result from TriaCentre leaves the code already in the box unchanged.
        If pc <> "" Then Me.txtCodiA.Text = pc

    End Sub

    Private Sub btnTriaCentreZ_Click(sender As Object, e As EventArgs) Handles btnTriaCentreZ.Click

        Dim pc As String = Me.txtCodiZ.Text
        pc = TriaCentre(pc)
        ' As with the start code, an empty pick keeps the current end code.
        If pc <> "" Then Me.txtCodiZ.Text = pc

    End Sub

    Private Sub frmCostosResumGeneralExplotació_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Keeps the general menu's check mark for this report in step with the form being closed.
        pbfrmMenúGeneral.mnuCostosResumGeneralExplotació.Checked = False

    End Sub

    Private Sub frmCostosResumGeneralExplotació_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            If pbIdiomaActual <> "CA" Then
                ' Canvi de l'idioma del formulari, en calent ...
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                ' Only top-level controls, and the direct children of controls whose names start
                ' with "grp", are translated; controls nested deeper keep their Catalan text.
                For Each ctl In Me.Controls
                    If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                    If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then                                      ' és tracta d'un grup de controls ...
                        For Each cCtl In ctl.Controls
                            If cCtl.tag <> "" Then cCtl.text = Trad(cCtl.tag, cCtl.text, False)
                        Next
                    End If
                Next
            End If

            Me.lblProcésEnCurs.Text = ""
            Me.lblProcésEnCurs.Visible = False

            Dim mMinMax(1) As String
            ' Element 0 seeds the start code and element 1 the end code.
            mMinMax = LaActual.CentreMinMax

            Me.txtCodiA.Text = mMinMax(0)
            ' Typed codes are capped at the operating-centre length, the same length the first
            ' listing query filters on.
            Me.txtCodiA.MaxLength = LaActual.LongitudCentreCostOperatiu

            Me.txtCodiZ.Text = mMinMax(1)
            Me.txtCodiZ.MaxLength = LaActual.LongitudCentreCostOperatiu

            Me.ListPeríodes.Items.Clear()
            ' Entries are labelled 0 to 13 and added in order, so the list index equals the period
            ' number that btnLlistar uses directly as Periode.
            For i = 1 To 14
                Me.ListPeríodes.Items.Add(i - 1 & " - " & UCase(LaActual.Periodes(i - 1)))
            Next
            Me.ListPeríodes.SelectedIndex = LaActual.MesToPer(Today.Month)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnLlistar_Click(sender As Object, e As EventArgs) Handles btnLlistar.Click

        Try

            Dim frmCrV As New frmCrViewer
            Dim cCrTLoI As New CrystalDecisions.Shared.TableLogOnInfos
            Dim oCrTLoI As New CrystalDecisions.Shared.TableLogOnInfo
            Dim oCrConI As New CrystalDecisions.Shared.ConnectionInfo
            Dim oCrTables As CrystalDecisions.CrystalReports.Engine.Tables
            Dim oCrTable As CrystalDecisions.CrystalReports.Engine.Table

            ' Period index 0 is treated below as the opening amount, and the selected index as the
            ' cumulative amount up to that period.
            Dim Periode As Integer = ListPeríodes.SelectedIndex

            If chkVerificació.Checked Then      ' Verificació dels valors ...
                Me.lblProcésEnCurs.Visible = True
                Me.Cursor = Cursors.WaitCursor
                Me.lblProcésEnCurs.Text = "(" & Periode & ") " & Trad(3200.002, "Comprovant els valors acumulats...", False)
                Me.lblProcésEnCurs.Refresh()
                If Not LaActual.ComprovarAcumulatsCostos(Periode) Then
                    Me.Cursor = Cursors.Default
                    ' The default button is No; answering No disposes the unused viewer and stops
                    ' before any temporary data is built.
                    If MsgBox(Trad(3200.011, "Hi ha errors en els acumulats.", False) & fCR(1) & Trad(3200.012, "Voleu imprimir de totes maneres el balanç ?", False), MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.No Then frmCrV.Dispose() : Exit Sub
                End If
            End If

            ' Each failure restores the cursor and returns without showing the report.
            If Not LaTemporal.CreaDbTemporal Then Me.Cursor = Cursors.Default : Exit Sub

            If Not LaTemporal.CostosExplotació_BuidariObrir() Then Me.Cursor = Cursors.Default : Exit Sub

            ' OleDb parameters are positional, so the start code must be added before the end
            ' code.
            Dim sSQL As String = "Select CenCodi, CenDescripció From Centres Where CenCodi >= ? And CenCodi <= ? And Len(CenCodi)=" & LaActual.LongitudCentreCostOperatiu & " Order by CenCodi"
            Dim cn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            Dim cmd As New OleDb.OleDbCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("?", Me.txtCodiA.Text)
            cmd.Parameters.AddWithValue("?", Me.txtCodiZ.Text)
            Dim da As New OleDb.OleDbDataAdapter(cmd)
            Dim dt As New DataTable
            Try
                cn.Open()
                da.Fill(dt)
            Finally
                cn.Dispose()
            End Try
            ' Each operating centre gets one zeroed row, which later pass adds into; Update after
            ' each Add writes the row to the temporary database at once.
            For Each drCentre As DataRow In dt.Rows
                LaTemporal.CostosExplotacióRow = LaTemporal.CostosExplotacióTable.NewRow
                With LaTemporal.CostosExplotacióRow
                    .Item("CoEx_Codi") = drCentre("CenCodi")
                    .Item("CoEx_Descripció") = drCentre("CenDescripció")
                    .Item("CoEx_DespeOber") = 0
                    .Item("CoEx_IngreOber") = 0
                    .Item("CoEx_DespeExer") = 0
                    .Item("CoEx_IngreExer") = 0
                End With
                LaTemporal.CostosExplotacióTable.Rows.Add(LaTemporal.CostosExplotacióRow)
                LaTemporal.CostosExplotacióAdapter.Update(LaTemporal.CostosExplotacióTable)
                LaTemporal.CostosExplotacióTable.AcceptChanges()
            Next
            ' This pass reads centres whose code length is that of the deepest centre level. The
            ' end code is padded with nines so that longer codes sharing its prefix still fall in
            ' range: with an end code "123", "123601" passes, since "123601" <= "123999999999" as
            ' strings.
            sSQL = "Select * From Centres Where CenCodi >= ? And CenCodi <= ? And Len(CenCodi)=" & LaActual.NivellsCostosComptes(LaActual.NivellsCostosCentresQuants) & " Order by CenCodi"
            cn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            cmd = New OleDb.OleDbCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("?", Me.txtCodiA.Text)
            cmd.Parameters.AddWithValue("?", Me.txtCodiZ.Text & "999999999")
            da = New OleDb.OleDbDataAdapter(cmd)
            dt = New DataTable
            Try
                cn.Open()
                da.Fill(dt)
            Finally
                cn.Dispose()
            End Try
            ' Indexed by period; Load_DeureCostos and Load_HaverCostos refill them for each detail
            ' centre before they are read.
            Dim mDeures(14) As Double
            Dim mHavers(14) As Double
            For Each drCentre As DataRow In dt.Rows
                ' The first LongitudCentreCostOperatiu characters of the detail code locate the
                ' parent operating row by key; detail centres with no parent row in range are
                ' skipped.
                LaTemporal.CostosExplotacióRow = LaTemporal.CostosExplotacióTable.Rows.Find(Microsoft.VisualBasic.Left(drCentre.Item("CenCodi"), LaActual.LongitudCentreCostOperatiu))
                If Not IsNothing(LaTemporal.CostosExplotacióRow) Then
                    Load_DeureCostos(mDeures, drCentre)
                    Load_HaverCostos(mHavers, drCentre)
                    With LaTemporal.CostosExplotacióRow
                        ' The character right after the operating prefix picks the column. Example
                        ' with Periode 3: debits 100 and 500 and credits 20 and 50 at periods 0
                        ' and 3 add 80 to DespeOber and (500-50)-(100-20)=370 to DespeExer, so the
                        ' exercise figure excludes the opening amount.
                        If Mid(drCentre.Item("CenCodi"), LaActual.LongitudCentreCostOperatiu + 1, 1) = "6" Then
                            .Item("CoEx_DespeOber") = Math.Round(.Item("CoEx_DespeOber") + (mDeures(0) - mHavers(0)), 2)
                            .Item("CoEx_DespeExer") = Math.Round(.Item("CoEx_DespeExer") + (mDeures(Periode) - mHavers(Periode)) - (mDeures(0) - mHavers(0)), 2)
                        End If
                        ' Income uses credit minus debit, mirroring the expense case; a code with
                        ' any other character there adds nothing to either.
                        If Mid(drCentre.Item("CenCodi"), LaActual.LongitudCentreCostOperatiu + 1, 1) = "7" Then
                            .Item("CoEx_IngreOber") = Math.Round(.Item("CoEx_IngreOber") + (mHavers(0) - mDeures(0)), 2)
                            .Item("CoEx_IngreExer") = Math.Round(.Item("CoEx_IngreExer") + (mHavers(Periode) - mDeures(Periode)) - (mHavers(0) - mDeures(0)), 2)
                        End If
                        LaTemporal.CostosExplotacióAdapter.Update(LaTemporal.CostosExplotacióTable)
                        LaTemporal.CostosExplotacióTable.AcceptChanges()
                    End With
                End If
            Next
            dt.Clear()
            dt.Dispose()
            da.Dispose()
            ' The temporary connection is closed before the report opens the same database file.
            LaTemporal.TancarConnexió()

            ' Every table in the report is logged on to the temporary database, whatever source it
            ' was designed with.
            oCrConI.DatabaseName = LaTemporal.Camí
            With frmCrV.mCryRpt
                .Load(Application.StartupPath & "\ExplotacióCost.rpt")
                oCrTables = .Database.Tables
                For Each oCrTable In oCrTables
                    oCrTLoI = oCrTable.LogOnInfo
                    oCrTLoI.ConnectionInfo = oCrConI
                    oCrTable.ApplyLogOnInfo(oCrTLoI)
                Next

                ' The caption joins the period name and its year from the two arrays at the same
                ' index.
                Dim mPeríodeText As String = LaActual.Periodes(Periode) & "/" & LaActual.PeriodesAny(Periode)
                PasParamCR(frmCrV.mCryRpt, "pInactius", Me.chkInactius.Checked)
                PasParamCR(frmCrV.mCryRpt, "pEuros", LaActual.Euros)
                PasParamCR(frmCrV.mCryRpt, "pIdioma", LaActual.Idioma)
                PasParamCR(frmCrV.mCryRpt, "pNomComptabilitat", LaActual.Nom)
                PasParamCR(frmCrV.mCryRpt, "pPeriodeText", mPeríodeText)

                With frmCrV.CrystalReportViewer1
                    .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                    .ReportSource = frmCrV.mCryRpt
                    .Refresh()
                End With

                ' The viewer's title gets this form's caption appended, so open viewers can be
                ' told apart.
                frmCrV.Text = frmCrV.Text & ":  " & MyBase.Text
                frmCrV.Show()

                Me.Cursor = Cursors.Default
                Me.lblProcésEnCurs.Text = ""
                Me.lblProcésEnCurs.Visible = False

            End With
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Any exception in the building or the report load restores the cursor and shows the
            ' message, which leaves the progress label as it was.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try


    End Sub

End Class
