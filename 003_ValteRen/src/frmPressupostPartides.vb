''' <summary>
''' Shows the budget lines (PressupostPartides) of one budget, selected by selId, in a read-only
''' grid, with their line code and description from Partides and figures computed from the AssentDet
''' entry lines. zOmplirGrid runs the query and rebuilds the shared connection, adapter and keyed
''' DataTable that the new, edit and delete handlers then search with Rows.Find or DefaultView.Find.
''' That means it must run before any lookup, and it runs again after each change. New records are
''' created through clsGwPressupostPartides and then completed in the FitxaX dialog, while existing
''' ones are edited in the FitxaM dialog. Window bounds are restored on load and saved on closing.
''' </summary>
Public Class frmPressupostPartides
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Instance that is reloaded through Carregar after a record is deleted.
    ''' </summary>
    Dim mClsFrmPressupostPartides As New clsGwPressupostPartides
    Public mCodi As String
    Public mPrePImport As String
    ''' <summary>
    ''' Id of the budget whose lines are listed; zOmplirGrid converts it with CLng, so it must hold
    ''' a number.
    ''' </summary>
    Public selId As String
    ''' <summary>
    ''' Partida id given to a newly created line.
    ''' </summary>
    Public parId As Long
    Public mPrePIdAI As String
    ''' <summary>
    ''' SQL text last built by zOmplirGrid.
    ''' </summary>
    Dim mSelect As String
    Dim mPrimeraActivació As Boolean
    ''' <summary>
    ''' PrePIdAI of the row being created or deleted, kept as text and converted with CLng for the
    ''' command parameter.
    ''' </summary>
    Public mTriaId As String
    ''' <summary>
    ''' Index of the new row in pbTable.DefaultView, used to move the grid's current cell onto it.
    ''' </summary>
    Public mFilaGrid As Integer

    ''' <summary>
    ''' Shared data objects that each call to zOmplirGrid replaces: the connection, the adapter, and
    ''' the table keyed on PrePIdAI.
    ''' </summary>
    Public pbConexió As OleDb.OleDbConnection
    Public pbTable As DataTable
    Public pbAdapt As OleDb.OleDbDataAdapter
    Public pbRow As DataRow
    Public pbCommandBuilder As OleDb.OleDbCommandBuilder


    Private Sub btnRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        zOmplirGrid()
    End Sub

    ''' <summary>
    ''' Bounds, translation, data and columns are set up in that order, because the column settings
    ''' below need the columns that zOmplirGrid creates from the query's aliases.
    ''' </summary>
    Private Sub frmPressupostPartides_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mPos As Integer

        Try

            mPrimeraActivació = True
            ' Position and size come from the settings stored under the form name, which
            ' FormSettingsDesar writes when the form closes.
            Top = FormSettingTop(Name, 60, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 60, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, 460, 460, pbXmax)
            Height = FormSettingHeight(Name, 400, 400, pbYmax)
            'Traduccions
            Me.Text = Trad("Partides Pressupostaries{ES}Partidas Presupuestarias")

            ' Menu item texts are translated from the key held in each Tag, down three levels of
            ' the menu.
            For Each mnu As ToolStripMenuItem In Me.MenuStrip1.Items
                If Not IsNothing(mnu.Tag) Then
                    mnu.Text = Trad(mnu.Tag, mnu.Text, True)
                End If
                If mnu.HasDropDownItems Then
                    For Each Menu As Object In mnu.DropDownItems
                        If Not IsNothing(Menu.Tag) Then Menu.Text = Trad(Menu.Tag, Menu.Text, True)

                        ' Items are handled as Object because a dropdown can hold separators,
                        ' which are skipped by their name prefix before HasDropDownItems is read.
                        If Strings.Left(Menu.Name, 18) <> "ToolStripSeparator" Then
                            If Menu.HasDropDownItems Then
                                For Each MenuChild As ToolStripMenuItem In Menu.DropDownItems
                                    If Not IsNothing(MenuChild.Tag) Then MenuChild.Text = Trad(MenuChild.Tag, MenuChild.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            ' Top-level controls are translated, and only controls whose name starts with "grp"
            ' have their children translated too, one level deep.
            For Each mnu In Me.Controls
                If mnu.tag <> "" Then mnu.text = Trad(mnu.tag, mnu.text)
                If LCase(Strings.Left(mnu.name, 3)) = "grp" Then
                    For Each mnuchild In mnu.Controls
                        If mnuchild.tag <> "" Then mnuchild.text = Trad(mnuchild.tag, mnuchild.text)
                    Next
                End If
            Next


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

            ' mPos rises by one in each block below, so the columns appear in the order of the
            ' blocks, starting at 0.
            mPos = -1

            ' CodiPar 
            With dgv1.Columns("ParCodi")
                mPos += 1
                .DisplayIndex = mPos
                .Width = 60
                .HeaderText = Trad("Codi{ES}Código")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            'PrePParId
            With dgv1.Columns("PrePParId")
                mPos += 1
                .DisplayIndex = mPos
                .Width = 90
                .HeaderText = "ParId"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Hidden but kept, because the new-record handler reads PrePParId from the table.
                .Visible = False
            End With

            'ParDesc
            With dgv1.Columns("ParDesc")
                mPos += 1
                .DisplayIndex = mPos
                .Width = 190
                .HeaderText = Trad("Descripció{ES}Descripción")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            ' Import 
            With dgv1.Columns("PrePImport")
                mPos += 1
                .DisplayIndex = mPos
                .Width = 90
                .HeaderText = Trad("Import{ES}Importe")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            ' Import assentaments
            With dgv1.Columns("sum_assentaments")
                mPos += 1
                .DisplayIndex = mPos
                .Width = 90
                .HeaderText = Trad("Import en Assentaments{ES}Importe en Asientos")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            ' Diferencia
            With dgv1.Columns("diferencia")
                mPos += 1
                .DisplayIndex = mPos
                .Width = 90
                .HeaderText = Trad("Diferència{ES}Diferencia")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            ' Percentatge
            With dgv1.Columns("perc")
                mPos += 1
                .DisplayIndex = mPos
                .Width = 60
                .HeaderText = "%"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
            End With

            'PrePIdAI
            With dgv1.Columns("PrePIdAI")
                mPos += 1
                .DisplayIndex = mPos
                .Width = 60
                .HeaderText = "Número"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' The width of 60 set above is replaced by the column's minimum width.
                .Width = .MinimumWidth
                .DefaultCellStyle.BackColor = Color.Gray

            End With

            'PrePPreId
            With dgv1.Columns("PrePPreId")
                mPos += 1
                .DisplayIndex = mPos
                .Width = 190
                .HeaderText = Trad("Descripció{ES}Descripción")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' Hidden, but xEditar and xAgregar still read the budget id from this cell.
                .Visible = False

            End With

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Private Sub tsbtnNou_Click(sender As Object, e As EventArgs) Handles tsbtnNou.Click
        mnuEditarNou_Click(sender, e)

    End Sub

    Private Sub tsbtnEditar_Click(sender As Object, e As EventArgs) Handles tsbtnEditar.Click
        mnuEditarModificar_Click(sender, e)

    End Sub

    Private Sub tsbtnEliminar_Click(sender As Object, e As EventArgs) Handles tsbtnEliminar.Click
        mnuEditarEliminar_Click(sender, e)

    End Sub
    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Deletes the current line after confirmation with a parameterised DELETE, then reloads the
    ''' grid and the shared class instance.
    ''' </summary>
    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar.Click
        Dim mSql As String

        pbConexió = New OleDb.OleDbConnection(LaActual.CadenaConnexió)

        Try

            pbConexió.Open()

            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            mTriaId = dgv1.CurrentRow.Cells("PrePIdAI").Value


            ' DefaultButton2 makes No the default, so pressing Enter does not delete. The prompt
            ' shows the line's id and amount.
            If MsgBox(Trad("Segur que voleu eliminar aquest registre ?{ES}Seguro que desea eliminar este registro ?", , True) & fCR(2) & mTriaId & fCR(1) & dgv1.CurrentRow.Cells("PrePImport").Value & "", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then


                ' Finds the row by the primary key that zOmplirGrid set on PrePIdAI.
                pbRow = pbTable.Rows.Find(mTriaId)
                mSql = "Delete * From PressupostPartides Where PrePIdAI = ?"

                pbAdapt = New OleDb.OleDbDataAdapter
                Dim pbCommand = New OleDb.OleDbCommand(mSql, pbConexió)
                pbCommand.Parameters.AddWithValue("@PrePIdAI", CLng(mTriaId))

                ' The adapter only holds the command, which is run directly with ExecuteNonQuery.
                ' No DataTable update takes place.
                pbAdapt.UpdateCommand = pbCommand
                Dim reg As Long = pbAdapt.UpdateCommand.ExecuteNonQuery()

                pbConexió.Close()
                pbConexió.Dispose()

                zOmplirGrid()
                mClsFrmPressupostPartides.Carregar(LaActual, mPrePIdAI)

            End If


        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try


    End Sub
    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        xEditar()

    End Sub
    ''' <summary>
    ''' Creates an empty line for the current budget and saves it, opens it in the FitxaX dialog,
    ''' and removes it again if it still has no partida when the dialog returns.
    ''' </summary>
    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        Dim r As Long
        Dim frmPressupostPartidesFitxaM As New frmPressupostPartidesFitxaM

        Dim lpConnection As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
        lpConnection.Open()

        Dim mSql As String
        Dim lpCommand As OleDb.OleDbCommand

        Dim pbImport As Double = 0


        Dim mNouRegistre As New clsGwPressupostPartides

        Try

            With mNouRegistre
                .Buidar()
                .PrePPreId = selId

                ' CrearNouRegistre supplies the new PrePIdAI, and 0 means no record was created,
                ' so nothing is saved.
                .PrePIdAI = .CrearNouRegistre(LaActual)
                If .PrePIdAI = 0 Then
                    Exit Sub
                End If
                .ParCodi = ""
                .PrePImport = pbImport
                .PrePParId = parId

                .Desar(LaActual)

                mTriaId = .PrePIdAI

                ' Reloading before the lookup lets the newly saved row be found in pbTable.
                zOmplirGrid(mTriaId)

                If Not IsNothing(dgv1.CurrentRow) Then
                    'Triar fila
                    mFilaGrid = pbTable.DefaultView.Find(.PrePIdAI)
                    dgv1.CurrentCell = dgv1("PrePIdAI", mFilaGrid)

                    ' xAgregar reloads pbTable after the dialog closes, so the checks below see
                    ' what the dialog saved.
                    xAgregar()

                    Dim frmPressupostPartidesFitxaX As New frmPressupostPartidesFitxaX
                    ' mCodi is looked up against the PrePIdAI key, and a warning is shown when a
                    ' row matches.
                    pbRow = pbTable.Rows.Find(mCodi)
                    If Not IsNothing(pbRow) Then
                        MsgBox(Trad("Ja existeix{ES}Ya existe"), MsgBoxStyle.Exclamation)
                    End If

                    ' A line left with PrePParId 0, for example because the dialog was closed
                    ' without choosing a partida, is deleted rather than kept as an empty entry.
                    If pbTable.Rows.Find(.PrePIdAI)("PrePParId") = 0 Then
                        mSql = "Delete * From PressupostPartides Where PrePIdAI = ?"

                        pbAdapt = New OleDb.OleDbDataAdapter
                        lpCommand = New OleDb.OleDbCommand(mSql, pbConexió)
                        lpCommand.Parameters.AddWithValue("@PrePIdAI", CLng(mTriaId))

                        pbAdapt.UpdateCommand = lpCommand
                        r = pbAdapt.UpdateCommand.ExecuteNonQuery()

                        pbConexió.Close()
                        pbConexió.Dispose()
                        pbAdapt.Update(pbTable)
                        pbTable.AcceptChanges()
                        pbConexió.Close()
                        pbConexió.Dispose()

                        zOmplirGrid()
                        mClsFrmPressupostPartides.Carregar(LaActual, mPrePIdAI)

                    End If
                End If
            End With

            ' Reloads once more so the grid reflects the final state, whether the line was kept or
            ' removed.
            zOmplirGrid(mTriaId)

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the grid data for budget selId. The row's PrePImport is the budgeted amount, and
    ''' sum_assentaments is the signed total of the matching AssentDet lines.
    ''' </summary>
    Private Sub zOmplirGrid(Optional xCodi As String = "")

        Try
            With Me

                ' Each AssentDet line with the same budget and partida and an AsdCompte other than
                ' '7' adds its amount when AsdDH is 'D' and subtracts it otherwise. The nested IIF
                ' turns an empty sum into 0. Example: a D line of 300 and an H line of 50 give
                ' 250.
                mSelect = "SELECT p.ParCodi, p.ParDesc, pp.PrePImport, pp.PrePParId, pp.PrePPreId, pp.PrePIdAI, " &
                "IIF(
    (SELECT IIF(
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) IS NULL, 
                                0, 
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1))
                            ) 
     FROM AssentDet ad 
     WHERE ad.PreId = pp.PrePPreId AND ad.PrePParId = pp.PrePParId AND ad.AsdCompte <> '7'
    ) IS NULL,
    0,
    (SELECT IIF(
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) IS NULL, 
                                0, 
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1))
                            )  
     FROM AssentDet ad 
     WHERE ad.PreId = pp.PrePPreId AND ad.PrePParId = pp.PrePParId AND ad.AsdCompte <> '7')
) AS sum_assentaments, IIF(
    ISNULL(pp.PrePImport),
    0,
    pp.PrePImport
) -
    IIF(
        (SELECT IIF(
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) IS NULL, 
                                0, 
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1))
                            )  
         FROM AssentDet ad 
         WHERE ad.PreId = pp.PrePPreId AND ad.PrePParId = pp.PrePParId AND ad.AsdCompte <> '7'
        ) IS NULL,
        0,
        (SELECT IIF(
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) IS NULL, 
                                0, 
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1))
                            )  
         FROM AssentDet ad 
         WHERE ad.PreId = pp.PrePPreId AND ad.PrePParId = pp.PrePParId AND ad.AsdCompte <> '7')
    
) AS diferencia
, " &
            "IIf(pp.PrePImport <> 0 AND (SELECT IIF(
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) IS NULL, 
                                0, 
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1))
                            )  FROM AssentDet ad " &
                        "Where ad.PreId = pp.PrePPreId And ad.PrePParId = pp.PrePParId  AND ad.AsdCompte <> '7') <> 0, " &
                        "ROUND(((pp.PrePImport - (SELECT IIF(
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) IS NULL, 
                                0, 
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1))
                            )  FROM AssentDet ad " &
                        "Where ad.PreId = pp.PrePPreId And ad.PrePParId = pp.PrePParId  AND ad.AsdCompte <> '7')) / pp.PrePImport) * 100, 2), 100) AS perc " &
                        "FROM PressupostPartides pp " &
                        "LEFT JOIN Partides p on pp.PrePParId = p.ParId " &
                        "WHERE pp.PrePPreId = ? ORDER BY ParId"

                pbConexió = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                pbConexió.Open()

                pbAdapt = New OleDb.OleDbDataAdapter(mSelect, pbConexió)
                ' OleDb binds "?" placeholders by position, so the parameter name is only a label.
                pbAdapt.SelectCommand.Parameters.AddWithValue("@PrePPreId", CLng(selId))
                pbTable = New DataTable()
                pbAdapt.Fill(pbTable)

                ' Making PrePIdAI the primary key is what lets Rows.Find work in the delete and
                ' new-record handlers.
                Dim pkNumFact As DataColumn() = New DataColumn(0) {}
                pkNumFact(0) = pbTable.Columns("PrePIdAI")
                pbTable.PrimaryKey = pkNumFact

                ' Sorting the view on PrePIdAI is required by DefaultView.Find, and it also sets
                ' the order of the grid rows.
                pbTable.DefaultView.Sort = "PrePIdAI"
                pbCommandBuilder = New OleDb.OleDbCommandBuilder(pbAdapt)

                BS_DGV.DataSource = pbTable
                BS_DGV.Filter = ""

                With BN_DGV
                    ' The navigator's add and delete buttons are hidden, so records change only
                    ' through the menu and toolbar handlers.
                    .DeleteItem.Visible = False
                    .AddNewItem.Visible = False
                    .BindingSource = BS_DGV
                End With
                dgv1.ReadOnly = True
                dgv1.DataSource = BS_DGV

            End With

        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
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
    ''' Opens the current line modally in FitxaM, passing its id and budget id, then reloads the
    ''' grid. Nothing happens when no row is current.
    ''' </summary>
    Private Sub xEditar()

        Try

            Dim mPrePIdAI As String
            Dim mPreId As String

            If IsNothing(dgv1.CurrentRow) Then Exit Sub
            mPrePIdAI = dgv1.CurrentRow.Cells("PrePIdAI").Value
            mPreId = dgv1.CurrentRow.Cells("PrePPreId").Value

            Dim frmPressupostPartidesFitxaM As New frmPressupostPartidesFitxaM

            If True Then
                frmPressupostPartidesFitxaM.mPrePCodi = mPrePIdAI
                frmPressupostPartidesFitxaM.mPreId = mPreId
                frmPressupostPartidesFitxaM.ShowDialog()
                frmPressupostPartidesFitxaM.Dispose()
                zOmplirGrid(mPrePIdAI)
                With frmPressupostPartidesFitxaM
                    .btnTriaCodi.Hide()
                End With
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the current line modally in FitxaX with the code box editable, then reloads the grid
    ''' so the caller sees what was saved.
    ''' </summary>
    Private Sub xAgregar()

        Try

            Dim mPrePIdAI As String
            Dim mPreId As String

            If IsNothing(dgv1.CurrentRow) Then Exit Sub
            mPrePIdAI = dgv1.CurrentRow.Cells("PrePIdAI").Value
            mPreId = dgv1.CurrentRow.Cells("PrePPreId").Value

            Dim frmPressupostPartidesFitxaX As New frmPressupostPartidesFitxaX

            If True Then
                With frmPressupostPartidesFitxaX
                    .txtPreCodi.ReadOnly = False
                End With
                frmPressupostPartidesFitxaX.mPrePCodi = mPrePIdAI
                frmPressupostPartidesFitxaX.mPreId = mPreId
                frmPressupostPartidesFitxaX.ShowDialog()
                frmPressupostPartidesFitxaX.Dispose()
                zOmplirGrid(mPrePIdAI)

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecks the matching item on the main menu form and stores the window bounds that Load
    ''' reads back.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' GUARDAR CONFIGURACIO PANTALLA A VARIABLE TANCAR FORMULARI
        Try
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            FormSettingsDesar(Name, Left, Top, Width, Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
