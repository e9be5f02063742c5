''' <summary>
''' Lists the predefined journal entries (headers from PreAssentCap) with their detail lines
''' (PreAssentDet) and lets the user pick, create, edit, duplicate, delete, import or print them.
''' The caller sets mTria or mExporta before showing the form; otherwise it works as a plain
''' maintenance list. zCarregarDGV loads both tables into binding sources, and dgv1_CellEnter
''' filters the detail grid to the current header. The pick modes return the chosen header id in
''' pbTriat and close the form. Every edit path ends by calling zCarregarDGV with an id so the grid
''' reselects the affected row.
''' </summary>
Public Class frmAssentamentsPredefTria

#Region "Declaracions"
    ''' <summary>
    ''' Read-only connection opened by zCarregarDGV and normally closed there after both fills, so
    ''' Me_FormClosing only finds it open if a load stopped early.
    ''' </summary>
    Private mConn As OleDb.OleDbConnection
    ''' <summary>
    ''' Pick mode set by the caller: hides the menu and toolbar, shows the validation checkbox, and
    ''' double-click or Enter stores the chosen id in pbTriat and closes the form.
    ''' </summary>
    Public mTria As Boolean = False
    ''' <summary>
    ''' Export mode set by the caller: disables the Edit and Duplicate menus, offers to create a new
    ''' entry on show, and a chosen row's id is returned in pbTriat.
    ''' </summary>
    Public mExporta As Boolean = False

#End Region 'Declaracions

#Region "Inicialització del formulari"
    Private Sub Me_FormClosing(ByVal sender As Object,
                                   ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                   Handles Me.FormClosing
        ' Saves the current position and size under the form's name so Me_Load can restore them
        ' next time.
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                   & fCR(1) _
                   & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Restores the geometry saved under the form's name, passing fallback and limit
            ' values; the top and left limits use three quarters of pbYmax and pbXmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 700, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 600, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, True)
            ' Runs each tagged menu item's text through Trad, down three levels: top menus, their
            ' drop-down entries and one further sub-level.
            For Each mnuLocal As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(mnuLocal.Tag) Then mnuLocal.Text = Trad(mnuLocal.Tag, mnuLocal.Text, True)
                If mnuLocal.HasDropDownItems Then
                    For Each mnuLocal2 In mnuLocal.DropDownItems
                        If Not IsNothing(mnuLocal2.Tag) Then mnuLocal2.Text = Trad(mnuLocal2.Tag, mnuLocal2.Text, True)
                        ' Separators are recognised by the start of their name and skipped,
                        ' because HasDropDownItems is read late-bound and a separator is not a
                        ' menu item that has it.
                        If Microsoft.VisualBasic.Left(mnuLocal2.Name, 18) <> "ToolStripSeparator" Then
                            If mnuLocal2.HasDropDownItems Then
                                For Each mnuLocalD3 As ToolStripMenuItem In mnuLocal2.DropDownItems
                                    If Not IsNothing(mnuLocalD3.Tag) Then mnuLocalD3.Text = Trad(mnuLocalD3.Tag, mnuLocalD3.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            ' Translates tagged top-level controls and, for controls whose names start with "grp",
            ' their direct children; controls nested deeper are not visited.
            For Each mControl In Me.Controls
                If mControl.tag <> "" Then mControl.text = Trad(mControl.tag, mControl.text)
                If LCase(Microsoft.VisualBasic.Left(mControl.name, 3)) = "grp" Then
                    For Each moControl In mControl.Controls
                        If moControl.tag <> "" Then moControl.text = Trad(moControl.tag, moControl.text)
                    Next
                End If
            Next


            ' The tooltips copy the menu texts, so this must come after the menu translation above
            ' or they would show the untranslated text.
            tsbtnEditar.ToolTipText = mnuEditarModificar.Text
            tsbtnEliminar.ToolTipText = mnuEditarEliminar.Text
            tsbtnNou.ToolTipText = mnuEditarNou.Text

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                   & fCR(1) _
                   & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmAssentamentsPredefTria_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try

            ' Resets pbTriat so that closing without a choice leaves 0; the checkbox is restored
            ' from the registry, where -1 reads back as True and a missing value as 0.
            If mTria Then
                pbTriat = 0
                MenuStrip1.Visible = False
                ToolStrip1.Visible = False
                chkValidacióIndividual.Visible = True
                chkValidacióIndividual.Checked = GetSetting(Application.ProductName, "Settings", "ValidacióIndividualPredefinits", 0)
            End If

            ' Export mode blocks editing and duplicating but still allows creating a new entry,
            ' which mnuEditarNou_Click does before the final load below.
            If mExporta Then
                pbTriat = 0
                mnuEditar.Enabled = Not mExporta
                mnuDuplicar.Enabled = Not mExporta
                Dim laPregunta As String = Trad("Voleu crear un nou assentament predefinit? {ES}Desea crear un nuevo asiento predefinido? ")
                If MsgBox(laPregunta, MsgBoxStyle.YesNo, "Crear") = MsgBoxResult.Yes Then
                    mnuEditarNou_Click(sender, e)
                End If
            End If

            ' The final load runs in every mode, after any new entry made above.
            zCarregarDGV()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                                & fCR(1) _
                                                & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads all headers and all detail lines, configures both grids and, when xId is not 0, makes
    ''' the header with that id current; xId = 0 keeps the grid's default first selection.
    ''' </summary>
    Private Sub zCarregarDGV(Optional xId As Long = 0)

        Dim sSQL As String = ""
        Dim m As Integer
        sSQL = "Select * From PreAssentCap Order by PreAscDescripció"

        ' Uses the read-only connection string; it is assigned to the field, so Me_FormClosing
        ' sees the latest connection.
        mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
        mConn.Open()

        Dim DA As New OleDb.OleDbDataAdapter(sSQL, mConn)
        Dim DT As New DataTable
        ' The headers are filled before the Try, so a failing query or connection escapes this
        ' method to the caller's own handler.
        DA.Fill(DT)

        Try

            BS_DGV.DataSource = DT
            ' Clearing the filter shows every header; the Add and Delete buttons of the navigator
            ' are hidden because changes go through the Edit menu.
            BS_DGV.Filter = ""
            With BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With
            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV

            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            m = 0
            ' The id column is hidden but is still read by code, which uses it as the key for the
            ' detail filter, editing, duplicating and deleting.
            With dgv1.Columns("PreAscIdCap")
                .DisplayIndex = m
                .Visible = False
                .Width = 62
                .HeaderText = "PreAscIdCap"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            m += 1
            With dgv1.Columns("PreAscDescripció")
                .DisplayIndex = m
                .Visible = True
                .Width = 250
                .HeaderText = Trad(10, "Descripció", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            m += 1
            ' The parameter columns get the short headers a1, a2 and n1 to n4 and are not
            ' translated.
            With dgv1.Columns("PreAscParàmetre1")
                .DisplayIndex = m
                .Visible = True
                .Width = 100
                .HeaderText = "a1"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            m += 1
            With dgv1.Columns("PreAscParàmetre2")
                .DisplayIndex = m
                .Visible = True
                .Width = 100
                .HeaderText = "a2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            m += 1
            With dgv1.Columns("PreAscParàmQuant1")
                .DisplayIndex = m
                .Visible = True
                .Width = 100
                .HeaderText = "n1"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            m += 1
            With dgv1.Columns("PreAscParàmQuant2")
                .DisplayIndex = m
                .Visible = True
                .Width = 100
                .HeaderText = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            m += 1
            With dgv1.Columns("PreAscParàmQuant3")
                .DisplayIndex = m
                .Visible = True
                .Width = 100
                .HeaderText = "n3"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            m += 1
            With dgv1.Columns("PreAscParàmQuant4")
                .DisplayIndex = m
                .Visible = True
                .Width = 100
                .HeaderText = "n4"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            dgv1.Visible = True
            If DT.Rows.Count > 0 And xId <> 0 Then

                ' Compares the first cell of each row with xId and moves the current cell to a
                ' different cell, because the grid refuses a hidden cell as current cell.
                For Each mRow As DataGridViewRow In dgv1.Rows
                    If mRow.Cells.Item(0).Value = xId Then
                        dgv1.CurrentCell = mRow.Cells.Item(1)
                        Exit For
                    End If
                Next
            End If

            Dim DT2 As New DataTable
            Dim DA2 As New OleDb.OleDbDataAdapter
            Dim Str As String = ""


            ' Every detail line of every header is loaded once; dgv1_CellEnter then narrows the
            ' view with a filter instead of querying again per header.
            Str = "SELECT * FROM PreAssentDet order by PreAsdLínia"
            DA2 = New OleDb.OleDbDataAdapter(Str, mConn)
            DT2 = New DataTable
            DA2.Fill(DT2)

            BS_Detall.DataSource = DT2
            dgvDet.DataSource = BS_Detall
            Dim n As Integer = 0
            ' All detail columns are hidden first, so only the columns configured below, in this
            ' display order, are shown.
            For Each moDGV In dgvDet.Columns
                moDGV.Visible = False
            Next
            With dgvDet.Columns("PreAsdLínia")
                .DisplayIndex = n
                .Visible = True
                .Width = 55
                .HeaderText = "Lin."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            n += 1
            With dgvDet.Columns("PreAsdCompte")
                .DisplayIndex = n
                .Visible = True
                .Width = 90
                .HeaderText = Trad(9, "Compte")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            n += 1
            With dgvDet.Columns("PreAsdDH")
                .DisplayIndex = n
                .Visible = True
                .Width = 30
                .HeaderText = "D/H"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            n += 1
            With dgvDet.Columns("PreAsdDescripció")
                .DisplayIndex = n
                .Visible = True
                .Width = 250
                .HeaderText = Trad(10, "Descripció")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            n += 1
            With dgvDet.Columns("PreAsdControl")
                .DisplayIndex = n
                .Visible = True
                .Width = 100
                .HeaderText = "Control"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            n += 1
            With dgvDet.Columns("PreAsdImport")
                .DisplayIndex = n
                .Visible = True
                .Width = 100
                .HeaderText = Trad("Import/Fòrmula{ES}Importe/Fórmula")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            ' The cost centre column is shown only when the company option LaActual.OpcióCostos is
            ' on; otherwise it stays hidden.
            If LaActual.OpcióCostos Then
                n += 1
                With dgvDet.Columns("PreAsdCentreCost")
                    .DisplayIndex = n
                    .Visible = True
                    .Width = 100
                    .HeaderText = Trad("Centre{ES}Centro")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
            End If

            dgvDet.Visible = True

            ' Both fills have finished, so the connection is no longer needed; the grids work on
            ' the in-memory tables.
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                        & fCR(1) _
                                        & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the detail grid in step with the header grid; entering a row of header 7 sets the
    ''' filter "PreAsdIdCap=7", so only its lines show.
    ''' </summary>
    Private Sub dgv1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellEnter
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim PreAsdIdCap As Long = dgv1.CurrentRow.Cells(0).Value
                BS_Detall.Filter = "PreAsdIdCap=" & PreAsdIdCap
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                        & fCR(1) _
                                        & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Private Sub dgv1_DoubleClick(sender As Object, e As EventArgs) Handles dgv1.DoubleClick

        Try
            ' In pick mode the checkbox state is saved as -1 or 0 for the next Shown, and
            ' pbValidacióPredefContínua and pbTriatBoolean get its negation, because "x =
            ' chk.Checked = False" assigns the result of the comparison.
            If mTria Then
                pbTriat = dgv1.CurrentRow.Cells("PreAscIdCap").Value
                pbValidacióPredefContínua = chkValidacióIndividual.Checked = False
                SaveSetting(Application.ProductName, "Settings", "ValidacióIndividualPredefinits", IIf(chkValidacióIndividual.Checked, -1, 0))
                pbTriatBoolean = chkValidacióIndividual.Checked = False
                Me.Close()
            ElseIf mExporta Then
                pbTriat = dgv1.CurrentRow.Cells("PreAscIdCap").Value
                Me.Close()
            Else
                mnuEditarModificar_Click(sender, e)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                        & fCR(1) _
                                        & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Enter does the same as a double-click, but first returns when no row is current.
    ''' </summary>
    Private Sub dgv1_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If IsNothing(dgv1.CurrentRow) Then Exit Sub
                If mTria Then
                    pbTriat = dgv1.CurrentRow.Cells("PreAscIdCap").Value
                    pbValidacióPredefContínua = chkValidacióIndividual.Checked = False
                    SaveSetting(Application.ProductName, "Settings", "ValidacióIndividualPredefinits", IIf(chkValidacióIndividual.Checked, -1, 0))
                    pbTriatBoolean = chkValidacióIndividual.Checked = False
                    Me.Close()
                ElseIf mExporta Then
                    pbTriat = dgv1.CurrentRow.Cells("PreAscIdCap").Value
                    Me.Close()
                Else
                    mnuEditarModificar_Click(sender, e)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Jumps to the first row whose lower-cased description sorts at or after the typed character;
    ''' the query orders rows by description, so typing "m" reaches the first description from "m"
    ''' onwards.
    ''' </summary>
    Private Sub dgv1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv1.KeyPress
        Dim mKeyChar As Char = LCase(e.KeyChar)

        For Each r As DataGridViewRow In dgv1.Rows
            If LCase(r.Cells("PreAscDescripció").Value) >= mKeyChar Then
                dgv1.CurrentCell = r.Cells("PreAscDescripció")
                ' Scrolls so the row above the match stays visible, giving one row of context; row
                ' 0 has nothing above it.
                If r.Index > 0 Then
                    dgv1.FirstDisplayedScrollingRowIndex = r.Index - 1
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the AssPredef.rpt report from the application folder in a new viewer; xDetallat
    ''' switches the report between summary and detail and shows the group tree only for the
    ''' detailed version.
    ''' </summary>
    Private Sub zLlistar(xDetallat As Boolean)
        Me.Cursor = Cursors.WaitCursor
        Dim rFrmCR As New frmCrViewer
        Dim clsTableLogInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim clsTableLogInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim conInfo As New CrystalDecisions.Shared.ConnectionInfo
        Try
            rFrmCR.mCryRpt.Load(Application.StartupPath & "\AssPredef.rpt")

            With conInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            Dim rTaules As CrystalDecisions.CrystalReports.Engine.Tables
            rTaules = rFrmCR.mCryRpt.Database.Tables
            ' Every report table gets the current company's database path and password, so the
            ' report reads the same data as this form.
            For Each rTaula In rTaules
                clsTableLogInfo = rTaula.LogOnInfo
                clsTableLogInfo.ConnectionInfo = conInfo
                rTaula.ApplyLogOnInfo(clsTableLogInfo)
            Next
            PasParamCR(rFrmCR.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(rFrmCR.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(rFrmCR.mCryRpt, "pDetallat", xDetallat)
            With rFrmCR.CrystalReportViewer1
                .ToolPanelView = IIf(xDetallat, CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree, CrystalDecisions.Windows.Forms.ToolPanelViewType.None)
                .ReportSource = rFrmCR.mCryRpt
                .Refresh()
            End With
            ' The viewer is shown modeless, so the user can keep working in this list while the
            ' report is open.
            rFrmCR.Text &= ":  " & Me.Text
            rFrmCR.Show()
            Me.Cursor = Cursors.Default
        Catch exc As Exception
            Me.Cursor = Cursors.Default
            MsgBox(exc.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuLlistatResumit_Click(sender As Object, e As EventArgs) Handles mnuLlistatResumit.Click
        zLlistar(False)
    End Sub

    Private Sub mnuLlistatDetallat_Click(sender As Object, e As EventArgs) Handles mnuLlistatDetallat.Click
        zLlistar(True)
    End Sub

    ''' <summary>
    ''' Opens the editor modally for the current header, passing the export flag, then reloads and
    ''' reselects the same id so changes made in the editor show up.
    ''' </summary>
    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        If Not IsNothing(dgv1.CurrentRow) Then

            Dim frmAssentamentsPredef As New frmAssentamentsPredef
            frmAssentamentsPredef.mId = dgv1.CurrentRow.Cells(0).Value
            frmAssentamentsPredef.mExporta = mExporta
            frmAssentamentsPredef.ShowDialog()
            frmAssentamentsPredef.Dispose()
            zCarregarDGV(dgv1.CurrentRow.Cells(0).Value)
        End If
    End Sub

    Private Sub tsbtnEditar_Click(sender As Object, e As EventArgs) Handles tsbtnEditar.Click
        mnuEditarModificar_Click(sender, e)
    End Sub

    Private Sub mnuRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        Try
            Dim mId As Long = 0
            ' Keeps the current header selected across the reload; with no current row the id
            ' stays 0 and no reselection happens.
            If Not IsNothing(dgv1.CurrentRow) Then mId = dgv1.CurrentRow.Cells(0).Value
            zCarregarDGV(mId)

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                       & fCR(2) _
                                       & ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' CrearNouRegistre returns the new header's id; only a positive id is loaded and selected, so
    ''' the following edit call opens the new record rather than the old current row.
    ''' </summary>
    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        Try
            Dim mPAC As New clsGwAssentPredCap
            Dim mId As Long = mPAC.CrearNouRegistre(LaActual)

            If mId > 0 Then
                zCarregarDGV(mId)
                mnuEditarModificar_Click(sender, e)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                        & fCR(2) _
                                        & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Private Sub tsbtnNou_Click(sender As Object, e As EventArgs) Handles tsbtnNou.Click
        mnuEditarNou_Click(sender, e)
    End Sub

    Private Sub tsbtnDuplicar_Click(sender As Object, e As EventArgs) Handles tsbtnDuplicar.Click
        mnuDuplicar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Duplicates the current header and all its detail lines under a new header id, then selects
    ''' the copy and opens it in the editor.
    ''' </summary>
    Private Sub mnuDuplicar_Click(sender As Object, e As EventArgs) Handles mnuDuplicar.Click

        If IsNothing(dgv1.CurrentRow) Then Exit Sub

        Dim PreAscIdCap As Long = dgv1.CurrentRow.Cells("PreAscIdCap").Value
        Dim mPAC As New clsGwAssentPredCap
        mPAC.Carregar(LaActual, PreAscIdCap)
        Dim laPregunta As String = Trad("Voleu duplicar l'assentament actual: {ES}Quiere duplicar el asiento actual: ") & mPAC.PreAscDescripció & " ?"

        If MsgBox(laPregunta, MsgBoxStyle.YesNo, "Duplicar") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor

            Dim mPACNew As New clsGwAssentPredCap
            Dim PreAscIdCapNew As Long = mPACNew.CrearNouRegistre(LaActual)

            With mPACNew
                .Carregar(LaActual, PreAscIdCapNew)
                ' The description is capped at 50 characters after adding " Copia"; a 48-character
                ' description plus the 6-character suffix makes 54, kept as the description and "
                ' C".
                .PreAscDescripció = Microsoft.VisualBasic.Left(mPAC.PreAscDescripció & " Copia", 50)
                .PreAscParàmetre1 = mPAC.PreAscParàmetre1 & ""
                .PreAscParàmetre2 = mPAC.PreAscParàmetre2 & ""
                .PreAscParàmQuant1 = mPAC.PreAscParàmQuant1 & ""
                .PreAscParàmQuant2 = mPAC.PreAscParàmQuant2 & ""
                .PreAscParàmQuant3 = mPAC.PreAscParàmQuant3 & ""
                .PreAscParàmQuant4 = mPAC.PreAscParàmQuant4 & ""
                .Desar(LaActual)
            End With

            ' A separate, non read-only connection, local to this method and not the mConn field,
            ' reads the source lines.
            Dim mConn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()
            Dim DA As New OleDb.OleDbDataAdapter
            Dim mLinia As Integer = 0
            Dim Cmd As New OleDb.OleDbCommand
            Dim DT As New DataTable
            Dim Sql As String = "Select * from PreAssentDet where PreAsdIdCap=" & PreAscIdCap

            DA = New OleDb.OleDbDataAdapter(Sql, mConn)
            DA.Fill(DT)
            Dim mPAD As New clsGwAssentPredDet
            Dim PreAsdIdNew As Long

            ' Each source line gets a new detail record linked to the new header, which is then
            ' loaded and overwritten with the source values, keeping the original line number.
            For Each mDR As DataRow In DT.Rows

                With mPAD
                    PreAsdIdNew = .CrearNouRegistre(LaActual, PreAscIdCapNew)
                    .Carregar(LaActual, PreAsdIdNew)
                    .PreAsdLínia = mDR.Item("PreAsdLínia")
                    .PreAsdCompte = mDR.Item("PreAsdCompte") & ""
                    .PreAsdCentreCost = mDR.Item("PreAsdCentreCost") & ""
                    .PreAsdDH = mDR.Item("PreAsdDH") & ""
                    .PreAsdDescripció = mDR.Item("PreAsdDescripció") & ""
                    .PreAsdControl = mDR.Item("PreAsdControl") & ""
                    .PreAsdImport = mDR.Item("PreAsdImport") & ""
                    .Desar(LaActual)
                End With

            Next
            mConn.Close()
            mConn.Dispose()
            ' Reloading with the new id makes the copy current, so the edit call that follows
            ' opens the duplicate, not the original.
            zCarregarDGV(PreAscIdCapNew)
            mnuEditarModificar_Click(sender, e)

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Asks for confirmation using the description loaded from the record, then deletes the header
    ''' through clsGwAssentPredCap.
    ''' </summary>
    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar.Click
        If IsNothing(dgv1.CurrentRow) Then Exit Sub

        Dim PreAscIdCap As Long = dgv1.CurrentRow.Cells("PreAscIdCap").Value
        Dim mPAC As New clsGwAssentPredCap
        mPAC.Carregar(LaActual, PreAscIdCap)
        Dim laPregunta As String = Trad("Voleu eliminar l'assentament actual: {ES}Quiere eliminar el asiento actual: ") & mPAC.PreAscDescripció & " ?"

        If MsgBox(laPregunta, MsgBoxStyle.YesNo, "Eliminar") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor

            mPAC.Eliminar(LaActual, PreAscIdCap)
            Dim indice As Integer = dgv1.CurrentRow.Index
            ' When the deleted row was the last of several, the previous row is made current and
            ' its id reselected; with 5 rows, deleting index 4 moves to index 3.
            If indice > 0 And indice = dgv1.Rows.Count - 1 Then
                dgv1.EndEdit()
                dgv1.CurrentCell = dgv1.Rows(dgv1.CurrentRow.Index - 1).Cells(1)
                zCarregarDGV(dgv1.Rows(dgv1.CurrentRow.Index).Cells("PreAscIdCap").Value)
            Else
                ' In the other cases the removed header's id is passed to the reload.
                zCarregarDGV(PreAscIdCap)
            End If

        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub tsbtnEliminar_Click(sender As Object, e As EventArgs) Handles tsbtnEliminar.Click
        mnuEditarEliminar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the import form modally, then refreshes while keeping the current row, so imported
    ''' entries appear in the list.
    ''' </summary>
    Private Sub mnuUtilitatsImportar_Click(sender As Object, e As EventArgs) Handles mnuUtilitatsImportar.Click
        Dim frmAssentamentsPredefImport As New frmAssentamentsPredefImport
        frmAssentamentsPredefImport.ShowDialog()
        frmAssentamentsPredefImport.Dispose()
        mnuRefrescar_Click(sender, e)
    End Sub
#End Region 'Inicialització del formulari


End Class
