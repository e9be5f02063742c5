''' <summary>
''' Shows payable due items in a grid that the user narrows by due date, account prefix, bank,
''' situation and payment form, and from which records are created, edited, deleted, split, grouped,
''' paid or handed back to the caller. Load restores geometry, translates captions and fills the
''' payment-form combo. Shown fills the other two combos, loads the linked entry line when
''' mVenPagAsdIdDet is non-zero, runs the first query and only then sets mFormLoaded, so filter
''' handlers stay quiet until the form is ready. Nearly every filter change or editing action ends
''' in zOmplirGrid, which rebuilds the query and reselects the row whose id is in mTriaId. Accept
''' copies the VenPagId of each selected row into pbTriats, while Cancel leaves pbTriats empty.
''' </summary>
Public Class frmVencimPaga

    ''' <summary>
    ''' When non-zero, the grid shows only due items linked to this entry-line id, and new items
    ''' take their account from that entry line instead of from txtCodi.
    ''' </summary>
    Public mVenPagAsdIdDet As Long = 0
    ''' <summary>
    ''' Loaded in Me_Shown only when mVenPagAsdIdDet is non-zero; it supplies the link label text
    ''' and the account for new records.
    ''' </summary>
    Private mClsAssentDet As clsGwAssentDet = New clsGwAssentDet

    ''' <summary>
    ''' Holds the grid SELECT first and then the SUM query, both built from the same WHERE text.
    ''' </summary>
    Private mSelect As String
    Private mGridAdapt As System.Data.OleDb.OleDbDataAdapter
    Private mGridTable As DataTable
    ''' <summary>
    ''' Replaced by a new read-only connection on every zOmplirGrid call, and closed and disposed
    ''' when the form closes.
    ''' </summary>
    Private mConn As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Stays False until the first grid fill in Me_Shown, so combo events raised while the combos
    ''' are being populated do not run queries.
    ''' </summary>
    Private mFormLoaded As Boolean
    ''' <summary>
    ''' Set first thing on closing so the LostFocus handlers, which fire as focus leaves during
    ''' close, skip their re-query.
    ''' </summary>
    Private mFormClosing As Boolean
    ''' <summary>
    ''' Id of the row to reselect after a refresh; zOmplirGrid looks it up in the sorted view.
    ''' </summary>
    Private mTriaId As String

    ''' <summary>
    ''' Index that DefaultView.Find returns for mTriaId; -1 when the id is no longer in the result.
    ''' </summary>
    Private mDGV1_Fila As Integer
    Private mDGV1_PrimeraColumnaVisible As Integer = 0

#Region "Form"

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Must come before anything that moves focus, otherwise txtCodi or txtVenciment
            ' LostFocus would query a connection that is being torn down.
            mFormClosing = True
            ' Saves position and size under the form name, which is what
            ' FormSettingTop/Left/Width/Height read back on the next load.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            ' A State other than zero means the connection is not Closed, so only an open
            ' connection gets closed before it is disposed.
            If mConn.State <> 0 Then mConn.Close()
            mConn.Dispose()
        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        mFormLoaded = False
        mFormClosing = False
        Try
            ' Restores geometry saved under the form name; the numeric arguments passed for top
            ' and left are capped at three quarters of pbYmax and pbXmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 400, pbYmax)

            ' Captions are translated through Trad using the Tag as the key and the current text
            ' as the fallback.
            Me.Text = Trad(Me.Tag, Me.Text, True)

            ' Walks menus three levels deep; items without a Tag keep their designer text.
            For Each mnuItem As System.Windows.Forms.ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(mnuItem.Tag) Then mnuItem.Text = Trad(mnuItem.Tag, mnuItem.Text, True)
                If mnuItem.HasDropDownItems Then
                    For Each ToolMnuItem In mnuItem.DropDownItems
                        If Not IsNothing(ToolMnuItem.Tag) Then ToolMnuItem.Text = Trad(ToolMnuItem.Tag, ToolMnuItem.Text, True)
                        ' Separators are recognised by their designer name prefix and skipped,
                        ' because a ToolStripSeparator has no HasDropDownItems to query.
                        If Not Strings.Left(ToolMnuItem.Name, 18) = "ToolStripSeparator" Then
                            If ToolMnuItem.HasDropDownItems Then
                                For Each mnu4 As System.Windows.Forms.ToolStripMenuItem In ToolMnuItem.DropDownItems
                                    If Not IsNothing(mnu4.Tag) Then mnu4.Text = Trad(mnu4.Tag, mnu4.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            ' Controls are late bound here; any control with a non-empty Tag is translated, and
            ' controls named with a "grp" prefix have their direct children translated too, one
            ' level only.
            For Each x In Me.Controls
                If x.tag <> "" Then x.text = Trad(x.tag, x.text, False)
                If LCase(Strings.Left(x.name, 3)) = "grp" Then
                    For Each xx In x.Controls
                        If xx.tag <> "" Then xx.text = Trad(xx.tag, xx.text, False)
                    Next
                End If
            Next

            ' Omplir combo Formes pagament
            comboForPag.Items.Clear()
            ' Item 0 is always the "all" entry; zOmplirGrid skips the payment-form filter whenever
            ' the combo text equals Items(0).
            comboForPag.Items.Add(Trad("  Totes{ES}   Todas", "", False))
            ' If LaActual has no payment forms, the combo holds only the "all" entry.
            Dim xForPags() = LaActual.ccEfectesForPags
            If Not xForPags Is Nothing Then
                For i = 0 To xForPags.Count - 1
                    comboForPag.Items.Add(xForPags(i))
                Next
            End If
            comboForPag.Text = comboForPag.Items(0)

        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Starts with no date filter, so the first query is not restricted by due date.
            txtVenciment.Text = ""
            ' With no account typed, the label shows the translated placeholder instead of an
            ' account name.
            If txtCodi.Text = "" Then lblCompteDescripció.Text = Trad(113, "", True)

            zOmplirComboBancs()

            ' Unlinked mode defaults the situation filter to the blank entry, which means pending
            ' items only; linked mode defaults to the "all" text so every item of that entry line
            ' is shown.
            If mVenPagAsdIdDet = 0 Then
                zOmplirComboSituacions()
                lblVincleAssent.Visible = False
                lblVincleAssent2.Visible = False
            Else
                zOmplirComboSituacions(Trad(113.001, "Totes", False))
                ' A separate read-only connection is opened just for loading the entry line and is
                ' closed straight after.
                mConn = New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
                mConn.Open()
                lblVincleAssent.Visible = True
                With mClsAssentDet
                    .Carregar(mVenPagAsdIdDet, mConn)
                    ' The label shows the journal, the entry number and line joined with a dot,
                    ' and the entry date.
                    lblVincleAssent2.Text = .clsAssentCap.AscDiari & "  " & .clsAssentCap.AscNúmero & "." & .AsdLínia & "   " & .clsAssentCap.AscData
                End With
                lblVincleAssent2.Visible = True
                mConn.Close()
            End If

            ' The first fill runs before mFormLoaded is set, so this is the only query raised
            ' while the form opens.
            zOmplirGrid()
            mFormLoaded = True
        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Botons barra superior"
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Try
            ' pbTriats receives one VenPagId per selected row, in SelectedRows order; with no
            ' selection the dialog stays open and explains how to select rows.
            If dgv1.SelectedRows.Count > 0 Then
                pbTriats.Clear()
                For Each row As DataGridViewRow In dgv1.SelectedRows
                    pbTriats.Add(row.Cells("VenPagId").Value)
                Next
                Me.Close()
            Else
                Dim sTxt As String = "Seleccioneu els efectes prement el requadre a l'esquerra de cada línia.{ES}Seleccione los efectos pulsando el recuadro a la izquierda de cada linea."
                MsgBox(Trad(sTxt, "", False))
            End If

        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' An empty pbTriats after closing is how a cancel is told apart from an accept.
        pbTriats.Clear()
        Me.Close()
    End Sub
#End Region

#Region "Botons del requadre de filtre"

    Private Sub btnCalendar_Click(sender As Object, e As EventArgs) Handles btnCalendar.Click
        zTriaVenciment()
    End Sub

    Private Sub btnTriaCompte_Click(sender As Object, e As EventArgs) Handles btnTriaCompte.Click
        zTriaCompte()
    End Sub

    Private Sub comboBanc_SelectedValueChanged(sender As Object, e As EventArgs) Handles comboBanc.SelectedValueChanged
        If mFormLoaded Then
            ' The current row id is captured before the refresh replaces the DataTable, so the
            ' same record stays current when it still passes the new filter.
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

    ''' <summary>
    ''' TextChanged also covers text typed into the combo, not only picks from the list, so free
    ''' text is used as the filter value too.
    ''' </summary>
    Private Sub comboBanc_TextChanged(sender As Object, e As EventArgs) Handles comboBanc.TextChanged
        If mFormLoaded Then
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

    Private Sub comboSituació_SelectedValueChanged(sender As Object, e As EventArgs) Handles comboSituació.SelectedValueChanged
        If mFormLoaded Then
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

    Private Sub comboSituació_TextChanged(sender As Object, e As EventArgs) Handles comboSituació.TextChanged
        If mFormLoaded Then
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

#End Region

#Region "Grid"

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        xModificar()
    End Sub

    Private Sub dgv1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        ' Null cells keep the default style, and the comparisons below run only on real values.
        If Not IsDBNull(e.Value) Then
            Select Case dgv1.Columns(e.ColumnIndex).Name
                Case "VenPagVenciment"
                    ' Highlights overdue pending items: a due date before today with a blank or
                    ' null situation turns light coral, while the same date with situation "PG"
                    ' stays plain.
                    If e.Value < Today And Trim(dgv1.Rows(e.RowIndex).Cells("VenPagSituació").Value & "") = "" Then e.CellStyle.BackColor = Color.LightCoral

                Case "VenPagImport"
                    ' Negative amounts are shown in red.
                    If e.Value < 0 Then e.CellStyle.ForeColor = Color.Red

                Case "VenPagImportDivisa"
                    If e.Value < 0 Then e.CellStyle.ForeColor = Color.Red
                    ' A zero foreign amount is painted in its own background colour, so it is
                    ' hidden visually without being removed.
                    If e.Value = 0 Then e.CellStyle.ForeColor = e.CellStyle.BackColor

            End Select
        End If
    End Sub

    Private Sub dgv1_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' The key is suppressed so Enter does not move the grid to the next row before the
                ' current one is opened.
                e.SuppressKeyPress = True
                xModificar()

            Case Keys.Delete
                ' Delete goes through xEliminar, which deletes only the current row and asks for
                ' confirmation first.
                e.SuppressKeyPress = True
                xEliminar()

        End Select
    End Sub

#End Region

#Region "Botons de la barra de navegació i del grid de Comptes"

    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        Dim Cls As New clsGwVencimPaga
        Try
            With Cls
                ' Buidar clears the object; CrearNouRegistre is expected to return the new id, and
                ' a zero id stops the whole creation.
                .Buidar()
                .VenPagId = .CrearNouRegistre(LaActual)

                If .VenPagId <> 0 Then
                    .VenPagData = Today
                    .VenPagVenciment = Today
                    .VenPagDataSituació = Today
                    ' An unlinked new item takes the account typed in the filter box, which may be
                    ' empty; a linked one takes the account of the linked entry line.
                    .VenPagProveidor = IIf(mVenPagAsdIdDet = 0, txtCodi.Text, mClsAssentDet.AsdCompte)
                    .VenPagAsdIdDet = mVenPagAsdIdDet
                    .Desar(LaActual)
                    mTriaId = .VenPagId
                    ' The list is reloaded so the new record can become the current row; the
                    ' editor opens only if it was found.
                    zOmplirGrid(mTriaId)

                    If Not IsNothing(dgv1.CurrentRow) Then
                        ' Column 0 is VenPagId because the query selects Vencimpaga.* first. If
                        ' the active filters hide the new record, the editor is not opened, but
                        ' the record stays saved.
                        If dgv1.CurrentRow.Cells(0).Value = mTriaId Then
                            xModificar()
                            ' Combos are rebuilt keeping their current text before a final
                            ' refresh, so the edit shows up while the filters stay the same.
                            zOmplirComboBancs(comboBanc.Text)
                            zOmplirComboSituacions(comboSituació.Text)
                            zOmplirGrid(mTriaId)
                        End If
                    End If
                End If
            End With

        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar.Click
        xEliminar()
    End Sub

    Private Sub mnuEditarEliminarGrup_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminarGrup.Click
        Dim xClV As clsGwVencimPaga
        Dim xId As Long
        Dim xMsg As String
        Dim xConn As System.Data.OleDb.OleDbConnection

        Try
            ' An empty grid exits silently; rows present but none selected gets a message instead.
            If dgv1.Rows.Count = 0 Then Exit Sub
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            xClV = New clsGwVencimPaga

            xMsg = "Segur que voleu esborrar les # línies seleccionades ?{ES}Seguro que desea eliminar las # lineas seleccionadas ?"
            ' The "#" placeholder in the translated text is replaced by the number of selected
            ' rows.
            xMsg = Replace(Trad(xMsg, "", False), "#", dgv1.SelectedRows.Count)

            If MsgBox(xMsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

                ' One writable connection is shared by every delete in the loop and closed once
                ' the loop ends.
                xConn = New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexió)
                xConn.Open()

                For Each row As DataGridViewRow In dgv1.SelectedRows
                    xId = row.Cells("VenPagId").Value
                    xClV.Eliminar(LaActual, xId, xConn)
                Next

                xConn.Close()
                xConn.Dispose()

                Me.Cursor = Cursors.Default
                ' Refreshes without setting mTriaId, so the old id is usually gone and selection
                ' falls back to the first row.
                zOmplirGrid()
            End If

        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        xModificar()
    End Sub

    Private Sub mnuImportació_Click(sender As Object, e As EventArgs) Handles mnuImportació.Click
        Dim XCls As New frmVencimPagaImportar
        With XCls
            .ShowDialog()
            .Dispose()
        End With
        XCls = Nothing
        ' Reloads after the import dialog closes, whatever the dialog did.
        zOmplirGrid()
    End Sub

    Private Sub mnuLlistats_Click(sender As Object, e As EventArgs) Handles mnuLlistats.Click
        Dim XCls As New frmVencimPagaLlistat
        With XCls
            ' The listing form is started with the same account filter and description shown here.
            .txtCodi.Text = txtCodi.Text
            .lblCompteDescripció.Text = lblCompteDescripció.Text
            .ShowDialog()
            .Dispose()
        End With
        XCls = Nothing
    End Sub

    Private Sub mnuRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        Try
            ' mTriaId is reset so that, with no current row, the old id cannot be reused.
            mTriaId = 0
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
            zOmplirGrid(mTriaId)

        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    Private Sub txtVenciment_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVenciment.KeyDown
        If e.KeyValue = Keys.F1 Then zTriaVenciment()
    End Sub

    Private Sub txtVenciment_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVenciment.KeyPress
        Tabula(e.KeyChar)
    End Sub

    Private Sub txtVenciment_LostFocus(sender As Object, e As EventArgs) Handles txtVenciment.LostFocus
        ' Skipped while closing so no query runs against a connection being disposed.
        If mFormClosing Then Exit Sub
        txtVenciment.Text = Trim(txtVenciment.Text)
        mTriaId = 0

        ' A non-empty entry is normalised by ComprovarDates; zOmplirGrid later converts this text
        ' with CDate.
        If txtVenciment.Text <> "" Then txtVenciment.Text = ComprovarDates(txtVenciment, False)
        If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
        zOmplirGrid(mTriaId)
    End Sub

    Private Sub txtCodi_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodi.KeyDown
        If e.KeyValue = Keys.F1 Then zTriaCompte()
    End Sub

    Private Sub txtCodi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodi.KeyPress
        Tabula(e.KeyChar)
    End Sub

    Private Sub txtCodi_LostFocus(sender As Object, e As EventArgs) Handles txtCodi.LostFocus
        Dim XCompte As clsGwCompte
        If mFormClosing Then Exit Sub
        With txtCodi
            .Text = Trim(.Text)
            ' An empty code restores the translated placeholder; otherwise the account is loaded
            ' and its description shown, with no check that it exists.
            If .Text = "" Then
                lblCompteDescripció.Text = Trad(lblCompteDescripció.Tag, "", True)
            Else
                XCompte = New clsGwCompte
                XCompte.Carregar(LaActual, .Text, Nothing)
                lblCompteDescripció.Text = XCompte.ComDescripció
            End If
        End With
        ' Keeps the current record selected after the account filter changes, if it still
        ' qualifies.
        mTriaId = 0
        If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
        zOmplirGrid(mTriaId)
    End Sub

    Private Sub xEliminar()
        Try
            If Not IsNothing(dgv1.CurrentRow) Then

                Dim xClV As New clsGwVencimPaga
                Dim xMsg As String
                With xClV
                    ' The record is reloaded from the database so the confirmation shows stored
                    ' values; only the account name is taken from the grid row.
                    .Carregar(LaActual, dgv1.CurrentRow.Cells("VenPagId").Value)

                    xMsg = Trad("Segur que voleu eliminar aquest registre ?{ES}Seguro que desea eliminar este registro ?", "", True) & _
                            fCR(2) & .VenPagId & fCR(1) & .VenPagProveidor & "   " & dgv1.CurrentRow.Cells("ComDescripció").Value & fCR(1) & _
                           .VenPagVenciment & "   " & Format(.VenPagImport, "#,0.00") & " " & LaActual.SímbolMoneda
                    If MsgBox(xMsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        ' The list is refreshed only when Eliminar returns True; if it returns
                        ' False the grid is left unchanged.
                        If .Eliminar(LaActual, .VenPagId, Nothing) Then zOmplirGrid()
                    End If
                End With
            End If
        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub xModificar()
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim XCls As New clsGwVencimPaga
                Dim XFit As frmVencimPagaFitxa

                ' mTriaId is set before the editor opens, so the edited row is reselected when the
                ' grid reloads.
                mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
                XCls.Carregar(LaActual, mTriaId)

                XFit = New frmVencimPagaFitxa
                With XFit
                    ' The editor gets the loaded object through pbClsVencimPaga and is shown
                    ' modally; this form waits until it closes.
                    .pbClsVencimPaga = XCls
                    .ShowDialog()
                    .Dispose()
                End With
                ' Combos are rebuilt from the LaActual lists while keeping the filter text, so
                ' values added during the edit become selectable.
                zOmplirComboBancs(comboBanc.Text)
                zOmplirComboSituacions(comboSituació.Text)
                zOmplirGrid(mTriaId)
            End If
        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zConfiguraGrid()
        Dim xCont As Integer
        Try
            With dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With dgv1
                ' Every bound column is hidden first, so columns returned by Vencimpaga.* that are
                ' not listed below stay out of view.
                For Each dgvCol As DataGridViewColumn In dgv1.Columns
                    dgvCol.Visible = False
                Next

                ' xCont sets the display order in the sequence the columns are configured below,
                ' independent of their order in the query.
                xCont = 0

                With dgv1.Columns("VenPagId")
                    .Width = 50
                    .HeaderText = Trad(7, "Número", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("VenPagVenciment")
                    .Width = 68
                    .HeaderText = Trad(80, "Venciment", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("VenPagProveidor")
                    .Width = 63
                    .HeaderText = Trad(9, "Compte", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("ComDescripció")
                    .Width = 175
                    .HeaderText = Trad(29, "Nom", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("ComNif")
                    .Width = 70
                    .HeaderText = Trad(121, "Nif", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With

                With dgv1.Columns("VenPagImport")
                    .Width = 70
                    .HeaderText = Trad(11, "Import", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' Format "#,0.00" gives thousands separators and two decimals; for example
                    ' 1234.5 is shown as 1,234.50 under an English culture.
                    .DefaultCellStyle.Format = "#,0.00"
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("VenPagControl")
                    .Width = 80
                    .HeaderText = Trad(120, "Factura", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("VenPagData")
                    .Width = 68
                    .HeaderText = Trad(8, "Data", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("VenPagBanc")
                    .Width = 38
                    .HeaderText = Trad(81, "Banc", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("VenPagFormaPaga")
                    .Width = 55
                    .HeaderText = "Forma pag."
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("RefDocument")
                    .Width = 80
                    .HeaderText = Trad("Ref.Document{ES}Ref.Documento", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("xNúmAss")
                    .Width = 45
                    .HeaderText = Trad(18.001, "Assent.", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("VenPagImportDivisa")
                    .Width = 70
                    .HeaderText = Trad(16, "Import Div.", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,#.##"
                    ' Both currency columns are shown only when the currency option is enabled.
                    .Visible = LaActual.OpcióDivisa
                    .Visible = LaActual.OpcióDivisa
                    .DisplayIndex = xCont : xCont = xCont + 1
                End With
                With dgv1.Columns("VenPagDivisa")
                    .Width = 35
                    .HeaderText = Trad(15, "Div.", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = LaActual.OpcióDivisa
                End With
                ' The narrow situation column holds codes such as "PG"; CellFormatting reads it to
                ' decide the overdue colour.
                With dgv1.Columns("VenPagSituació")
                    .Width = 25
                    .HeaderText = "Sit."
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("VenPagDataSituació")
                    .Width = 68
                    .HeaderText = Trad(8, "Data", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
                With dgv1.Columns("VenPagObservacions")
                    .Width = 250
                    .HeaderText = Trad(82, "Observacions", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DisplayIndex = xCont : xCont = xCont + 1
                    .Visible = True
                End With
            End With

        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub MnuPagament_Click(sender As Object, e As EventArgs) Handles mnuPagament.Click
        Dim XMsg As String, XFila As Integer = 0, XFila2 As Integer = 0, XDivisa As String = "", XForPag As String = ""

        Try
            With dgv1
                If .SelectedRows.Count > 0 Then

                    ' All selected rows are checked first: with the currency option on they must
                    ' share one currency, they must all share one payment form, and any row in
                    ' "PG" triggers a warning. For example, forms "TR", "tr", "TR" pass because of
                    ' UCase, while "TR" followed by "CH" stops at the second row.
                    Dim xPG As Boolean = False
                    For Each xrow As DataGridViewRow In .SelectedRows
                        With xrow
                            If UCase(.Cells("VenPagSituació").Value & "") = "PG" Then xPG = True

                            If LaActual.OpcióDivisa Then 'afegeix control divisa
                                ' The first row sets the reference currency; every later row must
                                ' match it exactly, with null treated as an empty string.
                                If XFila = 0 Then
                                    XDivisa = .Cells("VenPagDivisa").Value & ""
                                Else
                                    If XDivisa <> .Cells("VenPagDivisa").Value & "" Then
                                        XMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(2010.201, "Diversos tipus de divisa entre els venciments", False)
                                        MsgBox(XMsg, MsgBoxStyle.Exclamation)
                                        Exit Sub
                                    End If
                                End If
                            End If
                            XFila = XFila + 1

                            ' The upper-cased payment form of the first row becomes XForPag, which
                            ' is also passed to the payment form below.
                            If XFila2 = 0 Then
                                XForPag = UCase(.Cells("VenPagFormaPaga").Value & "")
                            Else
                                If UCase(.Cells("VenPagFormaPaga").Value & "") <> XForPag Then
                                    XMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Diverses formes de pagament{ES}Diversas formas de pago", "", False)
                                    MsgBox(XMsg, MsgBoxStyle.Exclamation)
                                    Exit Sub
                                End If
                            End If
                            XFila2 = XFila2 + 1
                        End With
                    Next

                    ' The warning appears once, however many rows are in "PG", and No is the
                    ' default button.
                    If xPG Then
                        XMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(2010.202, "Heu seleccionat efectes en situació #1. Segur que voleu continuar?", False)
                        XMsg = Replace(XMsg, "#1", "'PG'")
                        If MsgBox(XMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
                    End If

                    ' The payment dialog is handed the grid itself and the common payment form,
                    ' then the list and the situation combo are reloaded once it closes.
                    Dim XCls = New frmVencimPagaPaga2
                    With XCls
                        .mDGV = dgv1
                        .mFormaPaga = XForPag
                        .ShowDialog()
                        .Dispose()
                    End With
                    zOmplirGrid()
                    zOmplirComboSituacions(comboSituació.Text)
                Else
                    MsgBox(Trad("No has seleccionat cap efecte{ES}No has seleccionado ningún efecto", "", False), MsgBoxStyle.Exclamation)
                End If
            End With
        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zOmplirGrid(Optional xId As Long = 0)

        Try
            Dim XWhere As String, XOrder As String
            Dim XParams As New List(Of String)
            ' Rows are requested by due date; the grid displays them through the DefaultView
            ' sorted by id, set further down.
            XOrder = "VenPagVenciment"
            ' The literal True gives every filter below something to append " And ..." to; linked
            ' mode starts from the entry-line id instead.
            If mVenPagAsdIdDet = 0 Then XWhere = "True" Else XWhere = "VenPagAsdIdDet = " & mVenPagAsdIdDet
            If txtVenciment.Text <> "" Then
                ' Date literals use # delimiters and a month-first layout so the provider reads
                ' them the same way on any locale; day 5 of month 3 becomes #03/05/....#.
                XWhere = XWhere & " And VenPagVenciment = #" & Format(CDate(txtVenciment.Text), "MM/dd/yyyy") & "#"
            End If
            If txtCodi.Text <> "" Then
                ' Prefix match on the account: typing "400" builds Left(VenPagProveidor,3)&'' = ?
                ' with "400", which matches 4000001. Appending '' turns a null account into an
                ' empty string so the comparison does not yield null.
                XWhere = XWhere & " And (Left(VenPagProveidor," & Len(Trim(txtCodi.Text)) & "))&'' = ?"
                ' Parameters are positional, so values must be added in the same order as the ?
                ' marks appear in XWhere; the SUM query reuses this list in the same order.
                XParams.Add(Trim(txtCodi.Text))
            End If

            If comboBanc.Text <> comboBanc.Items(0) Then
                XWhere = XWhere & " And (VenPagBanc) & '' = ?"
                ' Only the first four characters of the combo text, trimmed, are compared with
                ' VenPagBanc.
                XParams.Add(Trim(Strings.Left(comboBanc.Text, 4)))
            End If
            If comboSituació.Text <> comboSituació.Items(0) Then
                XWhere = XWhere & " And (VenPagSituació) & '' = ?"
                ' Choosing the blank entry sends an empty string, which together with the &''
                ' above selects items whose situation is empty or null.
                XParams.Add(Trim(comboSituació.Text))
            End If
            If comboForPag.Text <> comboForPag.Items(0) Then
                XWhere = XWhere & " And (VenPagFormaPaga) & '' = ?"
                ' Only the first two characters of the combo text are compared with
                ' VenPagFormaPaga.
                XParams.Add(Strings.Left(comboForPag.Text, 2))
            End If

            ' The outer RIGHT JOIN on AssentCap keeps due items with no linked entry; RefDocument
            ' prefers the entry line's reference and falls back to the item's own when that is
            ' null or empty; xNúmAss joins entry number and line with a dot.
            mSelect = "SELECT Vencimpaga.*, IIf(IsNull(AsdRefDocument) OR AsdRefDocument = '', VenPagRefDocument, AsdRefDocument) AS RefDocument, " & _
                     "Comptes.ComDescripció, Comptes.ComNif, AssentCap.AscNúmero & '.' & AssentDet.AsdLínia as xNúmAss " & _
                     "FROM((AssentCap Right Join(VencimPaga LEFT JOIN AssentDet ON VencimPaga.VenPagAsdIdDet = AssentDet.AsdIdDet)" & _
                        " ON AssentCap.AscIdCap = AssentDet.AsdIdCap) LEFT JOIN Comptes " & _
                     "ON VencimPaga.VenPagProveidor = Comptes.ComCodi) " & _
                    "WHERE " & XWhere & " Order By " & XOrder

            ' A fresh read-only connection is opened on each refresh and closed once the grid
            ' query and the total have both run.
            mConn = New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()

            mGridAdapt = New System.Data.OleDb.OleDbDataAdapter(mSelect, mConn)
            For Each XParam As String In XParams
                ' The provider ignores the parameter names, so every parameter is added as "?" and
                ' only its position counts.
                mGridAdapt.SelectCommand.Parameters.AddWithValue("?", XParam)
            Next
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)

            ' Sorting the view by id lets DefaultView.Find look up mTriaId; the grid binds through
            ' that same view, so the index Find returns matches the grid row index.
            mGridTable.DefaultView.Sort = "VenPagID"

            BS_DGV.DataSource = mGridTable
            dgv1.DataSource = BS_DGV
            BS_DGV.Filter = ""

            ' The navigator's add and delete buttons are hidden, so new records and deletions go
            ' only through this form's own menus.
            With BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            Try 'Totalitzar l'import
                ' The total reuses XWhere without the joins, which works because every filter
                ' refers only to VencimPaga columns.
                mSelect = "SELECT Sum(VenPagImport) AS xTotal From VencimPaga " & _
                    "Where " & XWhere
                Dim CmdPr As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand(mSelect, mConn)
                For Each XParam As String In XParams
                    CmdPr.Parameters.AddWithValue("?", XParam)
                Next
                ' Any error in the total is swallowed, and the label then keeps its previous text.
                lblTotal.Text = Format(CmdPr.ExecuteScalar, LaActual.NumFormat)
            Catch
            End Try

            mConn.Close()

            ' Column setup runs after binding, because the grid columns exist only once the
            ' DataSource has been set.
            zConfiguraGrid()

            If dgv1.Rows.Count > 0 Then
                ' The row to select comes from mTriaId, so callers set mTriaId before calling;
                ' when the id is not found, the first row becomes current.
                mDGV1_Fila = mGridTable.DefaultView.Find(mTriaId)
                If Not (mDGV1_Fila < 0) Then
                    dgv1.CurrentCell = dgv1(0, mDGV1_Fila)
                Else
                    dgv1.CurrentCell = dgv1(0, 0)
                End If
            End If

        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zTriaCompte()
        Dim xCodi As String
        ' The picker is seeded with the typed code, or else the current row's account, or else
        ' "400" when the grid is empty.
        If txtCodi.Text = "" Then

            If IsNothing(dgv1.CurrentRow) Then
                xCodi = "400"
            Else
                xCodi = dgv1.CurrentRow.Cells("VenPagProveidor").Value
            End If
        Else
            xCodi = txtCodi.Text
        End If

        xCodi = TriaCompte(xCodi)
        ' An empty result from TriaCompte clears the account filter and restores the placeholder;
        ' otherwise the code and pbTriatCompteDescripció are shown.
        If xCodi <> "" Then
            txtCodi.Text = xCodi
            lblCompteDescripció.Text = pbTriatCompteDescripció
        Else
            txtCodi.Text = "" : lblCompteDescripció.Text = Trad(lblCompteDescripció.Tag, "", True)
        End If
        mTriaId = 0
        If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
        zOmplirGrid(mTriaId)
    End Sub

    Private Sub zTriaVenciment()
        Dim xData As Date = Nothing
        ' The calendar is seeded with the typed date, or else the current row's due date, or else
        ' today.
        If IsDate(txtVenciment.Text) Then
            xData = txtVenciment.Text
        Else
            If IsNothing(dgv1.CurrentRow) Then
                xData = Today
            Else
                xData = dgv1.CurrentRow.Cells("VenPagVenciment").Value
            End If
        End If
        xData = Calendari(xData)
        ' When Calendari returns the default Date value, the filter is left unchanged and no query
        ' runs.
        If xData <> Nothing Then
            mTriaId = 0
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
            txtVenciment.Text = xData
            zOmplirGrid(mTriaId)
        End If
    End Sub

#End Region

#Region "Barra d'utilitats"

    Private Sub mnuAgrupar_Click(sender As Object, e As EventArgs) Handles mnuAgrupar.Click
        Dim xMsg As String, XSituació As String = ""
        Dim xDivisa As String = "", xFila As Integer = 0, xFili As Integer = 0
        Dim xImport As Double = 0, xImportDivisa As Double = 0, xCompte As String = ""
        Dim xId As Long = 0, xIds As String = "", xSit As String = ""
        Dim xFormaPaga As String = "", xBank As String = ""

        Try
            ' Fewer than two selected rows cannot be grouped, so the user is told how to
            ' multi-select with Ctrl.
            If dgv1.SelectedRows.Count < 2 Then
                xMsg = Trad(2080.021, "Seleccioneu dos o més efectes a agrupar clicant els botons", False) & fCR(1) & Trad(2080.022, "de la columna esquerra tot mantenint premuda la tecla 'Ctrl'", False)
                MsgBox(xMsg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            XSituació = "" : xDivisa = "" : xCompte = "" : xImport = 0 : xImportDivisa = 0

            For Each xrow As DataGridViewRow In dgv1.SelectedRows
                With xrow
                    xSit = .Cells("VenPagSituació").Value & ""
                    If xSit <> "" Then
                        ' Collects each distinct non-empty situation with a trailing space for the
                        ' warning; the test is a substring one, so with "PG" already listed a
                        ' later "P" is not added, while "P" followed by "PG" gives "P PG ".
                        If InStr(XSituació, xSit) = 0 Then XSituació = XSituació & xSit & " "
                    End If
                    ' The first row fixes the account; any later row with a different account
                    ' stops the grouping before anything is written.
                    If xFila = 0 Then 'Compte
                        xCompte = .Cells("VenPagProveidor").Value & ""
                    Else
                        If xCompte <> .Cells("VenPagProveidor").Value & "" Then
                            xMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(2080.011, "Diversos comptes entre els efectes escollits", False)
                            MsgBox(xMsg, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End If
                    If LaActual.OpcióDivisa Then 'Divisa 1 sola
                        If xFila = 0 Then
                            xDivisa = .Cells("VenPagDivisa").Value & ""
                        Else
                            If xDivisa <> .Cells("VenPagDivisa").Value & "" Then
                                xMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(2010.201, "Diversos tipus de divisa entre els venciments", False)
                                MsgBox(xMsg, MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                        End If
                        ' Foreign amounts are added only when the cell is not empty; the string is
                        ' converted back to a number by the addition.
                        If (.Cells("VenPagImportDivisa").Value & "") <> "" Then xImportDivisa = xImportDivisa + (.Cells("VenPagImportDivisa").Value & "")
                    End If

                    ' xFili counts rows just as xFila does; the first row fixes the payment form
                    ' and the bank, and later rows must match them ignoring case.
                    If xFili = 0 Then 'Forma pagament
                        xFormaPaga = .Cells("VenPagFormaPaga").Value & ""
                    Else
                        If UCase(.Cells("VenPagFormaPaga").Value & "") <> UCase(xFormaPaga) Then
                            xMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Diverses formes de pagament{ES}Diversas formas de pago", "", False)
                            MsgBox(xMsg, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End If
                    If xFili = 0 Then 'Banc
                        xBank = .Cells("VenPagBanc").Value & ""
                    Else
                        If UCase(.Cells("VenPagBanc").Value & "") <> UCase(xBank) Then
                            xMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Diversos bancs{ES}Diversos bancos", "", False)
                            MsgBox(xMsg, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End If

                    xFili = xFili + 1
                    xImport = xImport + .Cells("VenPagImport").Value
                    ' The ids are kept space separated, for example "12 15 18 ", and become the
                    ' observations of the new grouped item.
                    xIds = xIds + (.Cells("VenPagId").Value & " ")
                    xFila = xFila + 1

                End With

            Next

            If XSituació <> "" Then
                xMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(2010.202, "Heu seleccionat efectes en situació #1. Segur que voleu continuar?", False)
                xMsg = Replace(xMsg, "#1", XSituació)
                If MsgBox(xMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
            End If

            xMsg = Trad(2080.001, "Voleu agrupar els #1 efectes en un nou efecte per un import de #2 ?", False)
            xMsg = Replace(xMsg, "#1", dgv1.SelectedRows.Count)
            ' The foreign amount and its currency are shown in brackets only when their total is
            ' non-zero.
            If xImportDivisa <> 0 Then
                xMsg = Replace(xMsg, "#2", Format(xImport, "standard") & " €  (" & Format(xImportDivisa, "standard") & " " & xDivisa & ")")
            Else
                xMsg = Replace(xMsg, "#2", Format(xImport, "standard") & " €")
            End If

            ' The confirmation text states that the originals are kept and marked "GR" and that
            ' the new item starts pending.
            xMsg = xMsg & fCR(2) & Trad(2080.002, "Els efectes originals NO s'esborraran, s'hi canviarà la situació a 'GR'", False) & fCR(1) & Trad(2080.003, "El nou efecte agrupat es generarà amb la situació en blanc (pendent)", False)

            If MsgBox(xMsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Dim XClVencim As New clsGwVencimPaga

                XClVencim.Buidar()
                ' A zero id from CrearNouRegistre aborts before any original row is changed.
                XClVencim.VenPagId = XClVencim.CrearNouRegistre(LaActual)

                If XClVencim.VenPagId <> 0 Then
                    With XClVencim
                        .VenPagData = Today
                        .VenPagVenciment = Today
                        .VenPagProveidor = xCompte
                        .VenPagImport = xImport
                        .VenPagDivisa = xDivisa
                        .VenPagImportDivisa = xImportDivisa
                        .VenPagControl = Trad(2080.009, "Grup", False)
                        .VenPagSituació = ""
                        .VenPagDataSituació = Today
                        .VenPagObservacions = xIds
                        ' The grouped item is not linked to an entry line, even when this form is
                        ' in linked mode.
                        .VenPagAsdIdDet = 0
                        .VenPagBanc = xBank
                        .VenPagFormaPaga = xFormaPaga
                        .Desar(LaActual)
                        xId = .VenPagId
                    End With

                    Dim xClVenc As New clsGwVencimPaga
                    For Each xrow As DataGridViewRow In dgv1.SelectedRows
                        xClVenc.Carregar(LaActual, xrow.Cells("VenPagId").Value)
                        xClVenc.VenPagSituació = "GR"
                        ' Each original gets situation "GR" and its observations are prefixed with
                        ' the new id, for example "[GR57]" when the new item's id is 57.
                        xClVenc.VenPagObservacions = "[GR" & Trim(xId) & "]" & xClVenc.VenPagObservacions
                        xClVenc.Desar(LaActual)
                    Next
                    ' The new grouped item becomes the row to reselect.
                    mTriaId = xId

                Else
                    Exit Sub
                End If
            End If
            ' Also runs when the user answers No; zOmplirGrid then reselects whatever mTriaId
            ' already held.
            zOmplirComboSituacions(comboSituació.Text)
            zOmplirGrid(xId)

        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Funcions diverses"

    Private Sub zOmplirComboBancs(Optional xText As String = "")
        Try
            With comboBanc
                ' Item 0 is the "all" entry, which zOmplirGrid treats as no bank filter.
                .Items.Clear()
                .Items.Add(Trad(113, "Tots", False))
                Dim x() = LaActual.VencimPagaBancs
                If Not x Is Nothing Then
                    For i = 0 To x.Count - 1
                        .Items.Add(x(i))
                    Next
                End If
                ' An empty xText selects "all"; otherwise the previous text is restored, even if
                ' it is no longer in the list.
                If xText = "" Then
                    .Text = .Items(0)
                Else
                    .Text = xText
                End If
            End With

        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zOmplirComboSituacions(Optional xText As String = "")
        ' The paid code defaults to "PG" and becomes "P" only when the configured list has "P" but
        ' not "PG".
        Dim XP As Boolean = False, XPG As Boolean = False, XCodi As String = "PG"
        Try
            With comboSituació
                Dim x() = LaActual.VencimPagaSituacions
                If Not x Is Nothing Then
                    For i = 0 To x.Count - 1
                        If x(i) = "P" Then XP = True
                        If x(i) = "PG" Then XPG = True
                    Next
                End If
                If XPG = False And XP = True Then XCodi = "P"
                .Items.Clear()
                .Items.Add(Trad(113.001, "Totes", False))
                ' Fixed layout: index 0 "all", index 1 the paid code, index 2 blank for pending
                ' items, then the remaining configured codes; for example, the list {"P","X"}
                ' gives all, P, blank, X.
                .Items.Add(XCodi)
                .Items.Add("")
                If Not x Is Nothing Then
                    For i = 0 To x.Count - 1
                        ' The paid code and empty entries are skipped here because they already
                        ' hold fixed positions above.
                        If x(i) <> XCodi And x(i) <> "" Then .Items.Add(x(i))
                    Next
                End If
                If xText = "" Then
                    ' With no text to restore, the blank entry at index 2 is selected, so only
                    ' pending items are listed.
                    .Text = .Items(2)
                Else
                    .Text = xText
                End If
            End With

        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuFraccionar_Click(sender As Object, e As EventArgs) Handles mnuFraccionar.Click
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim XCampte As New clsGwVencimPaga
                Dim XCls As frmVencimPagaFraccionar

                ' The split dialog gets the current record, and mTriaId keeps that record selected
                ' after the refresh.
                mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
                XCampte.Carregar(LaActual, mTriaId)

                XCls = New frmVencimPagaFraccionar
                With XCls
                    .pbClsVencimPaga = XCampte
                    .ShowDialog()
                    .Dispose()
                End With
                zOmplirGrid(mTriaId)
            End If
        Catch EX As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & EX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_SelectionChanged(sender As Object, e As EventArgs) Handles dgv1.SelectionChanged
        Dim XTotalSelect As Double = 0
        ' Adds up VenPagImport over the selected rows and shows the result with the company number
        ' format; with no selection it shows zero.
        For Each xrow As DataGridViewRow In dgv1.SelectedRows
            With xrow
                XTotalSelect = XTotalSelect + .Cells("VenPagImport").Value
            End With
        Next
        lblTotalSelect.Text = Format(XTotalSelect, LaActual.NumFormat)
    End Sub

    Private Sub comboForPag_SelectedValueChanged(sender As Object, e As EventArgs) Handles comboForPag.SelectedValueChanged
        If mFormLoaded Then
            ' As with the bank and situation combos, the current row id is captured before the
            ' payment-form filter re-queries.
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenPagId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

#End Region

End Class
