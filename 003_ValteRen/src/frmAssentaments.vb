' Shows the accounting entries of the active journal in a read-only grid and drives the dialogs
' that create, edit, delete, list, search and renumber them. Every reload goes through
' zCarregaDGV, which opens a fresh read-only connection into mConn, fills the grid from
' pbCnsAssComplet and lays out its columns. It then computes debit and credit totals for the whole
' ledger and, with several journals, for the active one. Editing handlers open a modal form and
' then reload, passing the row index to restore; mEliminantEditant is raised around those reloads,
' and mPrimeraActivació holds back the first load until the form is shown. The two renumbering
' routines write through a writable connection and use temporary negative numbers, so no row takes
' a number another row still holds before the final sign flip.
Imports System.Data.OleDb
Imports System.Reflection

Public Class frmAssentaments
    ''' <summary>
    ''' True from Load until the first Shown event; while it is True the journal combo's change
    ''' handler does nothing, so filling the combo in Load triggers no grid reload.
    ''' </summary>
    Private mPrimeraActivació As Boolean = True
    ''' <summary>
    ''' Adapter and table behind the grid are rebuilt on every zCarregaDGV call; mGridTable is also
    ''' read by mnuCanviNumero to find the highest loaded entry number.
    ''' </summary>
    Private mGridAdapt As System.Data.OleDb.OleDbDataAdapter
    Private mGridTable As DataTable
    Private mTotalAdapt As OleDbDataAdapter
    Private mTotalTable As DataTable
    ''' <summary>
    ''' Replaced by a new read-only connection on each zCarregaDGV call and closed there;
    ''' FormClosing closes it only if it is still open.
    ''' </summary>
    Private mConn As New OleDbConnection
    ''' <summary>
    ''' Raised while the grid is reloaded after a delete or edit dialog, so CellEnter does not copy
    ''' row numbers into txtAssentament during that reload.
    ''' </summary>
    Private mEliminantEditant As Boolean = False
    ''' <summary>
    ''' Performs the first load only once the form is visible: it picks the journal in the combo,
    ''' then fills the grid through mnuRefrescar_Click.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If mPrimeraActivació Then
                ' The flag is cleared before the combo is set, so the combo's change handler is no
                ' longer suppressed here and may also reload the grid for the chosen journal.
                mPrimeraActivació = False
                Me.Refresh() 'perquè mostri el form abans de carregar els controls
                If LaActual.OpcióMultiDiari Then
                    ' With no active journal the first combo entry is used, which needs the combo
                    ' to hold at least one item.
                    If LaActual.DiariActiuId = "" Then
                        comboDiaris.Text = comboDiaris.Items(0)
                    Else
                        ' Combo entries carry the journal id in their first two characters; the
                        ' entry whose trimmed prefix equals DiariActiuId is selected, and a later
                        ' match overrides an earlier one.
                        For Each xText In comboDiaris.Items
                            If LaActual.DiariActiuId = Trim(Strings.Left(Trim(CType(xText, String)), 2)) Then
                                comboDiaris.Text = CType(xText, String)
                            End If
                        Next
                    End If
                Else
                    ' Without multi-journal support the combo stays empty, and Me_Load hides its
                    ' group box.
                    comboDiaris.Text = ""
                End If
                ' The current row index passed here is normally none, so the first load selects
                ' the last row.
                mnuRefrescar_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Unchecks this form's entry in the general menu, saves position and size, and closes mConn if
    ''' a load left it open.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            '
            'save form conditions
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Restores geometry, adapts the layout to single- or multi-journal mode, translates captions
    ''' and menus, and applies read-only mode; the grid itself is filled later, in Shown.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivació = True
            lblImportDesquadratDiari.Visible = False
            ' Stored position and size are read within bounds; width and height are capped at the
            ' logo form's size, and the grid is made 70 and 160 pixels smaller than the form.
            Me.Top = FormSettingTop(Me.Name, 10, 0, (pbYmax * 0.75))
            Me.Left = FormSettingLeft(Me.Name, 10, 0, (pbXmax * 0.75))
            Me.Width = Math.Min(FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax), pbfrmlogo.Width)
            Me.Height = Math.Min(FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax), pbfrmlogo.Height)
            dgvAssentaments.Width = Me.Width - 70
            dgvAssentaments.Height = Me.Height - 160
            ' In multi-journal mode the combo is filled here; otherwise the grid moves up into the
            ' hidden group box's place and grows by its height.
            If LaActual.OpcióMultiDiari Then
                LaActual.DiarisOmplirCombo(comboDiaris)
                grpDiari.Visible = True
            Else
                grpDiari.Visible = False
                dgvAssentaments.Height = dgvAssentaments.Height + grpDiari.Height
                dgvAssentaments.Top = grpDiari.Top
            End If
            ' Captions are translated only when the language is not Catalan; each control's Tag is
            ' the translation key, and controls inside group boxes (name prefix grp) are
            ' translated one level deep.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
                For Each xcontrol In Me.Controls
                    If xcontrol.tag <> "" Then xcontrol.text = Trad(xcontrol.tag, xcontrol.text)
                    If LCase(Strings.Left(xcontrol.name, 3)) = "grp" Then
                        For Each xcontrolinternk In xcontrol.Controls
                            If xcontrolinternk.tag <> "" Then xcontrolinternk.text = Trad(xcontrolinternk.tag, xcontrolinternk.text)
                        Next
                    End If
                Next
            End If
            ' Menu texts always pass through Trad, down to three levels; the loop variable typed
            ' as ToolStripMenuItem assumes every top-level item is a menu item.
            For Each xMenu As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(xMenu.Tag) Then
                    xMenu.Text = Trad(xMenu.Tag, xMenu.Text, True)
                End If
                If xMenu.HasDropDownItems Then
                    For Each xMenuInternk In xMenu.DropDownItems
                        If Not IsNothing(xMenuInternk.Tag) Then
                            xMenuInternk.Text = Trad(xMenuInternk.Tag, xMenuInternk.Text, True)
                        End If
                        ' Separators are recognised only by their default designer name prefix and
                        ' are skipped, because they have no drop-down items to walk.
                        If Strings.Left(xMenuInternk.Name, 18) <> "ToolStripSeparator" Then
                            If xMenuInternk.HasDropDownItems Then
                                For Each xMenuComptador As ToolStripMenuItem In xMenuInternk.DropDownItems
                                    If Not IsNothing(xMenuComptador.Tag) Then
                                        xMenuComptador.Text = Trad(xMenuComptador.Tag, xMenuComptador.Text, True)
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            ' Toolbar tooltips copy the already translated menu captions, so this must run after
            ' the menu loop.
            tsbtnEditar.ToolTipText = mnuEditarModificar.Text
            tsbtnEliminar.ToolTipText = mnuEditarEliminarGrup.Text
            tsbtnNou.ToolTipText = mnuEditarNou.Text
            tsbtnCercar.ToolTipText = mnuCercarAssentaments.Text
            '
            zBloquejarModificacions(LaActual.ModeNomésConsulta)
            '
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid and the totals. xRowNumber is the grid row to select afterwards, and 0, the
    ''' default, means the last row. Example: with 25 rows, zCarregaDGV() selects row 24, while
    ''' zCarregaDGV(30) selects nothing because 25 is less than 31.
    ''' </summary>
    Private Sub zCarregaDGV(Optional ByVal xRowNumber As Object = 0)

        Dim xConsulta As String, xConsultaTotals As String
        Dim xComando As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            ''''''''Mostrar labels
            lblProcésEnCurs.Text = Trad("Carregant els assentaments del diari{ES}Cargando los asientos del diario", "", False) & "  " & LaActual.DiariActiuId
            lblProcésEnCurs.Visible = True
            lblProcésEnCurs.Refresh()
            lblImportDesquadratDiari.Visible = False
            lblImportDesquadrat.Visible = False
            ''''''''Preparar consulta''''''' 
            If LaActual.OpcióMultiDiari Then
                ' Concatenating AscDiari with an empty string makes a Null journal compare as
                ' empty, so entries without a journal match an empty DiariActiuId. Rows come
                ' ordered by entry number, then line.
                xConsulta = pbCnsAssComplet & " Where AscDiari & '' = ?" & " Order by AscNúmero, AsdLínia"
                ' Ledger-wide totals: each detail import counts as debit when AsdDH is D and as
                ' credit otherwise, summed over every detail row whatever its journal.
                xConsultaTotals = "SELECT Sum(IIf([AsdDH]='D',[AsdImport],0)) AS xTotalD, Sum(IIf([AsdDH]='D',0,[AsdImport])) AS xTotalH FROM AssentDet"
                ' Same sums, restricted to the active journal by joining detail lines to their
                ' headers.
                xComando = "SELECT Sum(IIf([AsdDH]='D',[AsdImport],0)) AS xTotalD, Sum(IIf([AsdDH]='D',0,[AsdImport])) AS xTotalH FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap WHERE [AscDiari] & '' = ?"
            Else
                xConsulta = pbCnsAssComplet & " Order by AscNúmero, AsdLínia"
                xConsultaTotals = "SELECT Sum(IIf([AsdDH]='D',[AsdImport],0)) AS xTotalD, Sum(IIf([AsdDH]='D',0,[AsdImport])) AS xTotalH FROM AssentDet"
            End If
            ' OleDb parameters are positional, so the name given to AddWithValue only labels the
            ' single ? placeholder.
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()
            mGridAdapt = New System.Data.OleDb.OleDbDataAdapter(xConsulta, mConn)
            ' Appending an empty string turns a Nothing id into an empty string before it is
            ' bound.
            If LaActual.OpcióMultiDiari Then mGridAdapt.SelectCommand.Parameters.AddWithValue("@AscDiari", LaActual.DiariActiuId & "")
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)
            ' The grid is unbound before its rows are cleared, then rebound through BS_DGV, which
            ' also feeds the navigator bar.
            dgvAssentaments.DataSource = Nothing
            dgvAssentaments.Rows.Clear()
            BS_DGV.DataSource = mGridTable
            BS_DGV.Filter = ""
            With BN_DGV
                ' The navigator's add and delete buttons are hidden because the grid is read-only
                ' and changes go through the menu dialogs.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With
            dgvAssentaments.ReadOnly = True
            dgvAssentaments.DataSource = BS_DGV
            dgvAssentaments.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Every column from the query starts hidden; only the columns configured below are
            ' shown, in the order given by the running xCol counter. Each named column must exist
            ' in the query result, otherwise the With block fails and the catch reports it.
            For Each xColumn As DataGridViewColumn In dgvAssentaments.Columns
                ' Make all columns invisible.
                xColumn.Visible = False
            Next
            Dim xCol As Integer
            xCol = 0
            With dgvAssentaments.Columns("AscNúmero")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 55
                .HeaderText = Trad(7.001, "núm.")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdLínia")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 35
                .HeaderText = "lín"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AscData")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 70
                .HeaderText = Trad(8, "Data")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdCompte")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 68
                .HeaderText = Trad(9, "Compte", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("ComDescripció")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 200
                .HeaderText = Trad(10, "Descripció", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdDescripció")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 250
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdControl")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 70
                .HeaderText = "Ctrl"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdRefDocument")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 100
                .HeaderText = Trad("Ref.Document{ES}Ref.Documento", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdDH")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 30
                .HeaderText = "D/H"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdImport")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 75
                .HeaderText = Trad(11, "Import", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With
            xCol = xCol + 1
            ' Cost centre, budget and item columns show only when cost accounting is on; the two
            ' currency columns below follow the currency option.
            With dgvAssentaments.Columns("AsdCentreCost")
                .DisplayIndex = xCol
                .Visible = LaActual.OpcióCostos
                .Width = 50
                .HeaderText = "C.C."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("PreCodi")
                .DisplayIndex = xCol
                .Visible = LaActual.OpcióCostos
                .Width = 65
                .HeaderText = Trad("Pressupost{ES}Presupuesto")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("ParCodi")
                .DisplayIndex = xCol
                .Visible = LaActual.OpcióCostos
                .Width = 50
                .HeaderText = "Partida"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdIdDivisa")
                .DisplayIndex = xCol
                .Width = 35
                .HeaderText = Trad(15, "Div.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Visible = LaActual.OpcióDivisa
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdImportDivisa")
                .DisplayIndex = xCol
                .Width = 78
                .HeaderText = Trad(16, "Import Div.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .Visible = LaActual.OpcióDivisa
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdTipus")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 30
                .HeaderText = "T"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("xHiHaNota")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 150
                .HeaderText = "Nota"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            xCol = xCol + 1
            ' Header and line ids are shown greyed at the far right for reference.
            With dgvAssentaments.Columns("AsdIdCap")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 60
                .HeaderText = "Id.As."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.BackColor = Color.LightGray
            End With
            xCol = xCol + 1
            With dgvAssentaments.Columns("AsdIdDet")
                .DisplayIndex = xCol
                .Visible = True
                .Width = 60
                .HeaderText = "Id.lin"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.BackColor = Color.LightGray
            End With
            dgvAssentaments.Visible = True
            ' Zero means the last row, so callers that pass the current row index also land on the
            ' last row when the current row was the first.
            If xRowNumber = 0 Then
                xRowNumber = dgvAssentaments.Rows.Count - 1
            End If
            'aconsegueix que es posi sobre l'assentament sol·licitat
            If dgvAssentaments.Rows.Count > 0 And dgvAssentaments.Rows.Count >= xRowNumber + 1 Then
                dgvAssentaments.CurrentCell = dgvAssentaments.Rows(xRowNumber).Cells("AscNúmero")
            End If
            'càlcul del total general
            Dim xAdapTotal As New OleDbDataAdapter(xConsultaTotals, mConn)
            'creem un nou datatable per desar les dades
            Dim xTaulaTotal As New DataTable
            '
            xAdapTotal.Fill(xTaulaTotal)
            ' An aggregate query without grouping returns one row even when no detail lines exist;
            ' NullToZero turns that case's Null sums into zero.
            If xTaulaTotal.Rows.Count = 1 Then
                With xTaulaTotal.Rows(0)
                    lblTotalD.Text = Format(NullToZero(.Item("xTotalD")), "#,0.00")
                    lblTotalH.Text = Format(NullToZero(.Item("xTotalH")), "#,0.00")
                    ' Totals are compared after rounding to two decimals. Example: debits 1,250.00
                    ' and credits 1,200.00 give 50 and show the unbalanced label with that amount;
                    ' a difference of 0.004 rounds to 0 and hides the label.
                    If Math.Round(NullToZero(.Item("xTotalD")) - NullToZero(.Item("xTotalH")), 2) <> 0 Then
                        lblImportDesquadrat.Text = Trad(1330.08, "import desquadrat") & "   " & Math.Round(NullToZero(.Item("xTotalD")) - NullToZero(.Item("xTotalH")), 2)
                        Trad(1350.162, "L'últim assentament (#) és buit. Voleu utilitzar-lo com a nou assentament ?")
                        lblImportDesquadrat.Visible = True
                    Else
                        lblImportDesquadrat.Text = Trad(1330.08, "", False)
                        lblImportDesquadrat.Visible = False
                    End If
                End With
            End If
            ' Per-journal totals fill the second label set; in single-journal mode they are not
            ' computed, and lblImportDesquadratDiari stays hidden as Load left it.
            If LaActual.OpcióMultiDiari Then
                xAdapTotal = New OleDbDataAdapter(xComando, mConn)
                xAdapTotal.SelectCommand.Parameters.AddWithValue("@AscDiari", LaActual.DiariActiuId & "")
                xTaulaTotal = New DataTable
                xAdapTotal.Fill(xTaulaTotal)
                If xTaulaTotal.Rows.Count = 1 Then
                    With xTaulaTotal.Rows(0)
                        lblTotalDiariD.Text = Format(NullToZero(.Item("xTotalD")), "#,0.00")
                        lblTotalDiariH.Text = Format(NullToZero(.Item("xTotalH")), "#,0.00")
                        If Math.Round(NullToZero(.Item("xTotalD")) - NullToZero(.Item("xTotalH")), 2) <> 0 Then
                            lblImportDesquadratDiari.Text = Trad(1330.08, "import desquadrat") & "   " & Math.Round(NullToZero(.Item("xTotalD")) - NullToZero(.Item("xTotalH")), 2)
                            Trad(1350.162, "L'últim assentament (#) és buit. Voleu utilitzar-lo com a nou assentament ?")
                            lblImportDesquadratDiari.Visible = True
                        Else
                            lblImportDesquadratDiari.Text = Trad(1330.08, "", False)
                            lblImportDesquadratDiari.Visible = False
                        End If
                    End With
                End If
            End If
            ' Connection, adapters and tables are disposed at the end of every load; the next call
            ' creates mConn anew.
            mConn.Close()
            mConn.Dispose()
            mGridAdapt.Dispose()
            mGridTable.Dispose()
            xAdapTotal.Dispose()
            xTaulaTotal.Dispose()
            Me.Cursor = Cursors.Default
            lblProcésEnCurs.Visible = False
            dgvAssentaments.Focus()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Ignored during the first activation; afterwards the two-character prefix of the chosen entry
    ''' becomes the active journal id, and the grid is reloaded at its last row.
    ''' </summary>
    Private Sub comboDiaris_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboDiaris.SelectedIndexChanged
        Try
            If Not mPrimeraActivació Then
                LaActual.DiariActiuId = Trim(Strings.Left(comboDiaris.Text, 2))
                zCarregaDGV()
                dgvAssentaments.Focus()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar buttons forward to the matching menu handlers, so both paths share one
    ''' implementation.
    ''' </summary>
    Private Sub tsbtnNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnNou.Click
        mnuEditarNou_Click(sender, e)
    End Sub
    Private Sub tsbtnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnEditar.Click
        mnuEditarModificar_Click(sender, e)
    End Sub
    Private Sub tsbtnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnEliminar.Click
        mnuEditarEliminarGrup_Click(sender, e)
    End Sub
    Private Sub tsbtnCercar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCercar.Click
        mnuCercarAssentaments_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Opens the search dialog modally; the grid is not reloaded afterwards.
    ''' </summary>
    Private Sub mnuCercarAssentaments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCercarAssentaments.Click
        'Cercar assentaments
        Dim xFrm As New frmAssentamentsCercar
        xFrm.ShowDialog()
        xFrm.Dispose()
    End Sub
    ''' <summary>
    ''' Mirrors the current row's entry number into txtAssentament, except during reloads after a
    ''' delete or edit.
    ''' </summary>
    Private Sub dgvAssentaments_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAssentaments.CellEnter
        Try
            If Not mEliminantEditant Then
                If Not IsNothing(e.RowIndex) Then
                    txtAssentament.Text = dgvAssentaments.CurrentRow.Cells("AscNúmero").Value
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Row colours come from the header type (O, R, T) and are then overridden by yellow when the
    ''' line type is 0, because later assignments win. Negative imports turn red, and only in the
    ''' import column.
    ''' </summary>
    Private Sub dgvAssentaments_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvAssentaments.CellFormatting
        Try
            If dgvAssentaments.Rows(e.RowIndex).Cells("AscTipus").Value & "" = "O" Then e.CellStyle.BackColor = Color.LightGreen
            If dgvAssentaments.Rows(e.RowIndex).Cells("AscTipus").Value & "" = "R" Then e.CellStyle.BackColor = Color.LightSalmon
            If dgvAssentaments.Rows(e.RowIndex).Cells("AscTipus").Value & "" = "T" Then e.CellStyle.BackColor = Color.LightSteelBlue
            If dgvAssentaments.Rows(e.RowIndex).Cells("AsdTipus").Value & "" = "0" Then e.CellStyle.BackColor = Color.Yellow
            If dgvAssentaments.Columns(e.ColumnIndex).Name = "AsdImport" Then
                If NullToZero(dgvAssentaments.Rows(e.RowIndex).Cells("AsdImport").Value) < 0 Then
                    e.CellStyle.ForeColor = Color.Red
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Double-click opens the edit form for the current row, the same as the Enter key below.
    ''' </summary>
    Private Sub dgvAssentaments_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAssentaments.CellDoubleClick
        mnuEditarModificar_Click(sender, e)
    End Sub
    Private Sub dgvAssentaments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvAssentaments.KeyDown
        ' Enter is marked handled before the edit form opens for the current row.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            mnuEditarModificar_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Asks for the password with level I, opens the delete dialog prefilled with the current entry
    ''' number, then reloads at the same row index. The reload runs even when there is no current
    ''' row or the password is refused.
    ''' </summary>
    Private Sub mnuEditarEliminarGrup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarEliminarGrup.Click
        Dim xFrm As New frmAssentamentsEliminar
        Dim xNúmero As Long
        Dim xFilaActual As Long = 0
        Try
            If Not IsNothing(dgvAssentaments.CurrentRow) Then
                If DemanarPassword("I", LaActual) Then
                    'obtenir el número de línia que està enfocada
                    xFilaActual = dgvAssentaments.CurrentRow.Index
                    xNúmero = dgvAssentaments.CurrentRow.Cells("AscNúmero").Value
                    xFrm.txtNúmeroA.Text = xNúmero
                    xFrm.ShowDialog()
                    xFrm.Dispose()
                End If
            End If
            'refrescar
            mEliminantEditant = True
            zCarregaDGV(xFilaActual)
            mEliminantEditant = False
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Opens the entry form for the current row's header id, with mAsdIdDet 0 so no particular
    ''' detail line is passed. After the modal form closes, it reloads through mnuRefrescar, which
    ''' keeps the row index.
    ''' </summary>
    Private Sub mnuEditarModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarModificar.Click
        Dim xFrm As New frmAssentamentFitxa
        Try
            If Not IsNothing(dgvAssentaments.CurrentRow) Then
                If DemanarPassword("I", LaActual) Then
                    With xFrm
                        .mAsdIdDet = 0
                        .mAscIdCap = dgvAssentaments.CurrentRow.Cells("AscIdCap").Value
                        .mClsComptabilitat = LaActual
                        .ShowDialog()
                        .Dispose()
                        mEliminantEditant = True
                        mnuRefrescar_Click(sender, e)
                        mEliminantEditant = False
                    End With
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Creates a new entry header, or reuses an empty last one, then opens it in the entry form.
    ''' </summary>
    Private Sub mnuEditarNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarNou.Click
        Try
            Dim xAssentCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
            ' After this call the object holds the date for the new entry, which is checked
            ' against the lock date below.
            xAssentCap.BuscarNouAscNúmero(LaActual.DiariActiuId, True, Nothing)
            Dim xNumero As String
            Dim xContinuar As Boolean = False, xSegonLoop As Boolean = False
            If dgvAssentaments.Rows.Count > 0 Then
                ' The last grid row becomes current, so its entry number is the candidate for
                ' reuse, and mnuEditarModificar later opens that row if no new header is created.
                dgvAssentaments.CurrentCell = dgvAssentaments.Rows(dgvAssentaments.Rows.Count - 1).Cells(1)
                Dim xAscNúmeroAnt As Long
                xAscNúmeroAnt = dgvAssentaments.CurrentRow.Cells("AscNúmero").Value
                If Not IsNothing(LaActual.DataBloqueig) Then
                    ' A new date on or before the lock date is moved to the day after it, but only
                    ' while the lock date is before DataFi; otherwise creation is refused.
                    ' Example: a lock date of 31 March with a period end of 31 December gives a
                    ' new date of 1 April.
                    If xAssentCap.AscData <= LaActual.DataBloqueig Then
                        xSegonLoop = True
                        If LaActual.DataBloqueig < LaActual.DataFi Then
                            xAssentCap.AscData = LaActual.DataBloqueig
                            xAssentCap.AscData = xAssentCap.AscData.AddDays(1)
                        Else
                            MsgBox(Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:") & fCR(2) & LaActual.DataBloqueig)
                            Exit Sub
                        End If
                    End If
                End If
                ' A Null line number on the last row means that entry has no detail lines; the
                ' user may reuse it, but not when the date had to be moved past the lock.
                If IsDBNull(dgvAssentaments.CurrentRow.Cells("AsdLínia").Value) Then
                    If Not xSegonLoop Then
                        xNumero = Trad(1350.162, "L'últim assentament (#) és buit. Voleu utilitzar-lo com a nou assentament ?")
                        xNumero = Replace(xNumero, "#", xAscNúmeroAnt)
                        If MsgBox(xNumero, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            xContinuar = True
                        End If
                    End If
                End If
            End If
            ' After a new header is created, the grid reloads with the old row count as target
            ' index. Example: with 40 rows before, the reload has 41, so index 40, the new row,
            ' becomes current.
            If Not xContinuar Then
                xAssentCap.CrearNouAssentCap()
                zCarregaDGV(dgvAssentaments.Rows.Count)
            End If
            ' Nothing is passed as sender; the edit handler opens whichever row is now current.
            mnuEditarModificar_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Renumbers headers by date, then entry type (a blank type sorts as Q), then old number. It
    ''' refuses when any header of the active journal lies on or before the lock date.
    ''' </summary>
    Private Sub mnuUtilitatsOrdenarCronologic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilitatsOrdenarCronologic.Click
        If Not DemanarPassword("I", LaActual) Then Exit Sub
        Try
            Dim xConn As New OleDbConnection(LaActual.CadenaConnexió)
            xConn.Open()
            Dim xComando As String = ""
            Dim xAdap As New OleDbDataAdapter
            Dim xTaula As New DataTable
            ' The lock check counts headers of the active journal dated on or before DataBloqueig;
            ' the values are embedded in the SQL through the helper formatters.
            If LaActual.DataBloqueig <> pbDataBuida Then
                Me.Cursor = Cursors.WaitCursor
                xComando = "SELECT Count (*) as xQuants FROM AssentCap WHERE AscData <= " & aSqlDate(CDate(LaActual.DataBloqueig), True) & _
                            "   And AscDiari & '' = " & aSqlString(LaActual.DiariActiuId)
                Dim xCommand As OleDbCommand = New OleDbCommand(xComando, xConn)
                Dim xQuants As Object = xCommand.ExecuteScalar()
                ' Any positive count aborts before the confirmation prompt.
                If xQuants > 0 Then
                    Dim xMissatge As String = Trad(46.003, "Hi ha algun registre bloquejat") & fCR(2) & Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:") & "  " & LaActual.DataBloqueig
                    Me.Cursor = Cursors.Default
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                    xConn.Close()
                    xConn.Dispose()
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.Default
            If MsgBox(Trad(1300.11, "Voleu reordenar cronològicament tots els assentaments ?"), MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            lblProcésEnCurs.Text = Trad("Reordenant cronològicament{ES}Reordenando cronologicamente", "", False) & "....."
            lblProcésEnCurs.Visible = True
            If LaActual.OpcióMultiDiari Then
                ' With several journals only the active journal is renumbered; otherwise all
                ' headers share one sequence.
                xComando = "Select AscIdCap, AscNúmero from AssentCap Where AscDiari & '' = ? Order by AscData, IIf(len(AscTipus & '')=0,'Q',AscTipus) , AscNúmero"
            Else
                xComando = "Select AscIdCap, AscNúmero from AssentCap Order by AscData, IIf(len(AscTipus & '')=0,'Q',AscTipus) , AscNúmero"
            End If
            xAdap = New OleDbDataAdapter()
            xTaula = New DataTable
            xAdap = New OleDbDataAdapter(xComando, xConn)
            If LaActual.OpcióMultiDiari Then xAdap.SelectCommand.Parameters.AddWithValue("@AscDiari", LaActual.DiariActiuId & "")
            xTaula = New DataTable
            xAdap.Fill(xTaula)
            ' Create a new DataColumn array with size 1
            ' to reference PrimaryKey column
            Dim xKey(0) As DataColumn
            ' The command builder derives the UPDATE from the select, which includes the key
            ' AscIdCap; the DataTable key is set to the same column.
            Dim xCommandBuilder As New OleDbCommandBuilder(xAdap)
            '
            ' Get the DataAdapter's UpdateCommandBuilder
            xAdap.UpdateCommand = xCommandBuilder.GetUpdateCommand()
            '
            ' Create a new DataColumn in the table
            ' to reference the PrimaryKey
            ' Add PrimaryKey column to key
            xKey(0) = xTaula.Columns("AscIdCap") 'aquest nom ha de ser exacta 
            xTaula.PrimaryKey = xKey
            Dim xIndex As Long = 0
            ' Two passes: each row first gets minus its position (-1, -2, ...) and is saved, then
            ' the signs are flipped and saved again. Example: rows ordered A, B, C end as 1, 2, 3
            ' via -1, -2, -3, so no row ever takes a positive number another row still holds.
            For Each xRow As DataRow In xTaula.Rows
                xIndex = xIndex + 1
                xRow.Item("AscNúmero") = 0 - xIndex
            Next
            xAdap.Update(xTaula)
            ' AcceptChanges marks the rows unchanged, so the next Update sends only the second
            ' pass's edits.
            xTaula.AcceptChanges()
            For Each xRow As DataRow In xTaula.Rows
                xRow.Item("AscNúmero") = -xRow.Item("AscNúmero")
            Next
            xAdap.Update(xTaula)
            xTaula.AcceptChanges()
            Me.Enabled = True
            lblProcésEnCurs.Text = ""
            lblProcésEnCurs.Visible = False
            Me.Cursor = Cursors.Default
            MsgBox(Trad(23.002, "Ordenació finalitzada"))
            zCarregaDGV() 'es refresca el grid
            Me.Cursor = Cursors.Default
            xAdap.Dispose()
            xTaula.Dispose()
            xConn.Close()
            xConn.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub mnuLlistatDiari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLlistatDiari.Click
        Dim xFrm As New frmDiariLlistat
        Try
            With xFrm
                .mClsComptabilitat = LaActual
                If Not IsNothing(dgvAssentaments.CurrentRow) Then
                    .mNúmeroA = dgvAssentaments.CurrentRow.Cells("AscNúmero").Value
                    ' The listing runs from the current entry to the last entry of the active
                    ' journal; with no current row it starts at 1.
                    .mNúmeroZ = LaActual.AssentamentÚltim(LaActual.DiariActiuId)(0)
                Else
                    .mNúmeroA = 1
                End If
                ' The journal is passed as the combo's full text, prefix included.
                .mDiari = comboDiaris.Text
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub
    Private Sub mnuRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefrescar.Click
        Try
            Dim xFilaActual As Long = 0
            If Not IsNothing(dgvAssentaments.CurrentRow) Then
                xFilaActual = dgvAssentaments.CurrentRow.Index
            End If
            zCarregaDGV(xFilaActual)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Read-only mode disables only creating and deleting; editing and renumbering stay available
    ''' through their menu items.
    ''' </summary>
    Private Sub zBloquejarModificacions(ByVal xBloquejar As Boolean)
        mnuEditarNou.Enabled = Not xBloquejar
        mnuEditarEliminarGrup.Enabled = Not xBloquejar
        tsbtnNou.Enabled = Not xBloquejar
        tsbtnEliminar.Enabled = Not xBloquejar
    End Sub

    ''' <summary>
    ''' Asks for a new number for the current entry, between 1 and the highest loaded number, and
    ''' moves the entry there after confirmation.
    ''' </summary>
    Private Sub mnuCanviNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanviNumero.Click
        Try
            If IsNothing(dgvAssentaments.CurrentRow) Then Exit Sub
            Dim xMissatge As String, xNouNúmero As String
            Dim xNúmero As Integer
            xNúmero = dgvAssentaments.CurrentRow.Cells("AscNúmero").Value
            Dim xAscIdCap As Integer = CInt(dgvAssentaments.CurrentRow.Cells("AscIdCap").Value)
            ' mGridTable is ordered by entry number and line, so its last row holds the highest
            ' number loaded for the journal.
            Dim xÚltimNumeroLinia As Integer = NullToZero(mGridTable.Rows(mGridTable.Rows.Count - 1).Item("AscNúmero"))
            xNouNúmero = InputBox(Trad("Entreu el nou número d'assentament entre{ES}Entre el nuevo número de asiento entre") & " 1 - " & xÚltimNumeroLinia)
            ' Cancel, an empty answer or the same number ends silently. Text that Val reads as 0
            ' falls below 1, shows the error, and the handler calls itself to ask again.
            If xNouNúmero = "" Or Val(xNouNúmero) = xNúmero Then Exit Sub
            xNouNúmero = Val(xNouNúmero)
            If Val(xNouNúmero) < 1 Or Val(xNouNúmero) > xÚltimNumeroLinia Then
                MsgBox(Trad("Valor incorrecte{ES}Valor incorrecto"))
                mnuCanviNumero_Click(sender, e)
            Else
                'confirmar
                xMissatge = Trad("Voleu moure l'assentament número #1 al número #2?{ES}Desea mover el asiento número #1 al número #2?")
                xMissatge = Replace(Replace(xMissatge, "#1", xNúmero), "#2", xNouNúmero)
                If MsgBox(xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    MoureNumeroAssentament(xNúmero, xNouNúmero, xAscIdCap)
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Moves one header to a new number and shifts the headers in between by one, within the active
    ''' journal. Shifted rows are written as negative numbers, and the last statement turns every
    ''' negative number of the journal positive.
    ''' </summary>
    Private Sub MoureNumeroAssentament(ByVal xOrigen As Integer, ByVal xDesti As Integer, ByVal xIdOrigen As Integer)
        Try
            Dim xComando As String
            Dim xConn As New OleDbConnection(LaActual.CadenaConnexió)
            xConn.Open()
            Dim xCommand As OleDbCommand
            Dim xRowsAffected As Integer
            ' Forward example, 3 to 6: the moved row is parked at 6.1, above the shifted range;
            ' rows 4, 5 and 6 become -3, -4 and -5; the moved row gets 6; the final flip yields 3,
            ' 4, 5 and 6.
            If xDesti > xOrigen Then
                xComando = "UPDATE AssentCap SET AscNúmero = " & aSqlPunt(xDesti + 0.1) & " WHERE AscIdCap= " & xIdOrigen
                xCommand = New OleDbCommand(xComando, xConn)
                xRowsAffected = xCommand.ExecuteNonQuery()
                xComando = "UPDATE AssentCap SET AscNúmero = -(AscNúmero-1) " _
                            & "WHERE AscDiari = " & aSqlString(LaActual.DiariActiuId & "") & " AND AscNúmero >=" & xOrigen & " and AscNúmero <=" & xDesti
                xCommand = New OleDbCommand(xComando, xConn)
                xRowsAffected = xCommand.ExecuteNonQuery()
                xComando = "UPDATE AssentCap SET AscNúmero = " & aSqlPunt(xDesti) & " WHERE AscIdCap= " & xIdOrigen
                xCommand = New OleDbCommand(xComando, xConn)
                xRowsAffected = xCommand.ExecuteNonQuery()
            Else
                ' Backward example, 6 to 3: the moved row is parked at 2.9, below the range; rows
                ' 3, 4 and 5 become -4, -5 and -6; the moved row gets 3; the final flip yields 3,
                ' 4, 5 and 6.
                xComando = "UPDATE AssentCap SET AscNúmero = " & aSqlPunt(xDesti - 0.1) & " WHERE AscIdCap= " & xIdOrigen
                xCommand = New OleDbCommand(xComando, xConn)
                xRowsAffected = xCommand.ExecuteNonQuery()
                xComando = "UPDATE AssentCap SET AscNúmero = -(AscNúmero+1) WHERE AscDiari = " & aSqlString(LaActual.DiariActiuId & "") & " AND AscNúmero >=" & xDesti & " and AscNúmero <=" & xOrigen
                xCommand = New OleDbCommand(xComando, xConn)
                xRowsAffected = xCommand.ExecuteNonQuery()
                xComando = "UPDATE AssentCap SET AscNúmero = " & aSqlPunt(xDesti) & " WHERE AscIdCap= " & xIdOrigen
                xCommand = New OleDbCommand(xComando, xConn)
                xRowsAffected = xCommand.ExecuteNonQuery()
            End If
            ' Every negative number in the active journal is restored to positive here, not only
            ' those written just above.
            xComando = "UPDATE AssentCap SET AscNúmero = -(AscNúmero) WHERE AscDiari = " & aSqlString(LaActual.DiariActiuId & "") & " AND AscNúmero < 0"
            xCommand = New OleDbCommand(xComando, xConn)
            xRowsAffected = xCommand.ExecuteNonQuery()
            xConn.Close()
            ' The reload selects the last row.
            zCarregaDGV()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the dialog that moves entries between journals, starting from the combo's journal, and
    ''' reloads afterwards.
    ''' </summary>
    Private Sub btnMoure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoure.Click
        Dim xFrm = New frmDiarisMoureAssentaments
        With xFrm
            .mDiariOrigenText = comboDiaris.Text
            .ShowDialog()
            mnuRefrescar_Click(sender, e) 'refrescar
        End With
    End Sub

    Private Sub btnDiaris_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiaris.Click
        Dim xFrm As New frmDiaris
        xFrm.ShowDialog()
        xFrm.Dispose()
    End Sub

    Private Sub txtAssentament_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssentament.Click
        txtAssentament.SelectAll()
    End Sub
    Private Sub txtAssentament_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssentament.GotFocus
        txtAssentament.SelectAll()
    End Sub
    Private Sub txtAssentament_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAssentament.KeyPress
        ' Enter moves focus to the grid, which fires LostFocus and so runs the number search.
        If Asc(e.KeyChar) = 13 Then dgvAssentaments.Focus()
    End Sub
    Private Sub mnuSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Jumps to the first grid row whose entry number equals the typed value; a value that Val
    ''' reads as zero or less clears the box instead.
    ''' </summary>
    Private Sub txtAssentament_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssentament.LostFocus
        Try
            Me.Cursor = Cursors.WaitCursor
            If Val(txtAssentament.Text) > 0 Then
                For Each xRow As DataGridViewRow In dgvAssentaments.Rows
                    If xRow.Cells("AscNúmero").Value = Val(txtAssentament.Text) Then
                        dgvAssentaments.CurrentCell = xRow.Cells("AscNúmero")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Next
            Else
                txtAssentament.Text = ""
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the account statement form for the current line's account.
    ''' </summary>
    Private Sub btnExtracte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtracte.Click
        Try
            If Not IsNothing(dgvAssentaments.CurrentRow) Then
                Dim xFrm As New frmExtracteFitxa
                With xFrm
                    .mCompte = dgvAssentaments.CurrentRow.Cells("AsdCompte").Value
                    .ShowDialog()
                End With
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The grid is unbound once the form has closed.
    ''' </summary>
    Private Sub frmAssentaments_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        dgvAssentaments.DataSource = Nothing
    End Sub

    Private Sub frmAssentaments_MdiChildActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
    End Sub

    ''' <summary>
    ''' Escape and Alt+S close the form; Alt+N, Alt+M and Alt+E call the new, edit and delete
    ''' handlers directly.
    ''' </summary>
    Private Sub frmAssentaments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                mnuSortir_Click(sender, e)
        End Select
        If e.KeyData = (Keys.Alt Or Keys.N) Then
            e.Handled = True
            mnuEditarNou_Click(sender, e)
        End If
        If e.KeyData = (Keys.Alt Or Keys.M) Then
            e.Handled = True
            mnuEditarModificar_Click(sender, e)
        End If
        If e.KeyData = (Keys.Alt Or Keys.E) Then
            e.Handled = True
            mnuEditarEliminarGrup_Click(sender, e)
        End If
        If e.KeyData = (Keys.Alt Or Keys.S) Then
            e.Handled = True
            mnuSortir_Click(sender, e)
        End If
    End Sub
End Class
