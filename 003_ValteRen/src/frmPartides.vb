' Lists the Partides table in a read-only grid with a text search, and lets the user create, open
' for editing or delete an entry keyed by ParCodi. zOmplirGrid is the single loader: it rebuilds
' pbTable from the database, makes ParCodi its primary key and sort order, and binds it through
' BS_DGV so the grid and the navigator show the same rows. The create, edit and delete paths each
' call zOmplirGrid again after a change, so pbTable and pbAdapt are replaced and any row reference
' taken earlier belongs to the old table. Editing happens in the modal frmPartidesFitxa form,
' which receives the code through its mParCodi field.
Imports ValteRen.clsMètodesBàsics
Imports ValteRen.clsCodificacio
Imports ValteRen.clsCodiValors
Imports System.Data.OleDb
Public Class frmPartides
    ''' <summary>
    ''' Passed to mClsFrmPartides.Carregar after a successful deletion; this form does not assign it
    ''' itself.
    ''' </summary>
    Public mParCodi As String
    Private mClsFrmPartides As New clsGwPartides()
    Dim mSelect As String ' Instrucció SQL que retorna les dades del grid  
    ''' <summary>
    ''' Code of the row chosen for deletion, read from the current grid row.
    ''' </summary>
    Dim mTriaCodi As String
    ''' <summary>
    ''' Position of a code in pbTable.DefaultView, which zOmplirGrid sorts by ParCodi; it is used as
    ''' the grid row index when moving the cursor to that code.
    ''' </summary>
    Dim mFilaGrid As Integer
    Dim mPrimeraActivació As Boolean
    ''' <summary>
    ''' Shared data objects that zOmplirGrid recreates on every load; pbRow is reused as a scratch
    ''' reference by the create and delete paths.
    ''' </summary>
    Public pbConexió As OleDbConnection
    Public pbTable As DataTable
    Public pbAdapt As OleDbDataAdapter
    Public pbRow As DataRow
    Public pbCommandBuilder As OleDbCommandBuilder

    Private Sub btnRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles btnRefrescar.Click
        ' zOmplirGrid takes its filter from txtBusca.Text, so a refresh keeps whatever search is
        ' typed.
        zOmplirGrid("")
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As System.EventArgs)
        xEditar()
    End Sub
    ''' <summary>
    ''' Restores the saved window bounds, translates captions, loads the grid and then lays out its
    ''' columns; the columns must exist, so zOmplirGrid has to run before the column setup.
    ''' </summary>
    Private Sub frmPartides_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim xNumCol As Integer
        Try
            mPrimeraActivació = True
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            ' Width and height come from saved settings but are capped by Math.Min at the size of
            ' pbfrmlogo.
            Width = Math.Min(FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbXmax), pbfrmlogo.Width)
            Height = Math.Min(FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbYmax), pbfrmlogo.Height)
            ' Captions pass both language texts, joined by {ES}, to Trad.
            Text = Trad("Partides{ES}Partidas", "", False)

            ' Traducció menus
            For Each oMenu As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(oMenu.Tag) Then oMenu.Text = Trad(oMenu.Tag, oMenu.Text, True)
                If oMenu.HasDropDownItems Then
                    For Each oMenuFill As Object In oMenu.DropDownItems
                        If Not IsNothing(oMenuFill.Tag) Then oMenuFill.Text = Trad(oMenuFill.Tag, oMenuFill.Text, True)
                        ' Separators are skipped by name before HasDropDownItems is read, because
                        ' that late-bound property is asked of any item that is not a separator.
                        If Strings.Left(oMenuFill.Name, 18) <> "ToolStripSeparator" Then
                            If oMenuFill.HasDropDownItems Then
                                For Each oSubmenuItem As ToolStripMenuItem In oMenuFill.DropDownItems
                                    If Not IsNothing(oSubmenuItem.Tag) Then oSubmenuItem.Text = Trad(oSubmenuItem.Tag, oSubmenuItem.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            ' Controls are translated only when their tag is non-empty, and only containers whose
            ' name starts with grp are descended, one level deep.
            For Each oControl As Object In Me.Controls
                If oControl.tag <> "" Then oControl.text = Trad(oControl.tag, oControl.text, False)
                If LCase(Strings.Left(oControl.name, 3)) = "grp" Then
                    For Each oFillControl As Object In oControl.Controls
                        If oFillControl.tag <> "" Then oFillControl.text = Trad(oFillControl.tag, oFillControl.text, False)
                    Next
                End If
            Next

            ' Cleared so the first load shows every row unfiltered.
            txtBusca.Text = ""
            zOmplirGrid("")

            With Me.dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            End With

            ' Starts at -1 so the three blocks below give DisplayIndex 0, 1 and 2 to ParCodi,
            ' ParDesc and ParId.
            xNumCol = -1

            With Me.dgv1.Columns("ParCodi")
                xNumCol += 1
                .DisplayIndex = xNumCol
                .Width = 90
                .HeaderText = Trad("Codi{ES}Código", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With Me.dgv1.Columns("ParDesc")
                xNumCol += 1
                .DisplayIndex = xNumCol
                .Width = 470
                .HeaderText = Trad("Descripció{ES}Descripción", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            ' ParId is as narrow as the grid allows but stays in the grid because the delete check reads it from
            ' the current row.
            With Me.dgv1.Columns("ParId")
                xNumCol += 1
                .DisplayIndex = xNumCol
                .Width = .MinimumWidth
                .HeaderText = "ID"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.BackColor = Color.Gray
                .Resizable = DataGridViewTriState.NotSet
            End With

        Catch ex As Exception
            ' Errors are shown with the form name and the failing method name instead of being
            ' rethrown.
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub zOmplirGrid(Optional xCodi As String = "")
        Try

            mSelect = "SELECT * FROM Partides"
            ' Both placeholders are positional: OleDb binds them in the order the parameters are
            ' added, not by name, so the two AddWithValue calls must stay in this order. Typing AB
            ' gives %AB% for both, matching codes or descriptions that contain AB.
            If txtBusca.Text <> "" Then
                mSelect += " Where ParCodi like ?" _
                          & "    Or ParDesc like ?"
            End If
            ' A new connection is opened for each load and closed right after Fill.
            pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
            pbConexió.Open()
            pbAdapt = New OleDbDataAdapter(mSelect, pbConexió)
            If txtBusca.Text <> "" Then
                pbAdapt.SelectCommand.Parameters.AddWithValue("@ParCodi", "%" & txtBusca.Text & "%")
                pbAdapt.SelectCommand.Parameters.AddWithValue("@ParDesc", "%" & txtBusca.Text & "%")
            End If
            pbTable = New DataTable
            pbAdapt.Fill(pbTable)
            pbConexió.Close()
            ' Asignació de la clau principal a la taula 
            Dim keys(0) As DataColumn
            keys(0) = pbTable.Columns("ParCodi")
            pbTable.PrimaryKey = keys
            pbTable.DefaultView.Sort = "ParCodi"
            ' Builds the DELETE that pbAdapt.Update uses in the delete path from the adapter's
            ' SELECT.
            pbCommandBuilder = New OleDbCommandBuilder(pbAdapt)
            dgv1.DataSource = pbTable
            BS_DGV.DataSource = pbTable
            BS_DGV.Filter = ""
            With BN_DGV
                ' Add and delete are hidden on the navigator so changes only go through the menu
                ' and toolbar handlers.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With
            dgv1.ReadOnly = True

            ' The grid is rebound to BS_DGV so it shares the current position with the navigator.
            dgv1.DataSource = BS_DGV

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmPartides_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        If mPrimeraActivació Then mPrimeraActivació = False
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        xEditar()
    End Sub
    ''' <summary>
    ''' Opens the current row's code in the modal edit form and reloads the grid after the form
    ''' closes, keeping the current search filter.
    ''' </summary>
    Private Sub xEditar()
        Try
            Dim xCodi As String
            ' An empty grid has no current row, so nothing happens.
            If IsNothing(dgv1.CurrentRow) Then Exit Sub
            xCodi = dgv1.CurrentRow.Cells("ParCodi").Value
            Dim Fitxa As New frmPartidesFitxa
            Fitxa.mParCodi = xCodi
            Fitxa.ShowDialog()
            Fitxa.Dispose()
            zOmplirGrid(xCodi)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar buttons forward to the menu handlers so each action has one implementation.
    ''' </summary>
    Private Sub tsbtnNou_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnNou.Click
        mnuEditarNou_Click(sender, e)
    End Sub

    Private Sub tsbtnEditar_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnEditar.Click
        mnuEditarModificar_Click(sender, e)
    End Sub

    Private Sub tsbtnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnEliminar.Click
        mnuEditarEliminar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same steps as mnuEditarNou_Click.
    ''' </summary>
    Private Sub btnNou_Click(sender As System.Object, e As System.EventArgs)
        Dim xCodi As String
        Dim mCodiNou As New clsGwPartides
        Try
            xCodi = UCase(mCodiNou.EntraCodiNou())
            If xCodi = "" Then Exit Sub
            pbRow = pbTable.Rows.Find(xCodi)
            If Not IsNothing(pbRow) Then
                MsgBox(Trad("Ja existeix{ES}Ya existe", "", False), MsgBoxStyle.Exclamation)
                mFilaGrid = pbTable.DefaultView.Find(xCodi)
                dgv1.CurrentCell = dgv1.Item(1, mFilaGrid)
                Exit Sub
            End If
            ' Crea la Partida 
            If mCodiNou.Crear(LaActual, xCodi, Nothing, False, Nothing) = 0 Then Exit Sub

            With mCodiNou
                .ParCodi = xCodi
                .ParDesc = xCodi
                zOmplirGrid("")

                pbRow = pbTable.Rows.Find(xCodi)
                If Not IsNothing(pbRow) Then
                    mFilaGrid = pbTable.DefaultView.Find(xCodi)
                    dgv1.CurrentCell = dgv1.Item(1, mFilaGrid)
                    xEditar()
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current entry after confirmation, but only when no row in PressupostPartides
    ''' refers to it.
    ''' </summary>
    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar.Click
        pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
        pbConexió.Open()
        Try
            If Not IsNothing(dgv1.CurrentRow) Then

                mTriaCodi = dgv1.CurrentRow.Cells("ParCodi").Value

                ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
                If MsgBox(Trad("Segur que voleu eliminar aquest registre ?{ES}Seguro que desea eliminar este registro ?", "", True) & fCR(2) & mTriaCodi & fCR(1) & dgv1.CurrentRow.Cells("ParDesc").Value & "",
                    MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    pbRow = pbTable.Rows.Find(mTriaCodi)

                    ' References are counted by ParId rather than ParCodi, which is why ParId must
                    ' stay in the grid.
                    Dim sSQL As String = "Select count(PrePParId) FROM PressupostPartides Where PrePParId = ?"
                    Dim usuari As New OleDbCommand(sSQL, pbConexió)
                    usuari.Parameters.AddWithValue("@PrePParId", dgv1.CurrentRow.Cells("ParId").Value)
                    ' The count comes back as a string and is compared numerically below; for
                    ' example "3" <> 0 is True, so the deletion is refused and the count is shown
                    ' in the message.
                    Dim nombreRegistros As String = usuari.ExecuteScalar 'Devuelve la primera columna de la primera fila del resultado.
                    pbConexió.Close()

                    If nombreRegistros <> 0 Then
                        MsgBox(Trad("La Partida no es pot eliminar perquè conté Pressupostos" & nombreRegistros & ".{ES}La Partida no se puede eliminar porque contiene un Presupuesto asignado.", "", False), MsgBoxStyle.Exclamation)
                        Exit Sub

                    End If

                    ' Delete only marks the row; Update sends the generated DELETE, AcceptChanges
                    ' clears the pending state, and the reload picks up the database contents.
                    pbRow.Delete()
                    pbAdapt.Update(pbTable)
                    pbTable.AcceptChanges()
                    zOmplirGrid("")
                    mClsFrmPartides.Carregar(LaActual, mParCodi, Nothing)
                End If
            End If

            pbConexió.Close()
            pbConexió.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for a new code, rejects duplicates, creates the record through clsGwPartides and then
    ''' opens it in the edit form.
    ''' </summary>
    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        Dim xCodi As String
        Dim mCodiNou As New clsGwPartides
        Try
            ' The code is upper-cased before the duplicate check and creation, so ab12 is checked
            ' and created as AB12; an empty answer cancels.
            xCodi = UCase(mCodiNou.EntraCodiNou())
            If xCodi = "" Then Exit Sub
            pbRow = pbTable.Rows.Find(xCodi)
            If Not IsNothing(pbRow) Then
                MsgBox(Trad("Ja existeix{ES}Ya existe", "", False), MsgBoxStyle.Exclamation)
                mFilaGrid = pbTable.DefaultView.Find(xCodi)
                ' On a duplicate, the cursor moves to the existing row at column index 1 instead
                ' of creating anything.
                dgv1.CurrentCell = dgv1.Item(1, mFilaGrid)
                Exit Sub
            End If
            ' Crea la partida 
            If mCodiNou.Crear(LaActual, xCodi, Nothing, False, Nothing) = 0 Then Exit Sub

            With mCodiNou
                .ParCodi = xCodi
                .ParDesc = xCodi
                zOmplirGrid("")

                ' The row is looked up in the freshly loaded table; if the search filter hides the
                ' new code, it is not found and the edit form is not opened.
                pbRow = pbTable.Rows.Find(xCodi)
                If Not IsNothing(pbRow) Then
                    mFilaGrid = pbTable.DefaultView.Find(xCodi)
                    dgv1.CurrentCell = dgv1.Item(1, mFilaGrid)
                    xEditar()
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub

    ''' <summary>
    ''' Runs a query on each cell entry for the current row's code; a blank or whitespace-only code
    ''' skips the query.
    ''' </summary>
    Private Sub dgv1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellEnter
        pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
        pbConexió.Open()
        Try
            Dim sSQL As String = ""
            Dim Codi As String = ""
            Dim dt As New DataTable
            Dim dap As New OleDbDataAdapter

            If Not IsNothing(dgv1.CurrentRow) Then

                Codi = Trim(dgv1.CurrentRow.Cells("ParCodi").Value)

                If Codi <> "" Then

                    ' The code is embedded as a literal built by aSqlString rather than passed as
                    ' a parameter.
                    sSQL = "SELECT * From Partides" &
                               " Where ParCodi = " & aSqlString(Codi, False) &
                               " Order by ParCodi"

                    dap = New OleDbDataAdapter(sSQL, pbConexió)
                    dt = New DataTable
                    dap.Fill(dt)

                    For Each DstRow As DataRow In dt.Rows
                    Next
                End If
            End If

            pbConexió.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Unchecks the main menu entry and saves the window bounds that the Load handler reads back
    ''' through the FormSetting functions.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtBuscaCentre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBusca.KeyPress
        ' Enter runs the same refresh as the button; Handled stops the text box from processing
        ' the key itself.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub
End Class
