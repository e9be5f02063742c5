''' <summary>
''' Shows the donation records of the Donacions182 table in a read-only grid, joined to their
''' journal line, journal header, account and fiscal data, and lets the user edit one row, delete
''' one row or a selected block, refill the grid, and open the listing and renumbering dialogs. Load
''' restores the saved window geometry, replaces the captions through Trad, and makes sure the clave
''' table is filled before the first zOmplirGrid, because cell formatting looks codes up in it.
''' Every action that may change data ends by calling zOmplirGrid. That call rebuilds the table,
''' rebinds it, moves back to a given D182Id when one is passed, and then calls zConfiguraGrid to
''' lay out the columns. Closing unchecks the matching main-menu entry and saves the geometry for
''' the next Load.
''' </summary>
Public Class frmDonacions

    Dim mSelect As String
    Dim mGridAdapt As OleDb.OleDbDataAdapter
    Dim mGridTable As DataTable
    Dim mFormLoaded As Boolean
    Dim mFormClosing As Boolean
    Dim mTriaId As String
    Dim mDGV1_Fila As Integer
    Dim mDGV1_PrimeraColumnaVisible As Integer = 0

    ''' <summary>
    ''' Marks the form as closing, clears the check mark on mnuArxiusDonacions in pbfrmMenúGeneral,
    ''' and stores the current position and size under the form's Name, the same key that Load reads
    ''' back.
    ''' </summary>
    Private Sub frmDonacions_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            mFormClosing = True
            pbfrmMenúGeneral.mnuArxiusDonacions.Checked = False
            FormSettingsDesar(Name, Left, Top, Width, Height)
        Catch ex As Exception
            ' Errors are shown with the form name, the method name and the message, and are not
            ' rethrown, so the window stays open after a failure; every handler here follows this
            ' pattern.
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmDonacions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both flags are reset before the Try, so if any step below throws, mFormLoaded stays
        ' False.
        mFormLoaded = False
        mFormClosing = False
        Try

            ' Each geometry value is read under the form name with a fallback and two limits: Top
            ' and Left use 10, then 0 and three quarters of pbYmax or pbXmax, while Width and
            ' Height use the designer size, then MinimumSize and pbXmax or pbYmax.
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, Size.Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Name, Size.Height, MinimumSize.Height, pbYmax)

            ' Each tagged caption is replaced by Trad's result for its Tag and current text; the
            ' menu walk covers three levels: top items, their drop-down items, and one level below
            ' those.
            Text = Trad(Tag, Text, True)
            For Each x As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(x.Tag) Then x.Text = Trad(x.Tag, x.Text, True)
                If x.HasDropDownItems Then
                    ' Declared as Object so the loop can also take separators, which are not
                    ' ToolStripMenuItem, and reach their members by late binding.
                    For Each xSubMenu As Object In x.DropDownItems
                        If Not IsNothing(xSubMenu.Tag) Then xSubMenu.Text = Trad(xSubMenu.Tag, xSubMenu.Text, True)
                        ' Items whose name begins with the 18-character prefix ToolStripSeparator
                        ' are skipped before HasDropDownItems is asked, because a separator has no
                        ' such member and the late-bound call would throw; this depends on the
                        ' separator keeping its designer name.
                        If Strings.Left(xSubMenu.Name, 18) <> "ToolStripSeparator" Then
                            If xSubMenu.HasDropDownItems Then
                                For Each xSubMenuItem As ToolStripMenuItem In xSubMenu.DropDownItems
                                    If Not IsNothing(xSubMenuItem.Tag) Then xSubMenuItem.Text = Trad(xSubMenuItem.Tag, xSubMenuItem.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            ' Tagged form controls are translated with False as the third argument; controls whose
            ' name starts with "grp", in any case, also have their direct children translated, one
            ' level deep only.
            For Each xControl As Object In Controls
                If xControl.tag <> "" Then xControl.text = Trad(xControl.tag, xControl.text, False)
                If LCase(Strings.Left(xControl.name, 3)) = "grp" Then
                    For Each xControl1 As Object In xControl.Controls
                        If xControl1.tag <> "" Then xControl1.text = Trad(xControl1.tag, xControl1.text, False)
                    Next
                End If
            Next

            ' The clave table is read only when it is empty, so it is loaded once and shared; it
            ' must be filled before the grid paints, because dgv1_CellFormatting checks each
            ' D182Clave against it.
            If GwMissatges.TaulaClavesDona182.Rows.Count = 0 Then GwMissatges.LlegirClavesDona182()

            zOmplirGrid("D182Número")

            mFormLoaded = True
        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for each cell as it is painted and colours it by its column name; it does not change
    ''' the stored values.
    ''' </summary>
    Private Sub dgv1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        Try
            Dim xColName As String
            xColName = dgv1.Columns(e.ColumnIndex).Name
            Select Case xColName
                Case "xAssentament"
                    ' xAssentament is built in the query as AscNúmero & '.' & AsdLínia; when a
                    ' donation has no linked journal line both parts are Null, the Access &
                    ' operator joins them as empty text, and the cell holds only "." and turns
                    ' red.
                    If e.Value = "." Then e.CellStyle.BackColor = Color.Red
                Case "D182Número", "AscData"
                    ' The lock date is checked only when it is not pbDataBuida; with a lock on
                    ' 31/12 a row dated 15/12 shows its number and date in grey, while a row with
                    ' a Null date keeps its normal colour.
                    If LaActual.DataBloqueig <> pbDataBuida Then
                        If Not IsDBNull(dgv1.Rows(e.RowIndex).Cells("AscData").Value) AndAlso dgv1.Rows(e.RowIndex).Cells("AscData").Value <= LaActual.DataBloqueig Then
                            e.CellStyle.BackColor = Color.LightGray
                        End If
                    End If
                Case "AsdImport"
                    ' NullToZero lets an empty amount compare as 0, so only amounts below zero get
                    ' red text.
                    If NullToZero(e.Value) < 0 Then
                        e.CellStyle.ForeColor = Color.Red
                    End If
                Case "D182Clave"
                    ' The code is looked up by primary key with Rows.Find; a code missing from the
                    ' table, or empty, paints the cell red.
                    If IsNothing(GwMissatges.TaulaClavesDona182.Rows.Find(e.Value)) Or e.Value = "" Then e.CellStyle.BackColor = Color.Red
            End Select
        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_DoubleClick(sender As Object, e As EventArgs) Handles dgv1.DoubleClick
        xEditar()
    End Sub

    Private Sub dgv1_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Marking the key handled stops the grid's own Enter behaviour of moving to the next
            ' row, so Enter opens the current row just as a double-click does.
            e.Handled = True
            xEditar()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current row after confirmation; Eliminar gets Nothing as its connection
    ''' argument, unlike the block delete, which passes its own open one.
    ''' </summary>
    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar1.Click
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim xClsDona As New clsGWDonació
                Dim xId As Long = dgv1.CurrentRow.Cells("D182Id").Value
                ' A Null detail-line id is passed on as 0.
                Dim xIdLnFra As Long = If(IsDBNull(dgv1.CurrentRow.Cells("D182AsdIdDet").Value), 0, dgv1.CurrentRow.Cells("D182AsdIdDet").Value)
                Dim xData As Date = If(IsDBNull(dgv1.CurrentRow.Cells("AscData").Value), Nothing, dgv1.CurrentRow.Cells("AscData").Value)
                If MsgBox(Trad(21.005, "Segur que voleu esborrar aquesta línia ?", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    xClsDona.Eliminar(LaActual, xId, xIdLnFra, Nothing)
                    ' The deleted row's id no longer matches any row, so after the refill the grid
                    ' stays at its default position.
                    zOmplirGrid("D182Número", xId)
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarEliminarGrup_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminarGrup.Click
        Try
            If dgv1.Rows.Count = 0 Then Exit Sub
            ' SelectedRows only counts rows selected as whole rows, so a selection of single cells
            ' also stops here with the message.
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False))
                Exit Sub
            End If
            Dim xClsDona As New clsGWDonació
            Dim xId As Long
            Dim xIdLnFra As Long
            Dim xData As Date
            Cursor = Cursors.WaitCursor
            For Each xRow As DataGridViewRow In dgv1.SelectedRows
                xId = xRow.Cells("D182Id").Value
                xIdLnFra = If(IsDBNull(xRow.Cells("D182AsdIdDet").Value), 0, xRow.Cells("D182AsdIdDet").Value)
                xData = If(IsDBNull(xRow.Cells("AscData").Value), Nothing, xRow.Cells("AscData").Value)
            Next
            ' The message text itself is the Trad key, with an empty default, and every "#" in the
            ' result is replaced by the count, so three selected rows read "les 3 línies".
            Dim xTexte As String = "Segur que voleu esborrar les # línies seleccionades ?{ES}Seguro que desea eliminar las # lineas seleccionadas ?"
            xTexte = Replace(Trad(xTexte, "", False), "#", dgv1.SelectedRows.Count)
            Cursor = Cursors.Default
            ' DefaultButton2 makes No the default, so pressing Enter in the box does not delete.
            If MsgBox(xTexte, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Cursor = Cursors.WaitCursor
                ' One connection is opened for the whole block and passed to each Eliminar call;
                ' the Finally closes it and restores the cursor even when a delete throws, and the
                ' exception then goes to the outer Catch, so the refill below is skipped.
                Dim xConnexió As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                xConnexió.Open()
                Try
                    ' The grid is not rebound until the loop ends, so SelectedRows still lists the
                    ' rows chosen before the confirmation.
                    For Each xRow As DataGridViewRow In dgv1.SelectedRows
                        xId = xRow.Cells("D182Id").Value
                        xIdLnFra = xRow.Cells("D182AsdIdDet").Value
                        xClsDona.Eliminar(LaActual, xId, xIdLnFra, xConnexió)
                    Next
                Finally
                    xConnexió.Close()
                    xConnexió.Dispose()
                    Cursor = Cursors.Default
                End Try
                zOmplirGrid("D182Número")
            End If
        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub

    Private Sub mnuLlistats_Click(sender As Object, e As EventArgs) Handles mnuLlistats.Click
        Dim xFrm As New frmDonacionsLlistat
        xFrm.ShowDialog()
        xFrm.Dispose()
    End Sub

    Private Sub mnuRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        Dim xId As Long = 0
        If Not IsNothing(dgv1.CurrentRow) Then xId = dgv1.CurrentRow.Cells("D182Id").Value
        zOmplirGrid("D182Número", xId)
    End Sub

    ''' <summary>
    ''' Passes the lowest and highest D182Número to the renumbering dialog, taken from the selected
    ''' rows or from every row when none is selected; for selected numbers 7, 3 and 12 it passes mA
    ''' = 3 and mZ = 12.
    ''' </summary>
    Private Sub mnuEditarOrdenar_Click(sender As Object, e As EventArgs) Handles mnuEditarOrdenar.Click
        Try
            If dgv1.Rows.Count = 0 Then Exit Sub
            Dim mA As Long = 0
            Dim mZ As Long = 0
            Dim mPrimer As Boolean = True
            If dgv1.SelectedRows.Count > 0 Then
                For Each xRow As DataGridViewRow In dgv1.SelectedRows
                    ' The first row seeds both bounds, so no sentinel value is needed for Min and
                    ' Max.
                    If mPrimer Then
                        mPrimer = False
                        mA = xRow.Cells("D182Número").Value
                        mZ = xRow.Cells("D182Número").Value
                    Else
                        mA = Math.Min(mA, xRow.Cells("D182Número").Value)
                        mZ = Math.Max(mZ, xRow.Cells("D182Número").Value)
                    End If
                Next
            Else
                For Each xRow As DataGridViewRow In dgv1.Rows
                    If mPrimer Then
                        mPrimer = False
                        mA = xRow.Cells("D182Número").Value
                        mZ = xRow.Cells("D182Número").Value
                    Else
                        mA = Math.Min(mA, xRow.Cells("D182Número").Value)
                        mZ = Math.Max(mZ, xRow.Cells("D182Número").Value)
                    End If
                Next
            End If
            Dim xFrm As New frmDonacionsOrdenar
            With xFrm
                .mA = mA
                .mZ = mZ
                .ShowDialog()
                .Dispose()
            End With
            ' The grid is refilled after the dialog closes, whatever happened inside it.
            zOmplirGrid("D182Número")
        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the current row's D182Id, then refills and moves back to that same
    ''' id; it does nothing when there is no current row.
    ''' </summary>
    Private Sub xEditar()
        If Not IsNothing(dgv1.CurrentRow) Then
            Dim xFrm As New frmDonacióEdit
            Dim xId As Long = dgv1.CurrentRow.Cells("D182Id").Value
            With xFrm
                .mD182Id = xId
                .ShowDialog()
                .Dispose()
            End With
            zOmplirGrid("D182Número", xId)
        End If
    End Sub

    ''' <summary>
    ''' Runs after every fill, because the grid's columns are built from the newly bound table, so
    ''' their width, header and order are applied again each time.
    ''' </summary>
    Private Sub zConfiguraGrid()
        Try
            With dgv1
                'la vista
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            ' xOrdre counts the display positions given so far; the 14 named columns take 0 to 13,
            ' and setting each DisplayIndex pushes the other columns behind them.
            Dim xOrdre As Integer = 0

            ' Columns("name") returns Nothing for a column the query lacks; the first property set
            ' on it would then throw, and the rest of the layout would be skipped by the Catch.
            With dgv1.Columns("D182Número")
                .Width = 50
                .HeaderText = Trad(7.001, "Número", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("AscData")
                .Width = 68
                .HeaderText = Trad(08, "Data", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("D182Nif")
                .Width = 80
                .HeaderText = Trad(121, "Nif", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("D182Nom")
                .Width = 175
                .HeaderText = Trad(29, "Nom", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("D182NaturalesaDelDeclarat")
                .Width = 30
                .HeaderText = "Nat"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("D182Clave")
                .Width = 30
                .HeaderText = "Cl"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("D182Província")
                .Width = 30
                .HeaderText = "Prov."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("AsdImport")
                .Width = 70
                .HeaderText = Trad(11, "Import", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' With this format an amount of 1234.5 shows as 1,234.50, using the current
                ' culture's separators.
                .DefaultCellStyle.Format = "#,0.00"
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("AscDiari")
                .Width = 35
                .HeaderText = Trad(51, "diari", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("xAssentament")
                .Width = 55
                .HeaderText = Trad(18.001, "Assent.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("AsdCompte")
                .Width = 65
                .HeaderText = Trad(09, "Compte", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("D182EnEspècie")
                .Width = 35
                .HeaderText = "espec."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("D182Observacions")
                .Width = 175
                .HeaderText = Trad(82, "Observaciones", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            With dgv1.Columns("D182Id")
                .Width = 45
                .HeaderText = "Id"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = xOrdre : xOrdre += 1
            End With

            ' After the loop xOrdre is 14, so every column not named above sits at index 14 or
            ' later and is hidden.
            For Each xCol As DataGridViewColumn In dgv1.Columns
                If xCol.DisplayIndex >= xOrdre Then xCol.Visible = False
            Next

        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' xOrdre is pasted as the text of the ORDER BY clause, so it must be a valid column
    ''' expression; callers pass "D182Número". A nonzero xId picks the row to make current after the
    ''' refill.
    ''' </summary>
    Private Sub zOmplirGrid(xOrdre As String, Optional xId As Long = 0)
        Try
            ' Donacions182 is the base table: the left joins keep donations without a journal
            ' line, account or fiscal record, and the outer RIGHT JOIN keeps them even when no
            ' AssentCap header matches.
            mSelect = "SELECT Donacions182.*, AssentDet.*, AssentCap.*, DadesFiscals.DadFisNif, DadesFiscals.DadFisNom, AscNúmero & '.' & AsdLínia as xAssentament FROM (AssentCap RIGHT JOIN ((Donacions182 LEFT JOIN AssentDet ON Donacions182.D182AsdIdDet = AssentDet.AsdIdDet) LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi) ON AssentCap.AscIdCap = AssentDet.AsdIdCap) LEFT JOIN DadesFiscals ON Donacions182.D182Nif = DadesFiscals.DadFisNif Order by " & xOrdre

            Dim xCnn As New OleDb.OleDbConnection
            ' The grid uses the read-only connection string; deletes in the handlers above go
            ' through CadenaConnexió instead.
            xCnn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            xCnn.Open()

            mGridAdapt = New OleDb.OleDbDataAdapter(mSelect, xCnn)
            mGridTable = New DataTable

            ' The connection is already open, so Fill leaves it open, and it is closed below once
            ' the row search is done.
            mGridAdapt.Fill(mGridTable)
            ' The BindingSource shows the table through its DefaultView, so this sort sets the
            ' order seen in the grid even if xOrdre differs.
            mGridTable.DefaultView.Sort = "D182Número"

            BS_DGV.DataSource = mGridTable
            dgv1.DataSource = BS_DGV
            BS_DGV.Filter = ""

            With BN_DGV
                ' The navigator's add and delete buttons are hidden, so rows are only removed
                ' through the menu commands.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            ' Setting CurrentCell on the matching row selects it and scrolls it into view; with
            ' xId = 0 the search is skipped.
            If xId <> 0 Then
                For Each x As DataGridViewRow In dgv1.Rows
                    If x.Cells("D182Id").Value = xId Then
                        dgv1.CurrentCell = x.Cells("D182Número")
                    End If
                Next
            End If

            xCnn.Close()
            xCnn.Dispose()

            zConfiguraGrid()

        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

End Class
