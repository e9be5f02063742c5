' Shows the fiscal identification records of the DadesFiscals table in a grid, with search by name
' or NIF, and lets the user add, edit, delete, print and import them; with mModeTria set it acts
' as a picker that hands the chosen NIF back through the shared pbTriat variables. zOmplirGrid is
' the central step: it rebuilds the connection, adapter, command builder and pbTable, keyed and
' sorted on DadFisNif, and the data-changing actions call it afterwards, then find their row again
' with DefaultView.Find. The connection it opens stays open while the form lives, is reused by
' CellEnter and the account scan, and is closed in FormClosing. A single record is edited in the
' modal frmDadesFiscalsFitxa, which receives only the NIF.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmDadesFiscals
    ''' <summary>
    ''' SQL text built by zOmplirGrid, with the search condition appended when txtBusca is not
    ''' empty.
    ''' </summary>
    Private mSelect As String
    ''' <summary>
    ''' NIF of the row being edited or deleted, kept across zOmplirGrid so that row can be selected
    ''' again after the table is rebuilt.
    ''' </summary>
    Private mTriaNif As String
    ''' <summary>
    ''' Position in pbTable.DefaultView, sorted by DadFisNif, used directly as the grid row index
    ''' because the grid shows that table through BS_DGV with no filter; -1 means the NIF was not
    ''' found.
    ''' </summary>
    Private mFilaGrid As Integer

    ''' <summary>
    ''' Set in Load so that Activated applies the picker-mode button visibility once, not every time
    ''' the form regains focus.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Picker mode, set by the caller before the form is shown: hides the menu, shows
    ''' Accept/Cancel, and turns double-click into Accept instead of Edit.
    ''' </summary>
    Public mModeTria As Boolean = False
    ''' <summary>
    ''' Set only by btnAcceptar_Click; FormClosing reads it to decide whether the shared pick
    ''' results survive.
    ''' </summary>
    Public mAcceptat As Boolean = False

    ''' <summary>
    ''' Connection, table, adapter and command builder are all replaced by each zOmplirGrid call, so
    ''' other code must not keep references to the old ones.
    ''' </summary>
    Public pbConexió As OleDbConnection
    Public pbTable As DataTable
    Public pbAdapt As OleDbDataAdapter
    ''' <summary>
    ''' Working row used by the add, delete and account-scan actions for Rows.Find and NewRow.
    ''' </summary>
    Public pbRow As DataRow
    Public pbCommandBuilder As OleDbCommandBuilder

    Private Sub frmDadesFiscals_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If mPrimeraActivació Then
            mPrimeraActivació = False
            btnAcceptar.Visible = mModeTria
            btnCancelar.Visible = mModeTria
        End If
    End Sub
    ''' <summary>
    ''' Saves the geometry that Load reads back, closes the form's connection and, unless a row was
    ''' accepted, empties the shared pick results so the caller sees no choice.
    ''' </summary>
    Private Sub frmDadesFiscals_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Name, Left, Top, Width, Height)
            pbConexió.Close()
            pbConexió.Dispose()
            If Not mAcceptat Then
                pbTriat = ""
                pbTriatDescripció = ""
                pbTriatDadesFiscals.Buidar()
            End If

        Catch ex As Exception
            MsgBox(Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmDadesFiscals_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Reset on every load so Activated sets the buttons once, and nothing counts as
            ' accepted until btnAcceptar runs.
            mPrimeraActivació = True
            mAcceptat = False
            ' Reads back the geometry that FormClosing stores under the form's Name.
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, 800, 800, pbXmax)
            Height = FormSettingHeight(Name, 600, 600, pbYmax)
            Text = Trad(Tag, Text)
            ' Captions are translated with each item's Tag as key, down to three menu levels;
            ' second-level items whose name starts with ToolStripSeparator are not searched for
            ' sub-items.
            For Each itm As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(itm.Tag) Then itm.Text = Trad(itm.Tag, itm.Text, True)
                If itm.HasDropDownItems Then
                    For Each subitm In itm.DropDownItems
                        If Not IsNothing(subitm.Tag) Then subitm.Text = Trad(subitm.Tag, subitm.Text, True)
                        If Strings.Left(subitm.Name, 18) <> "ToolStripSeparator" Then
                            If subitm.HasDropDownItems Then
                                For Each subitm2 As ToolStripMenuItem In subitm.DropDownItems
                                    If Not IsNothing(subitm2.Tag) Then subitm2.Text = Trad(subitm2.Tag, subitm2.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            ' Controls with a non-empty Tag are translated, and one level further inside
            ' containers whose name starts with "grp".
            For Each ctrl In Me.Controls
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text)
                If LCase(Strings.Left(ctrl.name, 3)) = "grp" Then
                    For Each ctrl2 In ctrl.Controls
                        If ctrl2.tag <> "" Then ctrl2.text = Trad(ctrl2.tag, ctrl2.text)
                    Next
                End If
            Next

            ' With the search box empty, the first fill loads every record.
            txtBusca.Text = ""
            zOmplirGrid()
            If mModeTria Then
                MenuStrip1.Visible = False
                ' In picker mode the caller passes the NIF to preselect in pbTriatNif; Find
                ' returns -1 when it is absent and the selection stays put. The variable is then
                ' emptied, so it only holds a NIF again once Accept sets it.
                mFilaGrid = pbTable.DefaultView.Find(pbTriatNif)
                If mFilaGrid >= 0 Then Me.dgv1.CurrentCell = dgv1.Item(0, mFilaGrid)
                pbTriatNif = ""
            End If
            With dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            End With
            ' Each configured column takes the next display position, so the blocks below give the
            ' on-screen order, starting from 0 with DadFisNif.
            Dim mOrden As Integer = -1
            With dgv1.Columns("DadFisNif")
                mOrden += 1
                .DisplayIndex = mOrden
                .Width = 100
                .HeaderText = Trad(121, "Nif", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("DadFisTipusId")
                mOrden += 1
                .DisplayIndex = mOrden
                .Width = 20
                .HeaderText = "tip. id."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With dgv1.Columns("DadFisNom")
                mOrden += 1
                .DisplayIndex = mOrden
                .Width = 180
                .HeaderText = Trad(3020.111, "Nom  /  Raó Social", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("DadFisCarrer")
                mOrden += 1
                .DisplayIndex = mOrden
                .Width = 150
                .HeaderText = Trad(3020.113, "Carrer", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("DadFisPoblació")
                mOrden += 1
                .DisplayIndex = mOrden
                .Width = 120
                .HeaderText = Trad(3020.114, "Població", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("DadFisCodiPostal")
                mOrden += 1
                .DisplayIndex = mOrden
                .Width = 45
                .HeaderText = Trad(3020.115, " Codi Postal", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("DadFisPaís")
                mOrden += 1
                .DisplayIndex = mOrden
                .Width = 35
                .HeaderText = Trad(9505, "País", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With dgv1.Columns("DadFisObservacions")
                mOrden += 1
                .DisplayIndex = mOrden
                .Width = 250
                .HeaderText = Trad(82, "Observacions", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("DadFisClave")
                mOrden += 1
                .DisplayIndex = mOrden
                .Width = 50
                .HeaderText = "Clave Ret.Irpf"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole data binding: query, new connection, filled table, key and sort,
    ''' generated update commands, then the navigator and grid bound through BS_DGV.
    ''' </summary>
    Private Sub zOmplirGrid()
        Try
            mSelect = "SELECT * FROM DadesFiscals"
            Dim mFiltre As String = ""
            ' OleDb parameters are positional, so the two AddWithValue calls below must follow the
            ' order of the two ? marks; their names are not used for matching. Example: typing gar
            ' gives %gar% for both, matching names or NIFs that contain gar.
            If txtBusca.Text <> "" Then
                mSelect &= " Where DadFisNom like ? " &
                           "   Or DadFisNif like ?"
                mFiltre = "%" & txtBusca.Text & "%"
            End If
            ' The previous connection is closed before the new one replaces it, so repeated
            ' refreshes leave only one connection open.
            If Not IsNothing(pbConexió) Then
                pbConexió.Close()
                pbConexió.Dispose()
            End If
            pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
            pbConexió.Open()
            pbAdapt = New OleDbDataAdapter(mSelect, pbConexió)
            If mFiltre <> "" Then
                pbAdapt.SelectCommand.Parameters.AddWithValue("@pNom", mFiltre)
                pbAdapt.SelectCommand.Parameters.AddWithValue("@pNif", mFiltre)
            End If
            pbTable = New DataTable
            pbAdapt.Fill(pbTable)
            ' The primary key lets Rows.Find work by NIF in the add, delete and scan actions, and
            ' the sort lets DefaultView.Find give the matching grid row.
            Dim pk(0) As DataColumn
            pk(0) = pbTable.Columns("DadFisNif")
            pbTable.PrimaryKey = pk
            pbTable.DefaultView.Sort = "DadFisNif"
            ' The builder derives INSERT, UPDATE and DELETE from the SELECT, so pbAdapt.Update can
            ' write rows added or deleted in pbTable back to the database.
            pbCommandBuilder = New OleDbCommandBuilder(pbAdapt)
            pbAdapt.UpdateCommand = pbCommandBuilder.GetUpdateCommand
            pbAdapt.InsertCommand = pbCommandBuilder.GetInsertCommand
            pbAdapt.DeleteCommand = pbCommandBuilder.GetDeleteCommand
            BS_DGV.DataSource = pbTable
            BS_DGV.Filter = ""
            With BN_DGV
                ' The navigator's add and delete buttons are hidden, so new and deleted records go
                ' only through the menu actions, which write to the database at once.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With
            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtBusca_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBusca.KeyPress
        ' Enter (13) applies the search. Focusing the grid first makes txtBusca lose focus,
        ' trimming the text before zOmplirGrid reads it. Moving to the first cell fails on an
        ' empty grid, which is why that error is ignored.
        If Asc(e.KeyChar) = 13 Then
            dgv1.Focus()
            Try
                dgv1.CurrentCell = dgv1.Item(0, 0)
            Catch ex As Exception
            End Try
            zOmplirGrid()
        End If
    End Sub

    Private Sub txtBusca_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtBusca.LostFocus
        ' Leading or trailing spaces would otherwise become part of the LIKE pattern.
        txtBusca.Text = Trim(txtBusca.Text)
    End Sub

    Private Sub btnRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles btnRefrescar.Click
        Try
            ' Moving to the first row can fail when the grid is empty; the error is ignored so the
            ' refresh still runs.
            dgv1.CurrentCell = dgv1.Item(0, 0)
        Catch ex As Exception
        End Try
        zOmplirGrid()
    End Sub

    Private Sub mnuEditarModificar_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub
    Private Sub dgv1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        ' Double-click means accept in picker mode and edit otherwise; btnAcceptar_Click ignores
        ' the arguments it is given.
        If mModeTria Then
            btnAcceptar_Click(Nothing, Nothing)
        Else
            xEditar()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every cell entered, including moves within the same row, and fills two read-only
    ''' detail boxes with the accounts and the extra data linked to the current row's NIF, reading
    ''' through the form's open connection.
    ''' </summary>
    Private Sub dgv1_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellEnter
        Try
            Dim Cad As String = ""
            Dim Nif As String = ""
            Dim dtb As New DataTable
            Dim dad As New OleDbDataAdapter

            txtDetallComptes.Text = ""
            txtDetallAux.Text = ""
            If Not IsNothing(dgv1.CurrentRow) Then
                Nif = Trim(dgv1.CurrentRow.Cells("DadFisNif").Value)
                If Nif <> "" Then
                    Cad = "SELECT * From Comptes Where ComNif = " & aSqlString(Nif) & " Order by ComCodi"
                    dad = New OleDbDataAdapter(Cad, pbConexió)
                    dtb = New DataTable
                    dad.Fill(dtb)
                    For Each prw As DataRow In dtb.Rows
                        ' Each account code is padded or cut to 11 characters so descriptions line
                        ' up: 430001 becomes 430001 followed by five spaces, then its description.
                        txtDetallComptes.Text += Strings.Left(prw("ComCodi") & Space(11), 11) & prw("ComDescripció") & fCR(1)
                    Next
                    Cad = "SELECT * From DadesAuxNif Where DAN_Nif = " & aSqlString(Nif) & " Order by DAN_Clau, DAN_Ordre"
                    dad = New OleDbDataAdapter(Cad, pbConexió)
                    dtb = New DataTable
                    dad.Fill(dtb)
                    txtDetallAux.Text = ""
                    For Each prw As DataRow In dtb.Rows
                        ' Each key is cut to 10 characters and right-aligned in a 10-character
                        ' field: TEL becomes seven spaces plus TEL, then ": " and the value.
                        txtDetallAux.Text += Strings.Right(Space(10) & Strings.Left(prw("DAN_Clau"), 10), 10) & ": " & prw("DAN_Valor") & fCR(1)
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        Try
            ' Appending "" turns DBNull into an empty string before comparing. Only a type id of
            ' 02 on a Spanish NIF of exactly 9 characters is tinted, a subset of the rows the mass
            ' update in mnuUtilitatsAssignarTipIdBlanc would blank.
            If dgv1.Columns(e.ColumnIndex).Name = "DadFisTipusId" Then
                If e.Value & "" = "02" And
                   dgv1.Rows(e.RowIndex).Cells("DadFisPaís").Value & "" = "ES" And
                   Len(dgv1.Rows(e.RowIndex).Cells("DadFisNif").Value & "") = 9 Then
                    e.CellStyle.BackColor = Color.PeachPuff
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from moving to the next row, so the editor opens
            ' on the row that was selected.
            e.SuppressKeyPress = True
            xEditar()
        End If
    End Sub

    ''' <summary>
    ''' Opens the modal record card for the current NIF, then rebuilds the table, because the card
    ''' saves on its own, and selects the same NIF again. It does nothing in picker mode or when no
    ''' row is current.
    ''' </summary>
    Private Sub xEditar()
        Dim mFitxa As frmDadesFiscalsFitxa
        Try
            If Not IsNothing(dgv1.CurrentRow) And Not mModeTria Then
                mTriaNif = dgv1.CurrentRow.Cells("DadFisNif").Value
                mFitxa = New frmDadesFiscalsFitxa
                With mFitxa
                    .mDadFisNif = mTriaNif
                    .ShowDialog()
                    .Dispose()
                End With
                zOmplirGrid()
                mFilaGrid = pbTable.DefaultView.Find(mTriaNif)
                If mFilaGrid >= 0 Then Me.dgv1.CurrentCell = dgv1.Item(0, mFilaGrid)
            End If

        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        Dim NouNif As New clsGwDadesFiscals
        Try
            ' EntraNifNou returns the NIF typed by the user, made uppercase here so it matches the
            ' key; an empty result means nothing is created.
            Dim dtcd As String = UCase(NouNif.EntraNifNou)
            If dtcd <> "" Then
                ' A NIF already in the table is only reported, and the code below selects and
                ' edits the existing record instead of creating a duplicate.
                pbRow = pbTable.Rows.Find(dtcd)
                If Not IsNothing(pbRow) Then
                    MsgBox(Trad("Ja existeix{ES}Ya existe"))
                    mFilaGrid = pbTable.DefaultView.Find(dtcd)
                Else
                    ' Only the key, a default country of ES and empty text fields are filled;
                    ' Update inserts the row at once and AcceptChanges marks it unchanged, and the
                    ' user then completes it in the editor opened below.
                    pbRow = pbTable.NewRow
                    With pbRow
                        .Item("DadFisNif") = dtcd
                        .Item("DadFisNom") = ""
                        .Item("DadFisCarrer") = ""
                        .Item("DadFisPoblació") = ""
                        .Item("DadFisCodiPostal") = ""
                        .Item("DadFisPaís") = "ES"
                        .Item("DadFisObservacions") = ""
                        .Item("DadFisClave") = ""
                    End With
                    pbTable.Rows.Add(pbRow)
                    pbAdapt.Update(pbTable)
                    pbTable.AcceptChanges()
                End If
                mFilaGrid = pbTable.DefaultView.Find(dtcd)
                If mFilaGrid >= 0 Then
                    Me.dgv1.CurrentCell = dgv1.Item(0, mFilaGrid)
                    xEditar()
                End If

            End If

        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar.Click
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                mTriaNif = dgv1.CurrentRow.Cells("DadFisNif").Value
                ' DefaultButton2 makes No the default answer; the message shows the NIF and name
                ' being deleted.
                If MsgBox(Trad("Segur que voleu eliminar aquest registre ?{ES}Seguro que desea eliminar este registro ?", "", True) & fCR(2) &
                          mTriaNif & fCR(1) & dgv1.CurrentRow.Cells("DadFisNom").Value & "", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    ' Delete only marks the row; Update sends the DELETE through the generated
                    ' command, and zOmplirGrid then reloads from the database.
                    pbRow = pbTable.Rows.Find(mTriaNif)
                    pbRow.Delete()
                    pbAdapt.Update(pbTable)
                    pbTable.AcceptChanges()
                    zOmplirGrid()
                End If

            End If

        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Walks every account that has a NIF and offers to create a fiscal record for each NIF not yet
    ''' in pbTable: Yes creates it from the account and opens the editor, No skips it, Cancel stops
    ''' the walk.
    ''' </summary>
    Private Sub mnuExplorarNifPlaDeComptes_Click(sender As Object, e As EventArgs) Handles mnuExplorarNifPlaDeComptes.Click
        Try
            ' A search would leave pbTable holding only matching records, and Rows.Find would then
            ' report existing NIFs as missing, so the full table is loaded first.
            If txtBusca.Text <> "" Then
                txtBusca.Text = ""
                zOmplirGrid()
            End If
            ' Concatenating '' turns a Null ComNif into an empty string, so accounts with a Null
            ' NIF or an empty one are both skipped.
            Dim cad As String = "Select ComCodi, ComDescripció, ComNif From Comptes Where ComNif & '' <> '' Order by ComNif"
            Dim dad As New OleDbDataAdapter
            Dim dtb As New DataTable
            dad = New OleDbDataAdapter(cad, pbConexió)
            dtb = New DataTable
            dad.Fill(dtb)
            Me.Cursor = Cursors.WaitCursor
            Dim dtr As DataRow
            For Each dtr In dtb.Rows
                ToolStripProcésEnCurs.Text = dtr("ComCodi") & "   " & dtr("ComNif")
                StatusStrip1.Refresh()
                ' xEditar rebuilds pbTable after each creation, so later accounts with the same
                ' NIF are found in the new table and are not offered again.
                pbRow = pbTable.Rows.Find(dtr("ComNif"))
                If IsNothing(pbRow) Then
                    Dim Res As Integer = MsgBox(dtr("ComNif") & fCR(1) & dtr("ComDescripció") & fCR(2) &
                    Trad(1023.111, "Aquest NIF no disposa de fitxa de dades d'identificació fiscal") & fCR(1) &
                    Trad(1023.112, "Voleu fer-la d'alta ?") & fCR(2), MsgBoxStyle.YesNoCancel)
                    Select Case Res
                        Case MsgBoxResult.Yes
                            pbRow = pbTable.NewRow
                            With pbRow
                                .Item("DadFisNif") = dtr("ComNif")
                                ' The account description becomes the record's name, with ""
                                ' turning a Null description into empty text.
                                .Item("DadFisNom") = dtr("ComDescripció") & ""
                                .Item("DadFisCarrer") = ""
                                .Item("DadFisPoblació") = ""
                                .Item("DadFisCodiPostal") = ""
                                .Item("DadFisPaís") = "ES"
                                .Item("DadFisObservacions") = ""
                                .Item("DadFisClave") = ""
                            End With
                            pbTable.Rows.Add(pbRow)
                            pbAdapt.Update(pbTable)
                            pbTable.AcceptChanges()
                            mFilaGrid = pbTable.DefaultView.Find(dtr("ComNif"))
                            If mFilaGrid >= 0 Then
                                Me.dgv1.CurrentCell = dgv1.Item(0, mFilaGrid)
                                xEditar()
                            End If
                        Case MsgBoxResult.Cancel

                            Exit For

                    End Select
                End If
            Next
            Me.Cursor = Cursors.Default
            dad.Dispose()
            dtb.Dispose()
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads DadesFiscals.rpt from the program's start-up folder, points every report table at the
    ''' current database path and password, passes language, company name and the sort order (NIF or
    ''' Nom), and shows the viewer without blocking this form.
    ''' </summary>
    Private Sub xLlistats(xOrdre As String)
        Dim mFrmCrVr As New frmCrViewer
        Dim tableLogonInfos As New TableLogOnInfos
        Dim tableLogonInfo As New TableLogOnInfo
        Dim ConnectionInfo As New ConnectionInfo
        Dim CrTables As Tables
        Dim CrTable As Table
        Try
            Me.Cursor = Cursors.WaitCursor
            mFrmCrVr.mCryRpt.Load(Application.StartupPath & "\DadesFiscals.rpt")
            With ConnectionInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            CrTables = mFrmCrVr.mCryRpt.Database.Tables
            For Each CrTable In CrTables
                tableLogonInfo = CrTable.LogOnInfo
                tableLogonInfo.ConnectionInfo = ConnectionInfo
                CrTable.ApplyLogOnInfo(tableLogonInfo)
            Next
            PasParamCR(mFrmCrVr.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(mFrmCrVr.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(mFrmCrVr.mCryRpt, "pOrdenació", xOrdre)
            With mFrmCrVr.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.DocumentMap
                .ReportSource = mFrmCrVr.mCryRpt
                .Refresh()
            End With
            With mFrmCrVr
                .Text = .Text & ":  " & Me.Text
                mFrmCrVr.Show()
            End With
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuLlistatsOrdenatPerNIF_Click(sender As Object, e As EventArgs) Handles mnuLlistatsOrdenatPerNIF.Click
        xLlistats("NIF")
    End Sub

    Private Sub mnuLlistatsOrdenatPerNom_Click(sender As Object, e As EventArgs) Handles mnuLlistatsOrdenatPerNom.Click
        xLlistats("Nom")
    End Sub


    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                ' mAcceptat must be set before Close, because FormClosing clears the shared
                ' results when it is False.
                mAcceptat = True
                pbTriatNif = dgv1.CurrentRow.Cells("DadFisNif").Value & ""
                pbTriatDescripció = dgv1.CurrentRow.Cells("DadFisNom").Value & ""
                ' Loads the full fiscal data for the chosen NIF into the shared object the caller
                ' reads after the picker closes.
                pbTriatDadesFiscals.Carregar(LaActual, pbTriatNif, Nothing)
                Me.Close()
            End If

        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Close leaves mAcceptat False, so FormClosing also empties the other shared pick results.
        pbTriatNif = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' After confirmation, blanks the identifier type of every Spanish record whose NIF is 9
    ''' characters long, using its own connection, reports the affected row count and reloads the
    ''' grid.
    ''' </summary>
    Private Sub mnuUtilitatsAssignarTipIdBlanc_Click(sender As Object, e As EventArgs) Handles mnuUtilitatsAssignarTipIdBlanc.Click
        Try
            Dim Cad As String = "Voleu assignar massivament el Tipus d'Identificador a en blanc per als NIF d'Espanya ?" &
                                "{ES}Desea asignar masivamente el Tipo de Identificador a en blanc para los NIF de España ?"
            Cad = Trad(Cad)
            If MsgBox(Cad, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Dim mCmd As OleDbCommand
                Dim mConnexió As OleDbConnection
                Dim cadena As String = "UPDATE DadesFiscals Set DadFisTipusId = ''" &
                                       " WHERE DadFisPaís = 'ES' And DadFisTipusId <> '' And Len(DadFisNif)=9"
                Dim Resultat As Long
                mConnexió = New OleDbConnection(LaActual.CadenaConnexió)
                mConnexió.Open()
                mCmd = New OleDbCommand(cadena, mConnexió)
                Resultat = mCmd.ExecuteNonQuery()
                MsgBox(Resultat & " " & Trad("Registres actualitzats{ES}registros actualizados"))
                mConnexió.Close()
                mConnexió.Dispose()
                zOmplirGrid()
            End If
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every fiscal record from another accounting database chosen by the user into the
    ''' current one, in three passes over the source rows ordered by NIF: delete the local record
    ''' with that NIF if there is one, create it from the source, then save it with Desar. The
    ''' source is read through a read-only connection, and DoEvents keeps the window repainting
    ''' during the long loops.
    ''' </summary>
    Private Sub mnuImportarDadesAltraComptabilitat_Click(sender As Object, e As EventArgs) Handles mnuImportarDadesAltraComptabilitat.Click
        Dim mNif As String = ""
        Dim mNomCompta As String
        ' zExplorar returns an empty string when the user cancels the file dialog or it fails,
        ' which ends the import here.
        mNomCompta = zExplorar(LaActual.Camí)
        If mNomCompta = "" Then
            Exit Sub
        End If
        Dim frase As String = Trad("Voleu iniciar el procés d'importació de la comptabilitat {ES} Desea iniciar el proceso de importación de la contabilidad ") & mNomCompta
        If MsgBox(frase, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim mAltra As New clsGwComptabilitat
        Dim mRow As DataRow
        Dim mCadena As String
        Dim mAdapt As OleDbDataAdapter
        Dim mTable As DataTable
        Dim mConAltre As OleDbConnection = Nothing
        Dim mConAquesta As OleDbConnection = Nothing
        ' Only set to DadesFiscals, so the error message below always names that phase, with the
        ' last NIF reached.
        Dim mFase As String = ""
        Dim mAltraDadesFiscals As New clsGwDadesFiscals
        Dim mEstaDadesFiscals As New clsGwDadesFiscals
        Try
            mAltra.Carregar(mNomCompta, True, False, True)
            mFase = "DadesFiscals"
            mConAltre = New OleDbConnection(mAltra.CadenaConnexióReadOnly)
            mConAltre.Open()
            mConAquesta = New OleDbConnection(LaActual.CadenaConnexió)
            mConAquesta.Open()
            mCadena = "SELECT * FROM DadesFiscals order BY DadFisNif"
            mAdapt = New OleDbDataAdapter(mCadena, mConAltre)
            mTable = New DataTable
            mAdapt.Fill(mTable)
            Dim mProgressio As Integer = 0
            Dim mProgress As Integer
            For Each mRow In mTable.Rows
                System.Windows.Forms.Application.DoEvents()
                mProgressio += 1
                ' Progress is scaled to 25 steps: with 40 source rows, row 10 gives Int(250 / 40)
                ' = 6, so the bar shows 6 blocks and 19 dots, cut to 25 characters.
                mProgress = Int((25 * mProgressio) / mTable.Rows.Count)
                mNif = mRow("DadFisNif")
                mAltraDadesFiscals.Carregar(mAltra, mNif, mConAltre)
                mEstaDadesFiscals.Carregar(LaActual, mNif, mConAquesta)
                ToolStripBarraProgrés.Visible = True
                ToolStripBarraProgrés.Text = Strings.Left(StrDup(mProgress, "█") & StrDup(25, "·"), 25)
                ToolStripProcésEnCurs.Text = Trad("Eliminant registre {ES}Eliminando registro ") & mNif
                StatusStrip1.Refresh()
                ' A non-empty DadFisNif after Carregar means the record exists locally, so only
                ' existing records are deleted before the create pass.
                If mEstaDadesFiscals.DadFisNif <> "" Then mEstaDadesFiscals.Eliminar(LaActual, mNif, mConAquesta)
            Next
            Dim mContador As Integer = 0
            For Each mRow In mTable.Rows
                System.Windows.Forms.Application.DoEvents()
                mContador += 1
                mProgress = Int((25 * mContador) / mTable.Rows.Count)
                mNif = mRow("DadFisNif")
                mAltraDadesFiscals.Carregar(mAltra, mNif, mConAltre)
                ToolStripBarraProgrés.Visible = True
                ToolStripBarraProgrés.Text = Strings.Left(StrDup(mProgress, "█") & StrDup(25, "·"), 25)
                ToolStripProcésEnCurs.Text = Trad("Creant registre {ES}Creando registro ") & mNif
                StatusStrip1.Refresh()
                mAltraDadesFiscals.Crear(LaActual, mConAquesta)
            Next
            ' The local connection is closed after the create pass; Desar in the last pass is
            ' given only LaActual, not this connection.
            mConAquesta.Close()
            mConAquesta.Dispose()
            mContador = 0
            For Each mRow In mTable.Rows
                System.Windows.Forms.Application.DoEvents()
                mContador += 1
                mProgress = Int((25 * mContador) / mTable.Rows.Count)
                mNif = mRow("DadFisNif")
                mAltraDadesFiscals.Carregar(mAltra, mNif, mConAltre)
                ToolStripBarraProgrés.Visible = True
                ToolStripBarraProgrés.Text = Strings.Left(StrDup(mProgress, "█") & StrDup(25, "·"), 25)
                ToolStripProcésEnCurs.Text = Trad("Actualitzant registre {ES}Actualizando registro ") & mNif
                StatusStrip1.Refresh()
                mAltraDadesFiscals.Desar(LaActual)
            Next
            ' With an empty source table the three loops do not run, so there is no division by a
            ' zero row count, and the grid is simply reloaded.
            mConAltre.Close()
            mConAltre.Dispose()
            mTable.Dispose()
            mAdapt.Dispose()
            zOmplirGrid()
            MsgBox(Trad(201, "Procés finalitzat"))
        Catch ex As Exception
            ' No transaction spans the passes, so an error leaves the deletions and creations
            ' already done in place; the handler shows the phase, NIF and both paths, then
            ' disposes the connections.
            MessageBox.Show("ERROR  _mnuImportarDadesAltraComptabilitat_Click" & fCR(1) & mFase & " del NIF " & mNif & fCR(1) & mNomCompta & fCR(2) & LaActual.Camí & fCR(2) & ex.Message)
            If Not IsNothing(mConAltre) Then mConAltre.Dispose()
            If Not IsNothing(mConAquesta) Then mConAquesta.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick an .mdb file, starting from the given path, or from the current company
    ''' folder when the path is empty; returns the chosen file name, or an empty string on cancel or
    ''' error.
    ''' </summary>
    Private Function zExplorar(xCamí As String) As String
        zExplorar = ""
        Try
            With OpenFileDialog1
                .FileName = xCamí
                .DefaultExt = "mdb"
                If xCamí = "" Then
                    .InitialDirectory = LaActual.CarpetaUbicació
                End If
                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    zExplorar = .FileName
                End If
            End With
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
End Class
