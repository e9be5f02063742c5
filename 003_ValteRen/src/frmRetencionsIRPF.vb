' Shows every RetenIRPF record alongside its journal entry line, entry header and fiscal name in a
' read-only grid. From there the user can edit, delete, lock, unlock, renumber and print the
' records. Each action that may change data ends by calling zOmplirGrid, which rebuilds the
' DataTable from a read-only connection, rebinds it through BS_DGV and BN_DGV, moves back to the
' given RetId and then calls zConfiguraGrid to lay out the columns. A record counts as locked when
' its RetBloquejat flag is set or when its entry date AscData is on or before
' LaActual.DataBloqueig. Write actions open their own connection on LaActual.CadenaConnexió and
' hand it to clsGWRetenIRPF's Carregar, Desar and Eliminar.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Xml.XPath

Public Class frmRetencionsIRPF

    ''' <summary>
    ''' Holds the SQL text built by zOmplirGrid on each refresh.
    ''' </summary>
    Private mSelect As String
    ''' <summary>
    ''' zOmplirGrid replaces the adapter and table on every refresh; the table reaches the grid only
    ''' through BS_DGV.
    ''' </summary>
    Private mGridAdapt As OleDbDataAdapter
    Private mGridTable As DataTable
    ''' <summary>
    ''' Cleared at the start of Load and set True only after the first grid fill completes without
    ''' an exception.
    ''' </summary>
    Private mFormLoaded As Boolean
    Private mFormClosing As Boolean
    Private mTriaId As String

    Private mDGV1_Fila As Integer
    Private mDGV1_PrimeraColumnaVisible As Integer = 0


    ''' <summary>
    ''' Unticks this window's item in the general menu and stores the window's position and size
    ''' under the form name, so that Load can restore them next time.
    ''' </summary>
    Private Sub frmRetencionsIRPF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            mFormClosing = True
            pbfrmMenúGeneral.mnuArxiusRetenIRPF.Checked = False

            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub frmRetencionsIRPF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        mFormLoaded = False
        mFormClosing = False

        Try

            ' Each call gets the form name, a starting value and two limits. For Top and Left the
            ' last limit is three quarters of pbYmax or pbXmax: for example, a pbYmax of 1000
            ' passes 750.
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbYmax)

            ' The form's Tag is the translation key; the designer text is passed along with it.
            Text = Trad(Tag, Text, True)

            ' Walks the menu three levels deep and retranslates every item whose Tag is set. Menus
            ' pass True as the third Trad argument, whereas ordinary controls pass False.
            For Each mnu As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(mnu.Tag) Then mnu.Text = Trad(mnu.Tag, mnu.Text, True)
                If mnu.HasDropDownItems Then
                    For Each x As Object In mnu.DropDownItems
                        If Not IsNothing(x.Tag) Then x.Text = Trad(x.Tag, x.Text, True)
                        ' Separators are recognised only by the designer's default name prefix.
                        ' This check matters because x is typed Object, so HasDropDownItems is
                        ' resolved by late binding at run time.
                        If Microsoft.VisualBasic.Left(x.Name, 18) <> "ToolStripSeparator" Then
                            If x.HasDropDownItems Then
                                For Each y As ToolStripMenuItem In x.DropDownItems
                                    If Not IsNothing(y.Tag) Then y.Text = Trad(y.Tag, y.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            ' Only top-level controls and the direct children of controls whose name starts with
            ' "grp" (in any case) are translated; deeper nesting is not visited.
            For Each xControl As Object In Controls
                If xControl.tag <> "" Then xControl.text = Trad(xControl.tag, xControl.text, False)
                If LCase(Microsoft.VisualBasic.Left(xControl.name, 3)) = "grp" Then
                    For Each y As Object In xControl.Controls
                        If y.tag <> "" Then y.text = Trad(y.tag, y.text, False)
                    Next
                End If
            Next

            ' The key table is loaded once into GwMissatges and kept there, so that CellFormatting
            ' can validate RetClave against it for every row.
            If GwMissatges.TaulaClavesReten.Rows.Count = 0 Then GwMissatges.LlegirClavesReten()

            ' The first fill is ordered by RetNúmero and has no row to reselect.
            zOmplirGrid("RetNúmero")

            mFormLoaded = True

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Colours cells column by column while they are painted; the underlying data is never modified
    ''' here.
    ''' </summary>
    Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting

        Try

            Select Case dgv1.Columns(e.ColumnIndex).Name

                Case "xAssentament"
                    ' The query builds xAssentament as AscNúmero & '.' & AsdLínia. For a record
                    ' with no linked entry line both parts are Null, and Access concatenation
                    ' leaves just ".", so a red cell marks a record without an entry.
                    If (e.Value & "") = "." Then
                        e.CellStyle.BackColor = Color.Red
                    End If

                Case "RetNúmero", "AscData", "RetBloquejat"
                    ' Both lock rules are checked here: the row's own flag, and the entry date
                    ' compared with DataBloqueig when that date differs from pbDataBuida. An entry
                    ' dated on or before the lock date is greyed even when its flag is False.
                    If dgv1.Rows(e.RowIndex).Cells("RetBloquejat").Value = True Then
                        e.CellStyle.BackColor = Color.LightGray
                    End If
                    If LaActual.DataBloqueig <> pbDataBuida Then
                        If Not IsDBNull(dgv1.Rows(e.RowIndex).Cells("AscData").Value) AndAlso dgv1.Rows(e.RowIndex).Cells("AscData").Value <= LaActual.DataBloqueig Then e.CellStyle.BackColor = Color.LightGray
                    End If

                Case "RetBase", "AsdImport"

                    ' NullToZero makes an empty amount count as 0, so empty amounts are not
                    ' coloured.
                    If NullToZero(e.Value) < 0 Then
                        e.CellStyle.ForeColor = Color.Red
                    End If

                Case "RetClave"

                    ' Rows.Find searches the primary key of TaulaClavesReten. A key missing from
                    ' that table, or an empty key, turns the cell red. Because Or is used, both
                    ' tests are always evaluated.
                    If (IsNothing(GwMissatges.TaulaClavesReten.Rows.Find(e.Value)) Or e.Value & "" = "") Then
                        e.CellStyle.BackColor = Color.Red
                    End If

            End Select


        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub dgv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.DoubleClick
        xEditar()
    End Sub

    ''' <summary>
    ''' Enter is marked handled so the grid's own Enter handling does not also run; instead the
    ''' current record is opened for editing.
    ''' </summary>
    Private Sub dgv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            xEditar()
        End If
    End Sub

    ''' <summary>
    ''' Locks the selected records one by one. Each is reloaded from the database, and only a record
    ''' that exists (RetId &lt;&gt; 0) and is not already locked gets its flag set and is saved. For
    ''' example, if 5 rows are selected and 2 are already locked, the final message reports 3.
    ''' </summary>
    Private Sub mnuEditarBloquejarUnBloc_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditarBloquejarUnBloc.Click

        Dim xMissatge As String
        Dim xId As Long = 0
        Dim xNItems As Long = 0
        Dim Cnn As OleDbConnection

        Try

            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The connection is opened before the confirmation dialog, so it is also closed when
            ' the user answers No.
            Cnn = New OleDbConnection

            Cnn = New OleDbConnection(LaActual.CadenaConnexió)

            Cnn.Open()

            xMissatge = Trad(21.014, "Segur que voleu bloquejar les # línies seleccionades ?", False)
            xMissatge = Replace(xMissatge, "#", dgv1.SelectedRows.Count)

            If MsgBox(xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                Dim xRetenIRPF = New clsGWRetenIRPF

                Cursor = Cursors.WaitCursor

                For Each r As DataGridViewRow In dgv1.SelectedRows

                    ' Moves the current cell to the row being processed, so after the loop the
                    ' current row is the last one handled.
                    dgv1.CurrentCell = r.Cells("RetNúmero")

                    xId = r.Cells("RetId").Value

                    ' One clsGWRetenIRPF instance is reused for every row. Carregar refills it
                    ' each time, and the RetId test below is what skips a record that no longer
                    ' exists.
                    xRetenIRPF.Carregar(LaActual, xId, Cnn)

                    If xRetenIRPF.RetId <> 0 And xRetenIRPF.RetBloquejat = False Then

                        xRetenIRPF.RetBloquejat = True
                        xRetenIRPF.Desar(LaActual, Cnn)

                        xNItems += 1

                    End If

                Next

                Cursor = Cursors.Default

            End If

            Cnn.Close()
            Cnn.Dispose()

            ' The text carries a Catalan and a Spanish variant separated by {ES}, and it is passed
            ' to Trad as the key with an empty default. The count is substituted for # afterwards.
            xMissatge = "S'han bloquejat # nous registres{ES}Se han bloqueado # nuevos registros"
            xMissatge = Replace(Trad(xMissatge, "", False), "#", xNItems)

            ' After a No answer this still runs and reports 0.
            MsgBox(xMissatge, MsgBoxStyle.Information + MsgBoxStyle.OkCancel)

            ' Reselects xId, which is the last row processed, or 0 when the user declined; with 0
            ' no row is reselected.
            zOmplirGrid("RetNúmero", xId)

        Catch ex As Exception
            Cursor = Cursors.Default
            If Cnn IsNot Nothing Then Cnn.Dispose()
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the lock action with the flag reversed: only records that exist and are currently
    ''' locked are changed and counted.
    ''' </summary>
    Private Sub mnuEditarDesbloquejarUnBloc_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditarDesbloquejarUnBloc.Click

        Dim xMissatge As String
        Dim xId As Long = 0
        Dim xNItems As Long = 0
        Dim Cnn As OleDbConnection

        Try

            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Cnn = New OleDbConnection

            Cnn = New OleDbConnection(LaActual.CadenaConnexió)

            Cnn.Open()

            xMissatge = Trad(21.015, "Segur que voleu desbloquejar les # línies seleccionades ?", False)
            xMissatge = Replace(xMissatge, "#", dgv1.SelectedRows.Count)

            If MsgBox(xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                Dim xRetenIRPF = New clsGWRetenIRPF

                Cursor = Cursors.WaitCursor

                For Each r As DataGridViewRow In dgv1.SelectedRows

                    dgv1.CurrentCell = r.Cells("RetNúmero")

                    xId = r.Cells("RetId").Value

                    xRetenIRPF.Carregar(LaActual, xId, Cnn)

                    If xRetenIRPF.RetId <> 0 And xRetenIRPF.RetBloquejat = True Then

                        xRetenIRPF.RetBloquejat = False
                        xRetenIRPF.Desar(LaActual, Cnn)

                        xNItems += 1

                    End If

                Next

                Cursor = Cursors.Default

            End If

            Cnn.Close()
            Cnn.Dispose()

            xMissatge = "S'han desbloquejat # nous registres{ES}Se han desbloqueado # nuevos registros"
            xMissatge = Replace(Trad(xMissatge, "", False), "#", xNItems)

            MsgBox(xMissatge, MsgBoxStyle.Information + MsgBoxStyle.OkCancel)

            zOmplirGrid("RetNúmero", xId)

        Catch ex As Exception
            Cursor = Cursors.Default
            If Cnn IsNot Nothing Then Cnn.Dispose()
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes only the current row, after the same two lock rules used for colouring.
    ''' </summary>
    Private Sub mnuEditarEliminar_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditarEliminar1.Click

        Try

            If Not IsNothing(dgv1.CurrentRow) Then
                Dim xRetenIRPF = New clsGWRetenIRPF
                Dim xId As Long = dgv1.CurrentRow.Cells("RetId").Value
                Dim xIdDet As Long = dgv1.CurrentRow.Cells("RetAsdIdDet").Value
                Dim xRetBloquejat As Boolean = dgv1.CurrentRow.Cells("RetBloquejat").Value
                Dim xAscData As Date

                ' A record with no entry date is treated as dated now, so it is blocked by date
                ' only when the lock date is today or later.
                If IsDBNull(dgv1.CurrentRow.Cells("AscData").Value) Then
                    xAscData = Now()
                Else
                    xAscData = dgv1.CurrentRow.Cells("AscData").Value
                End If

                If xRetBloquejat Or (LaActual.DataBloqueig <> pbDataBuida And xAscData <= LaActual.DataBloqueig) Then
                    MsgBox(Trad(46.002, "registre bloquejat", False), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                If MsgBox(Trad(21.005, "Segur que voleu esborrar aquesta línia ?", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' No connection is passed here, unlike the group delete, which shares one open
                    ' connection.
                    Call xRetenIRPF.Eliminar(LaActual, xId, xIdDet, Nothing)
                    ' The deleted RetId is no longer in the table, so the reselect loop finds no
                    ' match.
                    zOmplirGrid("RetNúmero", xId)
                End If

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Works in two passes over the selection. The first pass checks every row against both lock
    ''' rules and cancels the whole operation if any row is locked, so either nothing or the entire
    ''' selection is deleted.
    ''' </summary>
    Private Sub mnuEditarEliminarGrup_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditarEliminarGrup.Click

        Dim xRow As DataGridViewRow
        Dim xId As Long
        Dim xIdAsDet As Long
        Dim xRetBloquejat As Boolean
        Dim xAscData As Date
        Dim xMissatge As String
        Dim Cnn As OleDbConnection = Nothing

        Try

            ' An empty grid exits silently, while an empty selection is reported to the user.
            If dgv1.Rows.Count = 0 Then Exit Sub

            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False))
                Exit Sub
            End If

            Dim xRetenIRPF = New clsGWRetenIRPF

            Cursor = Cursors.WaitCursor

            '==== primer recorregut per si han de cancel·lar el procés

            For Each xRow In dgv1.SelectedRows

                xId = xRow.Cells("RetId").Value
                xIdAsDet = xRow.Cells("RetAsdIdDet").Value
                xRetBloquejat = xRow.Cells("RetBloquejat").Value

                If IsDBNull(xRow.Cells("AscData").Value) Then
                    xAscData = Now()
                Else
                    xAscData = xRow.Cells("AscData").Value
                End If

                If xRetBloquejat Or (LaActual.DataBloqueig <> pbDataBuida And xAscData <= LaActual.DataBloqueig) Then
                    Cursor = Cursors.Default
                    MsgBox(Trad(46.003, "Hi ha algun registre bloquejat", False) & fCR(1) & Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

            Next

            xMissatge = "Segur que voleu esborrar les # línies seleccionades ?{ES}Seguro que desea eliminar las # lineas seleccionadas ?"
            xMissatge = Replace(Trad(xMissatge, "", False), "#", dgv1.SelectedRows.Count)

            Cursor = Cursors.Default

            ' DefaultButton2 makes No the default answer for this bulk delete.
            If MsgBox(xMissatge, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

                Cursor = Cursors.WaitCursor

                Cnn = New OleDbConnection(LaActual.CadenaConnexió)

                Cnn.Open()

                ' Second pass: every selected row is deleted through one shared connection, which
                ' is opened only after the user confirms.
                For Each xRow In dgv1.SelectedRows

                    xId = xRow.Cells("RetId").Value
                    xIdAsDet = xRow.Cells("RetAsdIdDet").Value

                    Call xRetenIRPF.Eliminar(LaActual, xId, xIdAsDet, Cnn)

                Next

                Cnn.Close()
                Cnn.Dispose()

                Cursor = Cursors.Default

                ' The grid is refilled without a RetId, since the rows that were current have been
                ' removed.
                zOmplirGrid("RetNúmero")

            End If


        Catch ex As Exception
            Cursor = Cursors.Default
            If Cnn IsNot Nothing Then Cnn.Dispose()
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub mnuEditarModificar_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub

    ''' <summary>
    ''' Opens the listing window modally and disposes it when it closes.
    ''' </summary>
    Private Sub mnuLlistats_Click(sender As System.Object, e As System.EventArgs) Handles mnuLlistats.Click

        Dim xForm As frmRetenIRPFLlistat = New frmRetenIRPFLlistat()
        xForm.ShowDialog()
        xForm.Dispose()

    End Sub

    ''' <summary>
    ''' Keeps the current record selected across the reload by passing its RetId, or 0 when there is
    ''' no current row.
    ''' </summary>
    Private Sub mnuRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles mnuRefrescar.Click

        Dim mId As Long = 0

        If Not IsNothing(dgv1.CurrentRow) Then
            mId = dgv1.CurrentRow.Cells("RetId").Value
        End If

        zOmplirGrid("RetNúmero", mId)

    End Sub

    ''' <summary>
    ''' Finds the lowest and highest RetNúmero among the selected rows, or among all rows when
    ''' nothing is selected, and passes them to frmRetenIRPFOrdenar as mA and mZ. For example,
    ''' selected numbers 7, 3 and 12 give mA 3 and mZ 12.
    ''' </summary>
    Private Sub mnuEditarOrdenar_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditarOrdenar.Click

        Dim xA As Long
        Dim xZ As Long
        Dim xPrimer As Boolean

        Try

            If dgv1.Rows.Count = 0 Then Exit Sub

            xA = 0
            xZ = 0
            xPrimer = True

            If dgv1.SelectedRows.Count > 0 Then
                For Each r As DataGridViewRow In dgv1.SelectedRows
                    If xPrimer Then
                        xPrimer = False
                        xA = r.Cells("RetNúmero").Value
                        xZ = r.Cells("RetNúmero").Value
                    Else
                        xA = Math.Min(xA, r.Cells("RetNúmero").Value)
                        xZ = Math.Max(xZ, r.Cells("RetNúmero").Value)
                    End If
                Next
            Else
                For Each r As DataGridViewRow In dgv1.Rows
                    If xPrimer Then
                        xPrimer = False
                        xA = r.Cells("RetNúmero").Value
                        xZ = r.Cells("RetNúmero").Value
                    Else
                        xA = Math.Min(xA, r.Cells("RetNúmero").Value)
                        xZ = Math.Max(xZ, r.Cells("RetNúmero").Value)
                    End If
                Next
            End If

            Dim Form As New frmRetenIRPFOrdenar

            With Form
                .mA = xA
                .mZ = xZ
                .ShowDialog()
                .Dispose()
            End With

            ' Refills ordered by RetNúmero without reselecting a row, once the modal dialog has
            ' closed.
            zOmplirGrid("RetNúmero")

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    Private Sub mnuSortir_Click(sender As System.Object, e As System.EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by double-click, Enter and the Modify menu. It opens the editor modally for the
    ''' current RetId and, once the editor closes, reloads the grid on that same record.
    ''' </summary>
    Private Sub xEditar()

        Try

            If Not IsNothing(dgv1.CurrentRow) Then


                Dim Form As New frmRetenIRPFEdit
                Dim xId As Long = dgv1.CurrentRow.Cells("RetId").Value

                Form.mRetId = xId

                Form.ShowDialog()

                Form.Dispose()

                zOmplirGrid("RetNúmero", xId)

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Called after every rebind. It makes the grid read-only and gives each listed column a width,
    ''' a header, an alignment and a consecutive DisplayIndex.
    ''' </summary>
    Private Sub zConfiguraGrid()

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

            ' Cols is the next free display position. After the 14 listed columns it equals 14.
            Dim Cols As Integer = 0

            With dgv1.Columns("RetNúmero")
                .Width = 50
                .HeaderText = Trad(7.001, "Número", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("AscData")
                .Width = 68
                .HeaderText = Trad(8, "Data", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("RetNif")
                .Width = 80
                .HeaderText = Trad(121, "Nif", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("RetNom")
                .Width = 175
                .HeaderText = Trad(29, "Nom", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("RetClave")
                .Width = 30
                .HeaderText = "Clv"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("RetProvíncia")
                .Width = 30
                .HeaderText = "Prov."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("RetBase")
                .Width = 80
                .HeaderText = Trad(122, "base imposable", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Thousands separator and two decimals, so 1234.5 shows as 1,234.50 under a
                ' culture that uses a comma as the group separator.
                .DefaultCellStyle.Format = "#,0.00"
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("AsdImport")
                .Width = 70
                .HeaderText = Trad(123, "import IVA", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("xPercent")
                .Width = 35
                .HeaderText = "%"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("AscDiari")
                .Width = 35
                .HeaderText = Trad(51, "diari", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("xAssentament")
                .Width = 55
                .HeaderText = Trad(18.001, "Assent.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("AsdCompte")
                .Width = 65
                .HeaderText = Trad(9, "Compte", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("RetBloquejat")
                .Width = 35
                .HeaderText = Trad(46.001, "bloq.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = Cols
                Cols += 1
            End With

            With dgv1.Columns("RetId")
                .Width = 45
                .HeaderText = "RetId"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = Cols
                Cols += 1
            End With

            For Each Col As DataGridViewColumn In dgv1.Columns
                If Col.DisplayIndex >= Cols Then Col.Visible = False
            Next

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads all records ordered by xOrdre and, when xId is non-zero, makes the row with that
    ''' RetId current. It then rebuilds the column layout.
    ''' </summary>
    Private Sub zOmplirGrid(xOrdre As String, Optional ByVal xId As Long = 0)

        Dim Cnn As OleDbConnection

        Try

            ' RetenIRPF is left-joined to its entry line, and the RIGHT JOIN with AssentCap keeps
            ' that inner result, so records without an entry line still appear with Null entry
            ' fields. xPercent is AsdImport/RetBase*100 rounded to 2 places, or 0 when RetBase is
            ' 0 or Null; for example, 150 on a base of 1000 gives 15.
            mSelect = "SELECT RetenIRPF.*, AssentDet.*, AssentCap.*, DadesFiscals.DadFisNif, DadesFiscals.DadFisNom," _
            & "AscNúmero & '.' & AsdLínia as xAssentament, " _
            & "IIF(RetBase=0 Or IsNull(RetBase), 0, Round(AsdImport/RetBase*100,2)) as xPercent " _
            & "FROM (AssentCap RIGHT JOIN ((RetenIRPF LEFT JOIN AssentDet ON RetenIRPF.RetAsdIdDet = AssentDet.AsdIdDet) " _
            & "LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi) ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " _
            & "LEFT JOIN DadesFiscals ON RetenIRPF.RetNif = DadesFiscals.DadFisNif " _
            & "Order by " & xOrdre

            Cnn = New OleDbConnection

            Cnn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)

            Cnn.Open()

            mGridAdapt = New OleDbDataAdapter(mSelect, Cnn)

            mGridTable = New DataTable

            mGridAdapt.Fill(mGridTable)

            ' The grid binds to the table's default view, so rows are shown in RetNúmero order
            ' whatever xOrdre is.
            mGridTable.DefaultView.Sort = "RetNúmero"

            BS_DGV.DataSource = mGridTable
            dgv1.DataSource = BS_DGV

            ' Clears any filter so that every loaded record is listed.
            BS_DGV.Filter = ""

            ' Hides the navigator's add and delete buttons, so records change only through the
            ' menu actions.
            With BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            If xId <> 0 Then
                ' Scans every row without stopping early; the last row whose RetId matches becomes
                ' current.
                For Each Fila As DataGridViewRow In dgv1.Rows
                    If Fila.Cells("RetId").Value = xId Then
                        dgv1.CurrentCell = Fila.Cells("RetNúmero")
                    End If
                Next
            End If

            ' The DataTable stays filled after the connection closes, because Fill copies the rows
            ' into it.
            Cnn.Close()
            Cnn.Dispose()

            ' This must come after the binding, because the named columns are created only when
            ' DataSource is set.
            zConfiguraGrid()

        Catch ex As Exception
            If Cnn IsNot Nothing Then Cnn.Dispose()
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


End Class
