''' <summary>
''' Edits one predefined journal-entry template: a header record loaded and saved through mClsCap,
''' and its detail lines from PreAssentDet shown in dgvDet, filtered by mId. zCarregar fills the
''' header text boxes and rebuilds the grid's adapter, table and column layout, so every add,
''' duplicate, delete or refresh ends by calling it again. zUpdate writes grid edits back through
''' mAdaptDet and then saves the header; it runs before a new line is inserted and when btnSortir
''' closes the form. A new line's key is read in OnRowUpdated during the adapter update and passed
''' back through mNewId. The caller sets mId before showing the form, and setting mExporta makes the
''' grid and header group read-only.
''' </summary>
Public Class frmAssentamentsPredef
    ''' <summary>
    ''' Key of the header being edited, used in the detail query, in the insert of new lines and
    ''' written into every grid row by zUpdate.
    ''' </summary>
    Public mId As Long
    ''' <summary>
    ''' When True, the Shown handler disables the header group and the grid.
    ''' </summary>
    Public mExporta As Boolean
    Public mClsCap As New clsGwAssentPredCap
    Public mClsDet As New clsGwAssentPredDet
    ''' <summary>
    ''' mTableDet and mAdaptDet are replaced on every zCarregar, so any reference to them is only
    ''' valid until the next reload.
    ''' </summary>
    Private mTableDet As New DataTable
    Private mAdaptDet As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Form-wide connection for the detail adapter; the adapter opens and closes it around Fill and
    ''' Update when it is closed, and OnRowUpdated runs its identity query on it.
    ''' </summary>
    Private mConn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
    ''' <summary>
    ''' Key of the most recently inserted detail line, set by OnRowUpdated and returned by
    ''' CrearNouRegistre.
    ''' </summary>
    Private mNewId As Long
    ''' <summary>
    ''' Column the context menu was opened on; the token menu items append to this column of the
    ''' current row.
    ''' </summary>
    Private mColumnIndex As Integer

    Private Sub frmAssentamentsPredef_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' An empty description cancels the close whatever path led here, including btnSortir
            ' after zUpdate has already saved.
            If txtPreAscDescripció.Text = "" Then
                MsgBox(Trad("El camp descipció no pot està buit{ES}El campo descripción no puede estar vacio"))
                txtPreAscDescripció.Focus()
                e.Cancel = True
            Else
                FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
                If mConn.State = ConnectionState.Open Then
                    mConn.Close()
                    mConn.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Each geometry value is restored from saved settings with a default, a minimum and a
            ' maximum derived from the screen size.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 700, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 600, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, True)

            ' Menu captions are translated three levels deep; separators are skipped by name
            ' because the innermost loop casts every item to ToolStripMenuItem.
            For Each mnu As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(mnu.Tag) Then mnu.Text = Trad(mnu.Tag, mnu.Text, True)
                If mnu.HasDropDownItems Then
                    For Each submnu In mnu.DropDownItems
                        If Not IsNothing(submnu.Tag) Then submnu.Text = Trad(submnu.Tag, submnu.Text, True)
                        If Microsoft.VisualBasic.Left(submnu.Name, 18) <> "ToolStripSeparator" Then
                            If submnu.HasDropDownItems Then
                                For Each sssmnu As ToolStripMenuItem In submnu.DropDownItems
                                    If Not IsNothing(sssmnu.Tag) Then sssmnu.Text = Trad(sssmnu.Tag, sssmnu.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            For Each xCtl In Me.Controls
                If xCtl.tag <> "" Then xCtl.text = Trad(xCtl.tag, xCtl.text, False)
                ' Only controls whose names start with "grp" have their child controls translated,
                ' and only one level down.
                If LCase(Microsoft.VisualBasic.Left(xCtl.name, 3)) = "grp" Then
                    For Each xSubCtl In xCtl.Controls
                        If xSubCtl.tag <> "" Then xSubCtl.text = Trad(xSubCtl.tag, xSubCtl.text, False)
                    Next
                End If
            Next

            tsbtnDuplicar.ToolTipText = Trad("Duplicar línia{ES}Duplicar línea")
            tsbtnEliminar.ToolTipText = Trad("Eliminar línia{ES}Eliminar línea")
            tsbtnNou.ToolTipText = Trad("Nova línia{ES}Nueva línea")
            ' The layout and translation must exist before zCarregar, because it builds columns
            ' and headers on top of them.
            zCarregar()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub
    ''' <summary>
    ''' xId, when not zero, is the PreAsdIdDet of the line to select after the reload, so callers
    ''' can keep or move the cursor.
    ''' </summary>
    Private Sub zCarregar(Optional xId As Long = 0)
        Dim strSQL As String
        With mClsCap
            .Carregar(LaActual, mId)
            txtPreAscDescripció.Text = .PreAscDescripció
            txtA1.Text = .PreAscParàmetre1
            txtA2.Text = .PreAscParàmetre2
            txtN1.Text = .PreAscParàmQuant1
            txtN2.Text = .PreAscParàmQuant2
            txtN3.Text = .PreAscParàmQuant3
            txtN4.Text = .PreAscParàmQuant4
        End With

        ' Ordering by PreAsdLínia makes the last grid row the highest line number, which
        ' CrearNouRegistre relies on.
        strSQL = "SELECT * FROM PreAssentDet where PreAsdIdCap= " & mId &
                 " order by PreAsdLínia"
        mAdaptDet = New OleDb.OleDbDataAdapter(strSQL, mConn)
        mTableDet = New DataTable
        mAdaptDet.Fill(mTableDet)
        BS_Detall.DataSource = mTableDet
        dgvDet.DataSource = BS_Detall

        ' The command builder derives the update command from the SELECT, so the query must keep
        ' returning the table's key column.
        Dim xCmdBuilder As New OleDb.OleDbCommandBuilder(mAdaptDet)
        mAdaptDet.UpdateCommand = xCmdBuilder.GetUpdateCommand()

        'Tipus Col

        dgvDet.Columns.Remove("PreAsdDH")
        Dim lDHCol As New DataGridViewComboBoxColumn
        With lDHCol
            .Items.Add("D")
            .Items.Add("H")
            .Name = "PreAsdDH"
            .DataPropertyName = "PreAsdDH"
        End With
        dgvDet.Columns.Add(lDHCol)

        ' All columns are hidden first and then only the listed ones are shown; xOrder sets
        ' DisplayIndex, so Lin. is 1, Compte 2, D/H 3, Descripció 4, Control 5, Import 6 and
        ' Centre 7 when shown.
        Dim xOrder As Integer = 0
        For Each mCol In dgvDet.Columns
            mCol.Visible = False
        Next
        'Creació de Columnes
        With dgvDet.Columns("PreAsdIdDet")
            .DisplayIndex = xOrder
            .Visible = False
            .Width = 55
            .HeaderText = "PreAsdIdDet."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        xOrder = xOrder + 1
        With dgvDet.Columns("PreAsdLínia")
            .DisplayIndex = xOrder
            .Visible = True
            .Width = 55
            .HeaderText = "Lin."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        xOrder = xOrder + 1

        With dgvDet.Columns("PreAsdCompte")
            .DisplayIndex = xOrder
            .Visible = True
            .Width = 90
            .HeaderText = Trad(9, "Compte")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        xOrder = xOrder + 1
        With dgvDet.Columns("PreAsdDH")
            .DisplayIndex = xOrder
            .Visible = True
            .Width = 40
            .HeaderText = "D/H"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        xOrder = xOrder + 1
        With dgvDet.Columns("PreAsdDescripció")
            .DisplayIndex = xOrder
            .Visible = True
            .Width = 250
            .HeaderText = Trad(10, "Descripció")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        xOrder = xOrder + 1
        With dgvDet.Columns("PreAsdControl")
            .DisplayIndex = xOrder
            .Visible = True
            .Width = 100
            .HeaderText = "Control"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        xOrder = xOrder + 1
        With dgvDet.Columns("PreAsdImport")
            .DisplayIndex = xOrder
            .Visible = True
            .Width = 100
            .HeaderText = Trad("Import/Fòrmula{ES}Importe/Fórmula")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        ' The cost-centre column appears only when the company has the cost option enabled.
        If LaActual.OpcióCostos Then
            xOrder = xOrder + 1
            With dgvDet.Columns("PreAsdCentreCost")
                .DisplayIndex = xOrder
                .Visible = True
                .Width = 100
                .HeaderText = Trad("Centre{ES}Centro")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
        End If
        dgvDet.Visible = True
        If xId <> 0 Then
            ' The cursor is placed on the Lin. cell of the row whose key matches xId; if none
            ' matches, the default selection stays.
            For Each dgvRow As DataGridViewRow In dgvDet.Rows
                If dgvRow.Cells("PreAsdIdDet").Value = xId Then
                    dgvDet.CurrentCell = dgvRow.Cells("PreAsdLínia")
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub tsbtnNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnNou.Click
        CrearNouRegistre()
    End Sub

    Private Sub tsbtnDuplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDuplicar.Click
        ' The row position is taken before CrearNouRegistre reloads the grid; because the new line
        ' gets the highest line number and sorts last, the source row keeps the same index in the
        ' rebuilt grid.
        Dim mIdFila As Long = 0
        If IsNothing(dgvDet.CurrentRow) Then Exit Sub

        mIdFila = dgvDet.CurrentRow.Index
        Dim mNouId As Long = CrearNouRegistre()


        If mNouId <> 0 Then
            Try
                Using mConn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                mConn.Open()
                Dim xSQL As String = "UPDATE PreAssentDet SET" &
                    " PreAsdCompte = ?" &
                    ", PreAsdDH=?" &
                    ", PreAsdDescripció=?" &
                    ", PreAsdControl=?" &
                    ", PreAsdImport=?" &
                    ", PreAsdCentreCost=?" &
                    " WHERE PreAsdIdDet=?"
                Dim xCmd As New OleDb.OleDbCommand(xSQL, mConn)
                ' A null account is kept as a typed null, while the other fields are concatenated
                ' with "" so a null cell is stored as an empty string.
                If IsDBNull(dgvDet.Rows(mIdFila).Cells("PreAsdCompte").Value) Then
                    xCmd.Parameters.Add("@PreAsdCompte", OleDb.OleDbType.VarWChar).Value = DBNull.Value
                Else
                    xCmd.Parameters.AddWithValue("@PreAsdCompte", dgvDet.Rows(mIdFila).Cells("PreAsdCompte").Value)
                End If
                ' OleDb binds ? placeholders by position, so these parameters must be added in the
                ' same order as the SET list and the WHERE key.
                xCmd.Parameters.AddWithValue("@PreAsdDH", dgvDet.Rows(mIdFila).Cells("PreAsdDH").Value & "")
                xCmd.Parameters.AddWithValue("@PreAsdDescripció", dgvDet.Rows(mIdFila).Cells("PreAsdDescripció").Value & "")
                xCmd.Parameters.AddWithValue("@PreAsdControl", dgvDet.Rows(mIdFila).Cells("PreAsdControl").Value & "")
                xCmd.Parameters.AddWithValue("@PreAsdImport", dgvDet.Rows(mIdFila).Cells("PreAsdImport").Value & "")
                xCmd.Parameters.AddWithValue("@PreAsdCentreCost", dgvDet.Rows(mIdFila).Cells("PreAsdCentreCost").Value & "")
                xCmd.Parameters.AddWithValue("@PreAsdIdDet", mNouId)
                Dim xResult As Integer = xCmd.ExecuteNonQuery()
                mConn.Close()
                End Using
                ' The refresh reads the current row's key; after CrearNouRegistre that is the new
                ' line, so the copy stays selected.
                mnuRefrescar_Click(sender, e)
            Catch ex As Exception
                MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns the key of the inserted line, or 0 if any step throws.
    ''' </summary>
    Public Function CrearNouRegistre() As Long
        CrearNouRegistre = 0
        Try
            ' Pending grid and header edits are saved first, since the reload at the end replaces
            ' the table.
            zUpdate()
            Dim xLinia As Integer = 1
            If dgvDet.Rows.Count > 0 Then
                xLinia = dgvDet.Rows(dgvDet.Rows.Count - 1).Cells("PreAsdLínia").Value + 1
            End If
            ' The insert writes only the header key and the line number; the blank DataRow's
            ' values are not used, and the other fields stay at their database defaults.
            mAdaptDet.InsertCommand = New OleDb.OleDbCommand(
                    "INSERT INTO PreAssentDet (PreAsdIdCap,PreAsdLínia) Values(" & mId & "," & xLinia & ")", mConn)
            Dim mNewRow As DataRow
            mNewRow = mTableDet.NewRow
            mTableDet.Rows.Add(mNewRow)
            AddHandler mAdaptDet.RowUpdated, AddressOf OnRowUpdated
            ' Update runs the insert for the added row and the update command for any modified
            ' row, raising RowUpdated for each one.
            mAdaptDet.Update(mTableDet)
            CrearNouRegistre = mNewId
            zCarregar(mNewId)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Function

    ''' <summary>
    ''' Runs after each row the adapter processes; only inserts set mNewId, so a later non-insert
    ''' row in the same Update resets it to 0.
    ''' </summary>
    Private Sub OnRowUpdated(
  ByVal sender As Object,
  ByVal args As OleDb.OleDbRowUpdatedEventArgs)

        mNewId = 0

        ' @@IDENTITY is read on the same connection the adapter used, giving the autonumber of the
        ' row just inserted there.
        Dim cmdNewID As New OleDb.OleDbCommand("SELECT @@IDENTITY", mConn)

        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(cmdNewID.ExecuteScalar)
            ' Writing the key back keeps the in-memory row consistent with the database until the
            ' next reload.
            args.Row("PreAsdIdDet") = mNewId
        End If
    End Sub

    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        zUpdate()
        Me.Close()
    End Sub
    Private Sub zUpdate()
        ' The first column of every row is set to mId before saving, so each detail line points to
        ' the current header.
        For Each mFila As DataGridViewRow In dgvDet.Rows
            mFila.Cells(0).Value = mId
        Next

        mAdaptDet.Update(mTableDet)

        ' The header is saved after the lines, from the current text box values.
        With mClsCap
            .PreAscParàmetre1 = txtA1.Text
            .PreAscParàmetre2 = txtA2.Text
            .PreAscParàmQuant1 = txtN1.Text
            .PreAscParàmQuant2 = txtN2.Text
            .PreAscParàmQuant3 = txtN3.Text
            .PreAscParàmQuant4 = txtN4.Text
            .PreAscDescripció = txtPreAscDescripció.Text
            .Desar(LaActual)
        End With

    End Sub

    Private Sub dgvDet_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDet.CellDoubleClick
        ' These are indexes into the Columns collection, which follow the table's column order
        ' with PreAsdDH moved last, not the DisplayIndex set in zCarregar.
        If e.ColumnIndex = 3 Then
            Dim mClsCombo As New clsGwCompte
            Dim mCompte As String
            ' The account picker starts from the current value, or "" for a null; an empty result
            ' leaves the cell unchanged.
            mCompte = TriaCompte(IIf(IsDBNull(dgvDet.CurrentRow.Cells("PreAsdCompte").Value), "", dgvDet.CurrentRow.Cells("PreAsdCompte").Value))
            If mCompte <> "" Then
                dgvDet.CurrentRow.Cells("PreAsdCompte").Value = mCompte
            End If
            ' EndEdit commits the picked value to the bound row so the next zUpdate saves it.
            dgvDet.EndEdit()
        End If
        If e.ColumnIndex = 7 Then
            Dim frmDetall As New frmAssentamentsPredefFormula
            With frmDetall
                ' A value starting with "=" opens the dialog in formula mode, anything else in
                ' number mode.
                .txtformula.Text = LTrim(Trim(IIf(IsDBNull(dgvDet.CurrentRow.Cells("PreAsdImport").Value), "", dgvDet.CurrentRow.Cells("PreAsdImport").Value)))
                If Microsoft.VisualBasic.Left(.txtformula.Text, 1) = "=" Then
                    .rbtnFormula.Checked = True
                Else
                    .rbtnNum.Checked = True
                End If
                .ShowDialog()
                ' A cancelled dialog or an empty result keeps the previous amount or formula.
                If Not .mCancelar Then
                    If .txtformula.Text <> "" Then
                        dgvDet.CurrentRow.Cells("PreAsdImport").Value = .txtformula.Text
                    End If
                End If
                frmDetall.Dispose()
            End With
            dgvDet.EndEdit()
        End If
        ' Cost-centre picking is offered only when the cost option is enabled, matching the
        ' column's visibility.
        If LaActual.OpcióCostos Then
            If e.ColumnIndex = 4 Then
                Dim mClsCombo As New clsGwCompte
                Dim mCentre As String
                mCentre = TriaCentre(IIf(IsDBNull(dgvDet.CurrentRow.Cells("PreAsdCentreCost").Value), "", dgvDet.CurrentRow.Cells("PreAsdCentreCost").Value))
                If mCentre <> "" Then
                    dgvDet.CurrentRow.Cells("PreAsdCentreCost").Value = mCentre
                End If
                dgvDet.EndEdit()
            End If
        End If

    End Sub

    Private Sub mnuRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefrescar.Click
        Try
            Dim xId As Long = 0
            ' Remembering the current key keeps the same line selected across the reload; with no
            ' current row, nothing is selected.
            If Not IsNothing(dgvDet.CurrentRow) Then xId = dgvDet.CurrentRow.Cells("PreAsdIdDet").Value
            zCarregar(xId)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub frmAssentamentsPredef_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown runs after Load, so the controls are disabled only once the data is already
        ' filled.
        If mExporta Then
            grp1.Enabled = False
            dgvDet.Enabled = False
        End If
    End Sub

    Private Sub mnuAjuda_Click(sender As Object, e As EventArgs) Handles mnuAjuda.Click
        TutorialApartats(3)
    End Sub

    Private Sub tsbtnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnEliminar.Click
        If IsNothing(dgvDet.CurrentRow) Then Exit Sub
        Try
            ' The line is deleted directly in the database, not through mTableDet; the reload then
            ' replaces the table, so grid edits not yet saved by zUpdate are lost.
            Using mConn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()
            Dim xSQL As String = "DELETE FROM PreAssentDet WHERE PreAsdIdDet = ?"
            Dim xCmd As New OleDb.OleDbCommand(xSQL, mConn)
            xCmd.Parameters.AddWithValue("@PreAsdIdDet", dgvDet.CurrentRow.Cells("PreAsdIdDet").Value)
            Dim xResult As Integer = xCmd.ExecuteNonQuery()
            mConn.Close()
            End Using
            mnuRefrescar_Click(sender, e)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub dgvDet_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvDet.CellMouseClick
        If e.Button = MouseButtons.Right Then
            ' Right-click applies only to columns 5 and 6, which get the a1/a2 tokens, and column
            ' 7, which gets the n1 to n4 tokens.
            If e.ColumnIndex = 5 Or e.ColumnIndex = 6 Or e.ColumnIndex = 7 Then
                ' The clicked cell becomes current because the token items write to the current
                ' row.
                dgvDet.CurrentCell = dgvDet.Rows(e.RowIndex).Cells(e.ColumnIndex)
                Dim r As New Rectangle()
                r = dgvDet.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
                ' The menu opens 20 by 15 pixels inside the clicked cell's top-left corner.
                Dim x As Integer = r.Location.X + 20
                Dim y As Integer = r.Location.Y + 15
                If e.ColumnIndex = 5 Or e.ColumnIndex = 6 Then
                    A1ToolStripMenuItem.Enabled = True
                    A2ToolStripMenuItem.Enabled = True
                    N1ToolStripMenuItem.Enabled = False
                    N2ToolStripMenuItem.Enabled = False
                    N3ToolStripMenuItem.Enabled = False
                    N4ToolStripMenuItem.Enabled = False
                End If
                If e.ColumnIndex = 7 Then
                    A1ToolStripMenuItem.Enabled = False
                    A2ToolStripMenuItem.Enabled = False
                    N1ToolStripMenuItem.Enabled = True
                    N2ToolStripMenuItem.Enabled = True
                    N3ToolStripMenuItem.Enabled = True
                    N4ToolStripMenuItem.Enabled = True
                End If
                ContextMenuStrip1.Show(dgvDet, New Point(x, y))
                ' Show does not block, so the column is stored before any menu item can be
                ' clicked.
                mColumnIndex = e.ColumnIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each token item appends its marker with a leading space to the chosen cell; for example
    ''' "Pagament" becomes "Pagament [a1]", and repeated clicks append again.
    ''' </summary>
    Private Sub A1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A1ToolStripMenuItem.Click
        dgvDet.CurrentRow.Cells(mColumnIndex).Value = dgvDet.CurrentRow.Cells(mColumnIndex).Value & " [a1]"
    End Sub

    Private Sub A2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A2ToolStripMenuItem.Click
        dgvDet.CurrentRow.Cells(mColumnIndex).Value = dgvDet.CurrentRow.Cells(mColumnIndex).Value & " [a2]"
    End Sub

    ''' <summary>
    ''' The n1 to n4 markers are only enabled on column 7, the import or formula column.
    ''' </summary>
    Private Sub N1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles N1ToolStripMenuItem.Click
        dgvDet.CurrentRow.Cells(mColumnIndex).Value = dgvDet.CurrentRow.Cells(mColumnIndex).Value & " [n1]"
    End Sub

    Private Sub N2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles N2ToolStripMenuItem.Click
        dgvDet.CurrentRow.Cells(mColumnIndex).Value = dgvDet.CurrentRow.Cells(mColumnIndex).Value & " [n2]"
    End Sub

    Private Sub N3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles N3ToolStripMenuItem.Click
        dgvDet.CurrentRow.Cells(mColumnIndex).Value = dgvDet.CurrentRow.Cells(mColumnIndex).Value & " [n3]"
    End Sub

    Private Sub N4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles N4ToolStripMenuItem.Click
        dgvDet.CurrentRow.Cells(mColumnIndex).Value = dgvDet.CurrentRow.Cells(mColumnIndex).Value & " [n4]"
    End Sub

End Class
