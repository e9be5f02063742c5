' Lists the cost centres attached to the budget whose id is in selId, in a read-only grid that
' shows each centre's description from Centres and the net amount of its ledger entry lines for
' that budget. From this grid the user can add, edit, delete or clone centres from another budget.
' zOmplirGrid is the only loader: it rebuilds pbTable, keys it on PreCenId and rebinds it through
' BS_DGV, and the add, edit, delete and clone paths each end by calling it again. A new centre is
' created and saved through mClsFrmPressupostCentre before its detail dialog opens, and is deleted
' again if the dialog leaves its code empty. Deletes and clones run SQL directly on connections
' opened from LaActual.CadenaConnexió.
Imports System.Data.OleDb
Partial Public Class frmPressupostCentre
    ''' <summary>
    ''' Record object used by the New path; after CrearNouRegistre it holds the id of the row just
    ''' created, which xAgregar reads.
    ''' </summary>
    Private mClsFrmPressupostCentre As New clsGwPressupostCentre
    ''' <summary>
    ''' Budget id whose centres are shown. It is concatenated into the SQL of zOmplirGrid and the
    ''' clone, so it must be set before the form loads.
    ''' </summary>
    Public selId As String
    Public parId As String

    ''' <summary>
    ''' Public so a caller can set it; this class only reads it, passing it to Carregar after a
    ''' delete.
    ''' </summary>
    Public mPreCenId As String
    Private mPreId As Long
    Private mSelect As String
    ''' <summary>
    ''' Id of the row being created or deleted, kept as a string so it can be concatenated into the
    ''' Delete statement.
    ''' </summary>
    Private mTriaId As String
    ''' <summary>
    ''' Row position returned by DefaultView.Find on PreCenId, or -1 when the id is absent.
    ''' </summary>
    Private mFilaGrid As Integer
    Private mPrimeraActivació As Boolean

    ''' <summary>
    ''' These fields are shared by every routine here; zOmplirGrid, zTriaPressupost1 and the delete
    ''' each assign a new connection to pbConexió, and pbTable always holds whatever the last
    ''' zOmplirGrid loaded.
    ''' </summary>
    Public pbConexió As OleDbConnection
    Public pbTable As DataTable
    Public pbAdapt As OleDbDataAdapter
    Public pbRow As DataRow
    Public pbCommandBuilder As OleDbCommandBuilder

    Private Sub btnRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        zOmplirGrid()
    End Sub
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub frmPressupostPartides_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivació = True
            ' Position and size are read from saved settings under the form name; the limits
            ' passed for top and left are 75% of pbYmax and pbXmax, e.g. 750 when pbYmax is 1000.
            Me.Top = FormSettingTop(Me.Name, 60, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 60, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 560, 560, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 400, 400, pbYmax)
            Me.Text = Trad("Centres{ES}Centros")

            ' Menu captions are translated through Trad using each item's Tag, down to three
            ' levels.
            For Each mnuPare As ToolStripMenuItem In MenuStrip2.Items
                If Not IsNothing(mnuPare.Tag) Then
                    mnuPare.Text = Trad(mnuPare.Tag, mnuPare.Text, True)
                End If
                If mnuPare.HasDropDownItems Then
                    For Each mnu In mnuPare.DropDownItems
                        If Not IsNothing(mnu.Tag) Then
                            mnu.text = Trad(mnu.Tag, mnu.Text, True)
                        End If
                        ' mnu is late-bound, so separators are visited too; skipping them by their
                        ' designer name prefix avoids calling HasDropDownItems, which a
                        ' ToolStripSeparator lacks.
                        If Microsoft.VisualBasic.Left(mnu.name, 18) = "ToolStripSeparator" Then Continue For
                        If mnu.HasDropDownItems Then
                            For Each sMnu As ToolStripMenuItem In mnu.DropDownItems
                                If Not IsNothing(sMnu.Tag) Then
                                    sMnu.text = Trad(sMnu.Tag, sMnu.Text, True)
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            ' Controls with a non-empty Tag are translated, and for controls whose name starts
            ' with "grp" (any case) so are their direct children, one level only.
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text)
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                    For Each ctlGr In ctl.Controls
                        If ctlGr.tag <> "" Then ctlGr.text = Trad(ctlGr.tag, ctlGr.text)
                    Next
                End If
            Next

            ' The grid must be loaded before styling, because the columns below exist only once
            ' the query result is bound.
            zOmplirGrid()
            With dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            End With

            ' i sets the display order: PreCenCodi 0, CenDescripció 1, sum_assentaments 2,
            ' PreCenId 3.
            Dim i As Integer = -1

            With dgv1.Columns("PreCenCodi")
                i = i + 1
                .DisplayIndex = i
                .Width = 120
                .HeaderText = Trad("Centre{ES}Centro")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("CenDescripció")
                i = i + 1
                .DisplayIndex = i
                .Width = 280
                .HeaderText = Trad("Descripció{ES}Descripción")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("sum_assentaments")
                i = i + 1
                .DisplayIndex = i
                .Width = 90
                .HeaderText = Trad("Import en Assentaments{ES}Importe en Asientos")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' E.g. 1234.5 is shown as 1,234.50, with separators from the current culture.
                .DefaultCellStyle.Format = "#,0.00"
            End With
            With dgv1.Columns("PreCenId")
                i = i + 1
                .DisplayIndex = i
                .Width = .MinimumWidth
                .HeaderText = "Número"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.BackColor = Color.Gray
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' The toolbar buttons delegate to the menu handlers, so both run the same code.
    ''' </summary>
    Private Sub tsbtnNou_Click(sender As Object, e As EventArgs) Handles tsbtnNou.Click
        mnuEditarNou_Click(sender, e)
    End Sub
    Private Sub tsbtnEditar_Click(sender As Object, e As EventArgs) Handles tsbtnEditar.Click
        mnuEditarModificar_Click(sender, e)
    End Sub
    Private Sub tsbtnEliminar_Click(sender As Object, e As EventArgs) Handles tsbtnEliminar.Click
        mnuEditarEliminar_Click(sender, e)
    End Sub
    Private Sub mnuSortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Creates a centre for budget selId, saves it with an empty code and reloads the grid. It then
    ''' moves to the new row and opens the detail dialog; if the code is still empty afterwards, the
    ''' row is deleted.
    ''' </summary>
    Private Sub mnuEditarNou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarNou.Click
        ' This connection is used only for the cleanup delete.
        Dim pbConnection As New OleDbConnection(LaActual.CadenaConnexió)
        pbConnection.Open()
        Dim cmd As OleDbCommand
        Dim Quants As Double = 0
        Try
            With mClsFrmPressupostCentre
                .Buidar()
                .PreCenPreId = selId
                .PreCenId = .CrearNouRegistre(LaActual)
                ' A zero id from CrearNouRegistre means no record was created, and nothing else
                ' runs.
                If .PreCenId <> 0 Then
                    .PreCenCodi = ""
                    .Desar(LaActual)
                    mTriaId = .PreCenId
                    zOmplirGrid(mTriaId)
                    If Not IsNothing(dgv1.CurrentRow) Then
                        ' BS_DGV wraps pbTable's DefaultView, which is sorted by PreCenId with no
                        ' filter, so the view index found here is also the grid row index.
                        mFilaGrid = pbTable.DefaultView.Find(.PreCenId)
                        dgv1.CurrentCell = dgv1(0, mFilaGrid)
                        xAgregar()
                        ' xAgregar reloads the grid into a new pbTable, so the row must be found
                        ' again rather than reusing the earlier index.
                        mFilaGrid = pbTable.DefaultView.Find(.PreCenId)
                        ' An empty PreCenCodi means the dialog assigned no code, so the
                        ' placeholder row saved above is removed.
                        If mFilaGrid >= 0 AndAlso pbTable.DefaultView(mFilaGrid)("PreCenCodi").ToString = "" Then
                            Dim pbSql As String = "Delete * From PressupostCentres Where PreCenId =" & mTriaId
                            pbAdapt = New OleDbDataAdapter
                            cmd = New OleDbCommand(pbSql, pbConnection)
                            pbAdapt.DeleteCommand = cmd
                            Quants = pbAdapt.DeleteCommand.ExecuteNonQuery
                            pbConnection.Close()
                            pbConnection.Dispose()

                            zOmplirGrid()
                            mClsFrmPressupostCentre.Carregar(LaActual, mPreCenId)
                        End If
                    End If
                    zOmplirGrid(mTriaId)
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            pbConnection.Close()
            pbConnection.Dispose()
        End Try
    End Sub
    Private Sub mnuEditarModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub
    ''' <summary>
    ''' Replaces this budget's centres with those of a budget the user picks, then reloads the grid.
    ''' </summary>
    Private Sub btnClonaPressupost_Click(sender As Object, e As EventArgs) Handles btnClonaPressupost.Click

        zTriaPressupost1()
        zOmplirGrid()

    End Sub
    ''' <summary>
    ''' Asks for a budget code; an empty answer does nothing. Only PreCenCodi is copied into the new
    ''' rows; every other column takes the database default.
    ''' </summary>
    Private Sub zTriaPressupost1()

        pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
        Try
            pbConexió.Open()

            Dim selPreCodi As String = TriaPressupostFiltrat("")
            If selPreCodi <> "" Then
                Dim strSQL As String = "Select PreId from Pressupost where PreCodi Like ?"
                Dim cmd As New OleDbCommand(strSQL, pbConexió)
                cmd.Parameters.AddWithValue("@PreCodi", selPreCodi)

                ' When no budget matches, ExecuteScalar returns Nothing, which converts to 0. The
                ' centre query then looks up budget 0.
                Dim selPreId As Integer = cmd.ExecuteScalar

                strSQL = "SELECT PreCenCodi FROM PressupostCentres WHERE PreCenPreId = " & selPreId

                cmd = New OleDbCommand(strSQL, pbConexió)
                Dim pbReader As OleDbDataReader
                pbReader = cmd.ExecuteReader

                ' Rows are checked before the delete, so a source budget with no centres leaves
                ' the current centres untouched and shows the message instead.
                If pbReader.HasRows Then
                    strSQL = "DELETE pc.* FROM PressupostCentres pc WHERE pc.PreCenPreId = " & selId

                    cmd = New OleDbCommand(strSQL, pbConexió)
                    cmd.ExecuteNonQuery()

                    ' Each source code is inserted under selId while the reader stays open on the
                    ' same connection.
                    While pbReader.Read
                        strSQL = "INSERT INTO PressupostCentres (PreCenCodi, PreCenPreId) VALUES(?, " & selId & ")"
                        cmd = New OleDbCommand(strSQL, pbConexió)
                        cmd.Parameters.AddWithValue("@PreCenCodi", pbReader.GetString(0))
                        cmd.ExecuteNonQuery()
                    End While
                    pbReader.Close()
                    pbReader.Dispose()
                Else
                    MsgBox(Trad("El pressupust seleccionat no compta amb centres per a clonar {ES}El presupuesto seleccionado no contiene centros para clonar"), MsgBoxStyle.Exclamation)
                End If


            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            pbConexió.Close()
            pbConexió.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' pbTriat is seeded with xCodi before the modal selection dialog opens, and its value after
    ''' the dialog closes is returned, with Nothing turned into an empty string.
    ''' </summary>
    Public Function TriaPressupostFiltrat(xCodi As String) As String

        pbTriat = xCodi
        Dim ifrmTauler As New frmSeleccionaPressupost
        ifrmTauler.ShowDialog()
        Return If(pbTriat, "")

    End Function
    ''' <summary>
    ''' Deletes the selected centre after a Yes/No prompt whose default button is No; the prompt
    ''' shows the centre code.
    ''' </summary>
    Private Sub mnuEditarEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarEliminar.Click
        Dim pbMissatge1 As String
        Dim cmd As OleDbCommand
        Dim Quants As Long
        pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
        Try
            pbConexió.Open()

            If Not IsNothing(dgv1.CurrentRow) Then

                mTriaId = dgv1.CurrentRow.Cells("PreCenId").Value
                pbMissatge1 = Trad("Segur que voleu eliminar aquest registre ?{ES}Seguro que desea eliminar este registro ?", "", True) & fCR(2) & "(CC " & dgv1.CurrentRow.Cells("PreCenCodi").Value & ")"

                If MsgBox(pbMissatge1, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    pbRow = pbTable.Rows.Find(mTriaId)
                    ' The statement runs directly through ExecuteNonQuery; the adapter only holds
                    ' the command.
                    Dim pbSql As String = "Delete * From PressupostCentres Where PreCenId =" & mTriaId
                    pbAdapt = New OleDbDataAdapter
                    cmd = New OleDbCommand(pbSql, pbConexió)
                    pbAdapt.UpdateCommand = cmd
                    Quants = pbAdapt.UpdateCommand.ExecuteNonQuery
                    pbConexió.Close()
                    pbConexió.Dispose()

                    zOmplirGrid()
                    mClsFrmPressupostCentre.Carregar(LaActual, mPreCenId)
                End If
            End If
            pbConexió.Close()
            pbConexió.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads pbTable with the centres of budget selId. sum_assentaments adds the AsdImport of
    ''' lines marked 'D' and subtracts the others, e.g. D 100 and H 30 give 70, and it falls back to
    ''' 0 when the centre has no lines. The LEFT JOIN keeps centres whose code is missing from
    ''' Centres, leaving their description empty.
    ''' </summary>
    Private Sub zOmplirGrid(Optional ByVal xCodi As String = "")
        Try
            mSelect = "SELECT pc.PreCenId, pc.PreCenCodi, c.CenDescripció, (SELECT IIF(
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) IS NULL, 
                                0, 
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1))
                            ) FROM AssentDet ad WHERE ad.PreId = pc.PreCenPreId And ad.AsdCentreCost = pc.PreCenCodi ) AS sum_assentaments FROM (PressupostCentres pc LEFT JOIN Centres c ON pc.PreCenCodi = c.CenCodi) WHERE pc.PreCenPreId = " & selId

            pbConexió = New OleDbConnection(LaActual.CadenaConnexió)

            pbConexió.Open()
            pbAdapt = New OleDbDataAdapter(mSelect, pbConexió)

            pbTable = New DataTable
            pbAdapt.Fill(pbTable)

            ' The primary key makes Rows.Find work in the delete, and sorting the view by PreCenId
            ' makes DefaultView.Find work in the New path.
            Dim columns(0) As DataColumn
            columns(0) = pbTable.Columns("PreCenId")
            pbTable.PrimaryKey = columns
            pbTable.DefaultView.Sort = "PreCenId"

            pbCommandBuilder = New OleDbCommandBuilder(pbAdapt)

            ' The filter is cleared and the navigator's add and delete buttons are hidden, so
            ' changes go only through the menu and toolbar.
            BS_DGV.DataSource = pbTable
            BS_DGV.Filter = ""
            With BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With
            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
            pbConexió.Close()
            pbConexió.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs after failures too, so the connection is released even when Fill throws.
            If Not IsNothing(pbConexió) Then pbConexió.Dispose()
        End Try
    End Sub
    Private Sub frmPressupostPartides_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If mPrimeraActivació Then
            mPrimeraActivació = False
        End If
    End Sub
    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        xEditar()
    End Sub
    ''' <summary>
    ''' Opens frmPressupostCentreFitxaM modally for the current row's code and id, with
    ''' txtAsdCentreCost prefilled, then disposes it and reloads the grid to show any changes.
    ''' </summary>
    Private Sub xEditar()
        Try
            If IsNothing(dgv1.CurrentRow) Then Exit Sub
            Dim pbTriaCod As String = dgv1.CurrentRow.Cells("PreCenCodi").Value
            Dim pbTriaId As String = dgv1.CurrentRow.Cells("PreCenId").Value
            Dim ifrmTauler As New frmPressupostCentreFitxaM
            ifrmTauler.mPreCenCodi = pbTriaCod
            ifrmTauler.mPreCenId = pbTriaId
            ifrmTauler.txtAsdCentreCost.Text = pbTriaCod
            ifrmTauler.ShowDialog()
            ifrmTauler.Dispose()
            zOmplirGrid(pbTriaCod)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmPressupostCentreFitxaX for mClsFrmPressupostCentre.PreCenId rather than the current
    ''' row, so it applies to the record the New path has just created.
    ''' </summary>
    Private Sub xAgregar()
        Try
            If IsNothing(dgv1.CurrentRow) Then Exit Sub
            Dim pbTriaId1 As String = dgv1.CurrentRow.Cells("PreCenId").Value
            Dim ifrmPressupostDet As New frmPressupostCentreFitxaX
            ifrmPressupostDet.mPreCenId = mClsFrmPressupostCentre.PreCenId
            ifrmPressupostDet.selId = selId
            ifrmPressupostDet.ShowDialog()
            ifrmPressupostDet.Dispose()

            zOmplirGrid(pbTriaId1)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Unchecks mnuArxiusAssentaments on the main menu form and saves the form's position and size
    ''' under its name, which the next Load reads back.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
