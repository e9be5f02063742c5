''' <summary>
''' Shows the IvaRep records in a read-only grid, joined to their accounting entry line and header
''' (AssentDet, AssentCap) and to DadesFiscals by NIF, and colours cells to flag missing,
''' inconsistent, locked or near-deadline data. Me_Load restores the window, translates captions,
''' reads the percentage list into mIvRPerc and only then calls zOmplirGrid, so the first
''' CellFormatting pass can already use it. Every menu action (edit, lock, unlock, delete, reorder,
''' fill defaults, export) works on the current or selected rows by their IvRId, mostly through
''' clsGwIvaRep or a modal form. Afterwards it calls zOmplirGrid again, usually passing an IvRId so
''' the same record becomes current. zOmplirGrid rebuilds mGridTable from the database, rebinds it
''' through BS_DGV and then calls zConfiguraGrid to lay out the columns. LaActual supplies both
''' connection strings, the lock date and the OpcióSII switch that shows or hides the SII columns
''' and menu entry.
''' </summary>
Public Class frmIvaRep
    ''' <summary>
    ''' SQL text built by zOmplirGrid on each reload; it holds the query used for the data currently
    ''' shown.
    ''' </summary>
    Private mSelect As String
    ''' <summary>
    ''' Adapter and table are replaced by new instances on every zOmplirGrid call; BS_DGV is
    ''' re-pointed at the new table each time.
    ''' </summary>
    Private mGridAdapt As OleDb.OleDbDataAdapter
    Private mGridTable As DataTable
    ''' <summary>
    ''' Scratch values for the IvRSiiTramesa colouring in dgv1_CellFormatting, recomputed for each
    ''' cell painted, so they only ever hold the figures of the last cell formatted.
    ''' </summary>
    Private mDataLímitPresentació As Date
    Private mDiesRestants As Integer
    ''' <summary>
    ''' Percentages read once in Me_Load; when this is Nothing, dgv1_CellFormatting checks the
    ''' percentage against amount divided by base instead of against this list.
    ''' </summary>
    Private mIvRPerc() As Single

    ''' <summary>
    ''' Set to True only at the end of a successful Me_Load; mFormClosing is raised as soon as
    ''' closing starts.
    ''' </summary>
    Private mFormLoaded As Boolean
    Private mFormClosing As Boolean
    Private mTriaId As String
    Private mDGV1_Fila As Integer
    Private mDGV1_PrimeraColumnaVisible As Integer = 0

    ''' <summary>
    ''' Unticks this form's entry in the general menu and stores position and size under the form
    ''' name, which Me_Load reads back the next time the form opens.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            mFormClosing = True
            pbfrmMenúGeneral.mnuArxiusIvaRep.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            ' Same pattern in every handler: any exception is shown with the form name and the
            ' current method name, and the handler then ends without rethrowing.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: geometry, caption translation, SII menu visibility and percentage list
    ''' are all set before the first grid fill; mFormLoaded becomes True only if nothing threw.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim xControl As Object
        Dim xItem As ToolStripMenuItem
        Dim xTool As Object
        Dim xSubItem As ToolStripMenuItem

        Try

            mFormLoaded = False
            mFormClosing = False

            ' Position and size come from the settings saved by Me_FormClosing under Me.Name; the
            ' other arguments are fixed numbers plus bounds taken from pbXmax and pbYmax, with top
            ' and left using three quarters of them.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 400, pbYmax)

            '   TRADUCCIÓ AUTOMÀTICA DELS TEXTE DELS CONTROLS
            Me.Text = Trad(Me.Tag, Me.Text, True)
            ' Walks the menu three levels deep (top items, their drop-down items and one further
            ' level) and replaces the Text of each item that has a Tag with Trad's result for that
            ' Tag and the current text.
            For Each xItem In Me.MenuStrip1.Items
                If Not IsNothing(xItem.Tag) Then xItem.Text = Trad(xItem.Tag, xItem.Text, True)
                If xItem.HasDropDownItems Then
                    For Each xTool In xItem.DropDownItems
                        If Not IsNothing(xTool.Tag) Then xTool.Text = Trad(xTool.Tag, xTool.Text, True)
                        ' xTool is late-bound Object, and a separator has no HasDropDownItems
                        ' member, so only items whose Name begins with the ToolStripSeparator
                        ' prefix are skipped before that member is read.
                        If Strings.Left(xTool.Name, 18) <> "ToolStripSeparator" Then
                            If xTool.HasDropDownItems Then
                                For Each xSubItem In xTool.DropDownItems
                                    If Not IsNothing(xSubItem.Tag) Then xSubItem.Text = Trad(xSubItem.Tag, xSubItem.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            ' Only controls placed directly on the form, plus those one level inside a control
            ' whose name starts with grp (any case), are translated; deeper nesting keeps its
            ' designer text.
            For Each xControl In Me.Controls
                ' With late binding a Nothing Tag compares equal to an empty string, so controls
                ' without a Tag are left untouched.
                If xControl.tag <> "" Then xControl.text = Trad(xControl.tag, xControl.text, False)
                If LCase(Strings.Left(xControl.name, 3)) = "grp" Then
                    For Each xSubControl As Object In xControl.Controls
                        If xSubControl.tag <> "" Then xSubControl.text = Trad(xSubControl.tag, xSubControl.text, False)
                    Next
                End If
            Next
            '   FI TRADUCCIÓ AUTOMÀTICA DELS TEXTE DELS CONTROLS
            '   --------------------------------------------------------------------------------------------------
            ' si l'empresa no es SII invisible la opció d'exportació
            If Not LaActual.OpcióSII Then mnuUtilitatsTraspàsSII.Visible = False
            ' obtenir els percentatges d'IVA 
            mIvRPerc = LaActual.IvaRepPerc()
            ' Initial load uses IvRNúmero as the SQL order and selects no particular record (xId
            ' defaults to 0).
            zOmplirGrid("IvRNúmero")
            mFormLoaded = True
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every painted cell. A row with no entry date is painted red in every column and
    ''' nothing else is checked; otherwise the checks depend on the column, and they only ever set
    ''' colours, never change values.
    ''' </summary>
    Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        Dim xColumn As String

        Try
            ' AscData comes from AssentCap through outer joins, so it is DBNull when the IvaRep
            ' row has no linked entry line or header.
            If IsDBNull(dgv1.Rows(e.RowIndex).Cells("AscData").Value) Then
                e.CellStyle.BackColor = System.Drawing.Color.Red
                Exit Sub
            End If

            xColumn = dgv1.Columns(e.ColumnIndex).Name
            Select Case xColumn
                Case "AscData"
                    If IsDBNull(e.Value) Then
                        e.CellStyle.BackColor = System.Drawing.Color.Red
                    Else
                        ' A value that is present but not a date also turns red.
                        If Not IsDate(e.Value) Then e.CellStyle.BackColor = System.Drawing.Color.Red
                    End If
                Case "IvRDataOper"
                    If Not IsDBNull(e.Value) Then
                        ' Yellow marks an operation date that differs from the entry date; an
                        ' empty operation date is not flagged.
                        If e.Value <> dgv1.Rows(e.RowIndex).Cells("AscData").Value Then
                            e.CellStyle.BackColor = System.Drawing.Color.Yellow
                        End If
                    End If
                Case "xAssentament"
                    ' xAssentament is built in the query as AscNúmero & '.' & AsdLínia; Access
                    ' treats Null as empty text in &, so a row with no linked entry yields just
                    ' "." and is painted red.
                    If (e.Value & "") = "." Then
                        e.CellStyle.BackColor = System.Drawing.Color.Red
                    End If
                ' Both columns turn light grey when the record's own lock flag is set, or when a
                ' global lock date is set (differs from pbDataBuida) and the entry date is on or
                ' before it.
                Case "IvRNúmero", "IvRBloquejat"
                    If dgv1.Rows(e.RowIndex).Cells("IvRBloquejat").Value = True Then
                        e.CellStyle.BackColor = System.Drawing.Color.LightGray
                    End If
                    If LaActual.DataBloqueig <> pbDataBuida Then
                        If dgv1.Rows(e.RowIndex).Cells("AscData").Value <= LaActual.DataBloqueig Then
                            e.CellStyle.BackColor = System.Drawing.Color.LightGray
                        End If
                    End If
                Case "IvRBase", "AsdImport"
                    ' NullToZero lets empty amounts pass as 0, so only negative base or VAT
                    ' amounts get red text.
                    If NullToZero(e.Value) < 0 Then e.CellStyle.ForeColor = System.Drawing.Color.Red
                Case "IvRPercent"
                    ' With a percentage list, the cell value (empty counting as 0) must equal one
                    ' of its entries or the cell turns red.
                    If Not IsNothing(mIvRPerc) Then
                        If Array.IndexOf(mIvRPerc, NullToZero(e.Value)) < 0 Then e.CellStyle.BackColor = System.Drawing.Color.Red
                    Else
                        ' Without a list, the stored percentage is compared with AsdImport /
                        ' IvRBase × 100 and turns yellow when they differ by more than 1 point;
                        ' e.g. base 200 and amount 42 give 21, so a stored 21 passes and a stored
                        ' 10 (difference 11) is flagged. A zero base is skipped to avoid dividing
                        ' by zero.
                        If NullToZero(dgv1.Rows(e.RowIndex).Cells("IvRBase").Value) <> 0 Then
                            If Math.Abs(e.Value - ((dgv1.Rows(e.RowIndex).Cells("AsdImport").Value / dgv1.Rows(e.RowIndex).Cells("IvRBase").Value) * 100)) > 1 Then
                                e.CellStyle.BackColor = System.Drawing.Color.Yellow
                            End If
                        End If
                    End If
                Case "IvRClauRègimEspecial", "IvRDataExpedicióFactura", "IvRDescripcióOperació", "IvRDocument", "IvRNif", "IvRPaís", "IvRTipusFactura"
                    ' Each of these columns is painted PeachPuff whenever it is empty, whatever
                    ' the other columns hold.
                    If (e.Value & "") = "" Then e.CellStyle.BackColor = System.Drawing.Color.PeachPuff
                Case "IvRTipusIdentificació"
                    ' Two opposite checks: code "02" is flagged when the country is ES and the NIF
                    ' is 9 characters long, and an empty code is flagged when the country is not
                    ' ES or the NIF length is not 9. E.g. ES with NIF "12345678Z" flags "02"; FR
                    ' with an empty code is flagged.
                    If e.Value & "" = "02" And dgv1.Rows(e.RowIndex).Cells("IvRPaís").Value & "" = "ES" And Len(dgv1.Rows(e.RowIndex).Cells("IvRNif").Value & "") = 9 Then e.CellStyle.BackColor = System.Drawing.Color.PeachPuff
                    If e.Value & "" = "" And (dgv1.Rows(e.RowIndex).Cells("IvRPaís").Value & "" <> "ES" Or Len(dgv1.Rows(e.RowIndex).Cells("IvRNif").Value & "") <> 9) Then e.CellStyle.BackColor = System.Drawing.Color.PeachPuff
                Case "IvRNoExemptaTipus"
                    ' This type is required only when the row is marked neither non-subject nor
                    ' exempt.
                    If dgv1.Rows(e.RowIndex).Cells("IvRNoSubjecta").Value = False And dgv1.Rows(e.RowIndex).Cells("IvRExempta").Value = False Then
                        If e.Value & "" = "" Then e.CellStyle.BackColor = System.Drawing.Color.PeachPuff
                    End If
                Case "IvRCausaExempció"
                    ' An exemption cause is required only when the row is marked exempt.
                    If dgv1.Rows(e.RowIndex).Cells("IvRExempta").Value = True Then
                        If e.Value & "" = "" Then e.CellStyle.BackColor = System.Drawing.Color.PeachPuff
                    End If
                Case "IvRTipusOperació"
                    ' Operation type is required, shown in red, when the special regime key is
                    ' "02" or when the country is ES and the NIF begins with "N".
                    If (dgv1.Rows(e.RowIndex).Cells("IvRClauRègimEspecial").Value & "" = "02") Or (dgv1.Rows(e.RowIndex).Cells("IvRPaís").Value & "" = "ES" And Strings.Left(dgv1.Rows(e.RowIndex).Cells("IvRNif").Value & "", 1) = "N") Then
                        If e.Value & "" = "" Then e.CellStyle.BackColor = System.Drawing.Color.Red
                    End If
                Case "IvRSiiTramesa"
                    ' Only for companies with OpcióSII; rows whose code is 11 or 99 are never
                    ' coloured here.
                    If e.Value & "" <> "11" And e.Value & "" <> "99" And LaActual.OpcióSII Then      ' 11=tramesa manualment per el 99=no tramesa per ser exempta
                        ' color en funció de les dies que falten per presentar
                        If IsDate(dgv1.Rows(e.RowIndex).Cells("AscData").Value & "") Then
                            ' Applies only to entries dated after the fixed cutoff in the code,
                            ' and only when the expedition date is a valid date.
                            If dgv1.Rows(e.RowIndex).Cells("AscData").Value > #6/30/2017# Then
                                If IsDate(dgv1.Rows(e.RowIndex).Cells("IvRDataExpedicióFactura").Value) Then
                                    mDataLímitPresentació = dgv1.Rows(e.RowIndex).Cells("IvRDataExpedicióFactura").Value
                                    Dim xJ As Integer = 0
                                    ' Deadline = expedition date plus 4 weekdays, counted from the
                                    ' following day; Saturdays and Sundays do not count and
                                    ' holidays are not considered. E.g. issued on a Friday, the
                                    ' days Mon, Tue, Wed and Thu are counted, so the limit is that
                                    ' Thursday.
                                    Do While xJ < 4  ' 4 dies hàbils per comunicar-se
                                        mDataLímitPresentació = mDataLímitPresentació.AddDays(1)
                                        If Not (mDataLímitPresentació.DayOfWeek = DayOfWeek.Saturday) And mDataLímitPresentació.DayOfWeek <> DayOfWeek.Sunday Then xJ += 1
                                    Loop
                                    ' Days remaining include today: with the Thursday limit above,
                                    ' on Monday DateDiff is 3 so 4 remain (yellow), on Wednesday 2
                                    ' remain (PeachPuff), on Thursday 1 remains and past dates
                                    ' give 0 or less (red); more than 5 leaves the cell
                                    ' uncoloured.
                                    mDiesRestants = DateDiff(DateInterval.Day, Today, mDataLímitPresentació) + 1
                                    If mDiesRestants <= 5 Then
                                        Select Case mDiesRestants
                                            Case 2, 3   ' color taronja
                                                e.CellStyle.BackColor = System.Drawing.Color.PeachPuff
                                            Case 4, 5   ' color groc
                                                e.CellStyle.BackColor = System.Drawing.Color.Yellow
                                            Case Else   ' color vermell
                                                e.CellStyle.BackColor = System.Drawing.Color.Red
                                        End Select
                                    End If
                                End If
                            End If
                        End If
                    End If
            End Select
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Double-click, Enter and the Modify menu all go through xEditar, so editing always reloads
    ''' the grid afterwards.
    ''' </summary>
    Private Sub dgv1_DoubleClick(sender As Object, e As EventArgs) Handles dgv1.DoubleClick
        xEditar()
    End Sub
    Private Sub dgv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyDown
        ' Key code 13 is Enter; marking it handled consumes the key before the editor opens.
        If e.KeyCode = 13 Then
            e.Handled = True
            xEditar()
        End If
    End Sub

    ''' <summary>
    ''' Locks the selected records: each one is loaded by IvRId on a single shared connection, and
    ''' only records that load with a non-zero IvRId and are not yet locked are saved with
    ''' IvRBloquejat = True, so the reported count is only of newly locked records.
    ''' </summary>
    Private Sub mnuEditarBloquejarUnBloc_Click(sender As Object, e As EventArgs) Handles mnuEditarBloquejarUnBloc.Click
        Dim xMsg, xPreguntaSiNo As String
        Dim xId, xNRegistres As Long
        Dim xConn As OleDb.OleDbConnection
        Dim xIvR As clsGwIvaRep

        Try
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.Exclamation) : Exit Sub
            End If
            xId = 0 : xNRegistres = 0

            xConn = New OleDb.OleDbConnection
            xConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            xConn.Open()
            ' The translated question carries a # placeholder that is replaced by the number of
            ' selected rows.
            xPreguntaSiNo = Trad(21.014, "Segur que voleu bloquejar les # línies seleccionades ?", False)
            xPreguntaSiNo = Replace(xPreguntaSiNo, "#", dgv1.SelectedRows.Count)

            If MsgBox(xPreguntaSiNo, MsgBoxStyle.YesNo) = vbYes Then
                Me.Cursor = Cursors.WaitCursor

                xIvR = New clsGwIvaRep
                For Each xRow As DataGridViewRow In dgv1.SelectedRows
                    dgv1.CurrentCell = xRow.Cells("IvRNúmero")
                    xId = xRow.Cells("IvRId").Value
                    xIvR.Carregar(LaActual, xId, xConn)
                    ' The same clsGwIvaRep instance is reused for every row, and Carregar is
                    ' called again for each one before its fields are read.
                    If xIvR.IvRId <> 0 And xIvR.IvRBloquejat = False Then
                        xIvR.IvRBloquejat = True
                        xIvR.Desar(LaActual, xConn)
                        xNRegistres += 1
                    End If
                Next
                Me.Cursor = Cursors.Default
            End If
            xConn.Close() : xConn.Dispose()

            ' The text carries both language versions separated by {ES} and goes through Trad with
            ' an empty second argument; # is then replaced by the count. This runs even if the
            ' user answered No, in which case the count is 0.
            xMsg = "S'han bloquejat # nous registres{ES}Se han bloqueado # nuevos registros"
            xMsg = Replace(Trad(xMsg, "", False), "#", xNRegistres)
            MsgBox(xMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Information)
            ' xId holds the IvRId of the last row processed, or 0 if none was, so the reload makes
            ' that record current.
            zOmplirGrid("IvRNúmero", xId)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the lock action: only records that load with a non-zero IvRId and are currently
    ''' locked are saved unlocked and counted.
    ''' </summary>
    Private Sub mnuEditarDesbloquejarUnBloc_Click(sender As Object, e As EventArgs) Handles mnuEditarDesbloquejarUnBloc.Click
        Dim xMsg, xPreguntaSiNo As String
        Dim xId, xNRegistres As Long
        Dim xConn As OleDb.OleDbConnection
        Dim xAsd As clsGwIvaRep

        Try
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.Exclamation) : Exit Sub
            End If
            xId = 0 : xNRegistres = 0

            xConn = New OleDb.OleDbConnection
            xConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            xConn.Open()
            xPreguntaSiNo = Trad(21.015, "Segur que voleu desbloquejar les # línies seleccionades ?", False)
            xPreguntaSiNo = Replace(xPreguntaSiNo, "#", dgv1.SelectedRows.Count)

            If MsgBox(xPreguntaSiNo, MsgBoxStyle.YesNo) = vbYes Then
                xAsd = New clsGwIvaRep

                Me.Cursor = Cursors.WaitCursor
                For Each xRow As DataGridViewRow In dgv1.SelectedRows
                    dgv1.CurrentCell = xRow.Cells("IvRNúmero")
                    xId = xRow.Cells("IvRId").Value
                    xAsd.Carregar(LaActual, xId, xConn)
                    If xAsd.IvRId <> 0 And xAsd.IvRBloquejat = True Then
                        xAsd.IvRBloquejat = False
                        xAsd.Desar(LaActual, xConn)
                        xNRegistres += 1
                    End If
                Next
                Me.Cursor = Cursors.Default
            End If
            xConn.Close() : xConn.Dispose()
            xMsg = "S'han desbloquejat # nous registres{ES}Se han desbloqueado # nuevos registros"
            xMsg = Replace(Trad(xMsg, "", False), "#", xNRegistres)
            MsgBox(xMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Information)
            zOmplirGrid("IvRNúmero", xId)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current row's record together with its linked entry line id, unless the row is
    ''' protected. Eliminar gets Nothing as the connection here, whereas the group delete passes an
    ''' open one.
    ''' </summary>
    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar1.Click
        Dim xIvR As clsGwIvaRep
        Dim xId As Long
        Dim xIdLinia As Long
        Dim xBloquejat As Boolean
        Dim xData As Date

        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                xIvR = New clsGwIvaRep
                xId = NullToZero(dgv1.CurrentRow.Cells("IvRId").Value)
                xIdLinia = NullToZero(dgv1.CurrentRow.Cells("IvRAsdIdDet").Value)
                xBloquejat = dgv1.CurrentRow.Cells("IvRBloquejat").Value
                xData = NullToDataBuida(dgv1.CurrentRow.Cells("AscData").Value)
                ' And binds tighter than Or, so this reads as: locked flag, or (lock date set And
                ' entry date set And entry date ≤ lock date). A row with no entry date is
                ' therefore blocked only by its own flag.
                If xBloquejat Or LaActual.DataBloqueig <> pbDataBuida And xData <> pbDataBuida And xData <= LaActual.DataBloqueig Then MsgBox(Trad(46.002, "registre bloquejat", False), MsgBoxStyle.Exclamation) : Exit Sub
                If MsgBox(Trad(21.005, "Segur que voleu esborrar aquesta línia ?", False), MsgBoxStyle.YesNo) = vbYes Then
                    xIvR.Eliminar(LaActual, xId, xIdLinia, Nothing)
                    ' The deleted IvRId no longer matches any row on reload, so the current row
                    ' falls back to the grid's default.
                    zOmplirGrid("IvRNúmero", xId)
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes all selected rows, but only when none of them is protected: a first pass checks
    ''' every row and aborts the whole operation before any question is asked or anything is
    ''' deleted.
    ''' </summary>
    Private Sub mnuEditarEliminarGrup_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminarGrup.Click
        Dim xIvr As clsGwIvaRep
        Dim xRow As DataGridViewRow
        Dim xId As Long, xIdLinia As Long
        Dim xBloquejat As Boolean, xData As Date
        Dim xPreguntaSiNo As String
        Dim xConn As OleDb.OleDbConnection

        Try
            If dgv1.Rows.Count = 0 Then Exit Sub
            If dgv1.SelectedRows.Count = 0 Then MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.OkOnly) : Exit Sub

            xIvr = New clsGwIvaRep
            Me.Cursor = Cursors.WaitCursor

            ' comprovar si qualsevol del grup està bloquejat per despres preguntar
            For Each xRow In dgv1.SelectedRows
                xId = NullToZero(xRow.Cells("IvRId").Value)
                xIdLinia = NullToZero(xRow.Cells("IvRAsdIdDet").Value)
                xBloquejat = xRow.Cells("IvRBloquejat").Value
                xData = NullToDataBuida(xRow.Cells("AscData").Value)
                ' Same protection rule as the single delete; the cursor is reset before the
                ' message because the method exits from inside the loop.
                If xBloquejat Or LaActual.DataBloqueig <> pbDataBuida And xData <> pbDataBuida And xData <= LaActual.DataBloqueig Then Me.Cursor = Cursors.Default : MsgBox(Trad(46.003, "Hi ha algun registre bloquejat", False) & fCR(1) & Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation) : Exit Sub
            Next

            xPreguntaSiNo = "Segur que voleu esborrar les # línies seleccionades ?{ES}Seguro que desea eliminar las # lineas seleccionadas ?"
            xPreguntaSiNo = Replace(Trad(xPreguntaSiNo, "", False), "#", dgv1.SelectedRows.Count)
            ' DefaultButton2 makes No the default answer; every deletion then shares one
            ' connection that is opened after confirmation.
            If MsgBox(xPreguntaSiNo, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = vbYes Then
                xConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                xConn.Open()
                For Each xRow In dgv1.SelectedRows
                    xId = NullToZero(xRow.Cells("IvRId").Value)
                    xIdLinia = NullToZero(xRow.Cells("IvRAsdIdDet").Value)
                    xIvr.Eliminar(LaActual, xId, xIdLinia, xConn)
                Next
                xConn.Close() : xConn.Dispose()
                Me.Cursor = Cursors.Default
                zOmplirGrid("IvRNúmero")
            End If
            ' Also reached when the user answers No, so the wait cursor is always cleared on the
            ' normal path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub

    ''' <summary>
    ''' Passes the lowest and highest IvRNúmero to the reordering dialog: taken over the selected
    ''' rows if there are any, otherwise over all rows. E.g. selected numbers 12, 7 and 30 give mA =
    ''' 7 and mZ = 30.
    ''' </summary>
    Private Sub mnuEditarOrdenar_Click(sender As Object, e As EventArgs) Handles mnuEditarOrdenar.Click
        Dim xfrm As frmIvaRepOrdenar
        Dim xFactura1 As Long, xFactura2 As Long
        Dim xPrimer As Boolean = True

        Try
            ' With no rows the min/max loop would leave both limits at 0, so the dialog is not
            ' opened at all.
            If dgv1.Rows.Count = 0 Then Exit Sub

            If dgv1.SelectedRows.Count > 0 Then
                For Each xRow As DataGridViewRow In dgv1.SelectedRows
                    If xPrimer Then
                        xPrimer = False
                        xFactura1 = xRow.Cells("IvRNúmero").Value
                        xFactura2 = xRow.Cells("IvRNúmero").Value
                    Else
                        xFactura1 = Math.Min(xFactura1, xRow.Cells("IvRNúmero").Value)
                        xFactura2 = Math.Max(xFactura2, xRow.Cells("IvRNúmero").Value)
                    End If
                Next
            Else
                For Each xRow As DataGridViewRow In dgv1.Rows
                    If xPrimer Then
                        xPrimer = False
                        xFactura1 = xRow.Cells("IvRNúmero").Value
                        xFactura2 = xRow.Cells("IvRNúmero").Value
                    Else
                        xFactura1 = Math.Min(xFactura1, xRow.Cells("IvRNúmero").Value)
                        xFactura2 = Math.Max(xFactura2, xRow.Cells("IvRNúmero").Value)
                    End If
                Next
            End If

            xfrm = New frmIvaRepOrdenar
            With xfrm
                .mA = xFactura1
                .mZ = xFactura2
                .ShowDialog()
                .Dispose()
            End With
            xfrm = Nothing

            ' Reloads without an IvRId because the numbers may have changed; the current row is
            ' not restored.
            zOmplirGrid("IvRNúmero")
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the listing as a modal dialog; since no data changes here, the grid is not reloaded.
    ''' </summary>
    Private Sub mnuLlistatRegistre_Click(sender As Object, e As EventArgs) Handles mnuLlistatRegistre.Click
        Dim xFrm As frmIvaRepLlistat

        xFrm = New frmIvaRepLlistat
        xFrm.ShowDialog()
        xFrm.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps the current record current across the reload; with no current row xId stays 0 and
    ''' nothing is reselected.
    ''' </summary>
    Private Sub mnuRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        Dim xId As Long = 0

        If Not IsNothing(dgv1.CurrentRow) Then xId = NullToZero(dgv1.CurrentRow.Cells("IvRId").Value)
        zOmplirGrid("IvRNúmero", xId)
    End Sub

    Private Sub mnuSortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the editor modally for the current row's IvRId (0 if the cell is empty) and reloads
    ''' afterwards so that the same record becomes current again, whether or not anything was
    ''' changed.
    ''' </summary>
    Private Sub xEditar()
        Dim xFrm As frmIvaRepEdit
        Dim xIvRId As Long

        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                xFrm = New frmIvaRepEdit

                xIvRId = NullToZero(dgv1.CurrentRow.Cells("IvRId").Value)
                xFrm.mIvRId = xIvRId
                xFrm.ShowDialog()
                xFrm.Dispose()

                zOmplirGrid("IvRNúmero", xIvRId)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the database on the read-only connection. xOrdre is appended directly
    ''' after Order by, so it must be valid SQL; a non-zero xId makes the row with that IvRId
    ''' current after binding.
    ''' </summary>
    Private Sub zOmplirGrid(ByVal xOrdre As String, Optional ByVal xId As Long = 0)
        Dim xConn As OleDb.OleDbConnection
        Dim xBN As System.Windows.Forms.BindingNavigator

        Try

            ' The outer joins keep every IvaRep row even when it has no entry line, no entry
            ' header or no fiscal data; those columns then come back as DBNull, which
            ' CellFormatting paints red.
            mSelect = "SELECT IvaRep.*, AssentDet.*, AssentCap.*, DadesFiscals.DadFisNif, " _
                        & "DadesFiscals.DadFisNom, DadesFiscals.DadFisPaís,AscNúmero & '.' & AsdLínia as xAssentament " _
                        & "FROM (AssentCap RIGHT JOIN ((IvaRep LEFT JOIN AssentDet ON IvaRep.IvRAsdIdDet = AssentDet.AsdIdDet) " _
                        & "LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi) ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " _
                        & "LEFT JOIN DadesFiscals ON IvaRep.IvRNif = DadesFiscals.DadFisNif " _
                        & "Order by " & xOrdre
            xConn = New OleDb.OleDbConnection
            xConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            xConn.Open()
            mGridAdapt = New OleDb.OleDbDataAdapter(mSelect, xConn)
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)
            ' The grid binds through the table's DefaultView, so this sort (highest number first)
            ' decides what is displayed, whatever order the SQL used.
            mGridTable.DefaultView.Sort = "IvRNúmero DESC"
            BS_DGV.DataSource = mGridTable
            dgv1.DataSource = BS_DGV
            ' Clears any filter left on the BindingSource, so every loaded row is shown.
            BS_DGV.Filter = ""
            xBN = BN_DGV
            ' Add and delete buttons are hidden so that deletions only go through the menu actions
            ' with their lock checks; the navigator stays for moving between rows.
            With xBN
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With
            xBN = Nothing

            ' Scans every row and sets the current cell on each match; if no row matches, the grid
            ' keeps whatever row the new binding made current.
            If xId <> 0 Then
                For Each xRow As DataGridViewRow In dgv1.Rows
                    If xRow.Cells("IvRId").Value = xId Then
                        dgv1.CurrentCell = xRow.Cells("IvRNúmero")
                    End If
                Next
            End If
            xConn.Close()
            xConn.Dispose()
            ' Layout runs after binding because the columns are only generated from the new table
            ' once dgv1 is bound to it.
            zConfiguraGrid()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the grid read-only and places the listed columns left to right with an increasing
    ''' DisplayIndex counter xJ. Then every column whose DisplayIndex is xJ or more is hidden, which
    ''' means every column not listed, SII columns included.
    ''' </summary>
    Private Sub zConfiguraGrid()
        Dim xJ As Integer
        Dim xDGV As DataGridView
        Dim xColumn As DataGridViewColumn
        Dim xDGVColumn As DataGridViewColumn

        Try
            xDGV = dgv1
            With xDGV
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            xDGV = Nothing

            ' Each assignment of DisplayIndex = xJ moves that column to position xJ and pushes
            ' later ones right, so at the end the listed columns occupy positions 0 to xJ-1 and
            ' all others sit at xJ or above.
            xJ = 0

            ' Every listed column must exist in the query result. If one is missing, its With
            ' block throws, the catch reports it, and the columns after it are neither placed nor
            ' hidden.
            xColumn = dgv1.Columns("IvRNúmero")
            With xColumn
                .Width = 50
                .HeaderText = Trad(7.001, "Número", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("AscData")
            With xColumn
                .Width = 68
                .HeaderText = Trad(8.001, "Data assentament", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRDataExpedicióFactura")
            With xColumn
                .Width = 68
                .HeaderText = Trad(8.019, "Data expedició factura", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRSiiTramesa")
            With xColumn
                .Width = 60
                .HeaderText = Trad(1820.001, "Situació tramesa SII", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
                ' SII-only columns still take their place in the order when OpcióSII is off; they
                ' are just not visible, and because their index stays below xJ the final loop does
                ' not touch them.
                .Visible = LaActual.OpcióSII
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRSerieFactura")
            With xColumn
                .Width = 40
                .HeaderText = Trad(120.003, "sèrie", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRDocument")
            With xColumn
                .Width = 70
                .HeaderText = Trad(120, "Factura", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRTipusFactura")
            With xColumn
                .Width = 30
                .HeaderText = "Tip. Fact."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
                .Visible = LaActual.OpcióSII
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRClauRègimEspecial")
            With xColumn
                .Width = 35
                .HeaderText = "Cl. Reg. Esp."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
                .Visible = LaActual.OpcióSII
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRTipusOperació")
            With xColumn
                .Width = 35
                .HeaderText = "Tip Oper"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
                .Visible = LaActual.OpcióSII
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRNom")
            With xColumn
                .Width = 175
                .HeaderText = Trad(29, "Nom", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRNif")
            With xColumn
                .Width = 80
                .HeaderText = Trad(121, "Nif", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRTipusIdentificació")
            With xColumn
                .Width = 30
                .HeaderText = "Tip. Id."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
                .Visible = LaActual.OpcióSII
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRPaís")
            With xColumn
                .Width = 30
                .HeaderText = Trad(9505, "País", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRBase")
            With xColumn
                .Width = 80
                .HeaderText = Trad(122, "base imposable", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Thousands separator and two decimals, using the current culture's symbols; e.g.
                ' 1234.5 is shown as 1,234.50 with English symbols.
                .DefaultCellStyle.Format = "#,0.00"
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("AsdImport")
            With xColumn
                .Width = 70
                .HeaderText = Trad(123, "import IVA", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRPercent")
            With xColumn
                .Width = 35
                .HeaderText = "%"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Percentage is shown with two decimals and no thousands separator, e.g. 21
                ' appears as 21.00.
                .DefaultCellStyle.Format = "0.00"
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("AscDiari")
            With xColumn
                .Width = 35
                .HeaderText = Trad(51, "diari", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            ' Computed column from the query (entry number, a dot, line number); "." alone means
            ' no linked entry.
            xColumn = dgv1.Columns("xAssentament")
            With xColumn
                .Width = 55
                .HeaderText = Trad(18.001, "Assent.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRResum")
            With xColumn
                .Width = 35
                .HeaderText = Trad(124.001, "res", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRBloquejat")
            With xColumn
                .Width = 35
                .HeaderText = Trad(46.001, "bloq.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("AsdCompte")
            With xColumn
                .Width = 65
                .HeaderText = Trad(9, "Compte", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRClaveOper")
            With xColumn
                .Width = 30
                .HeaderText = "Clv ope"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRDataOper")
            With xColumn
                .Width = 68
                .HeaderText = Trad(8.017, "DataOper", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRRecEquiv")
            With xColumn
                .Width = 35
                .HeaderText = "R.Eq."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRNoSubjecta")
            With xColumn
                .Width = 40
                .HeaderText = "No Suj"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
                .Visible = LaActual.OpcióSII
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRExempta")
            With xColumn
                .Width = 40
                .HeaderText = "Exem"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
                .Visible = LaActual.OpcióSII
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRCausaExempció")
            With xColumn
                .Width = 40
                .HeaderText = "Causa exem"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
                .Visible = LaActual.OpcióSII
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRNoExemptaTipus")
            With xColumn
                .Width = 40
                .HeaderText = "NoExem Tip."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
                .Visible = LaActual.OpcióSII
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRDescripcióOperació")
            With xColumn
                .Width = 250
                .HeaderText = Trad(1620.021, "Descripció de l'operació", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xJ : xJ += 1
                .Visible = LaActual.OpcióSII
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRTiquetsN")
            With xColumn
                .Width = 60
                .HeaderText = "n. Tiq./Fac"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRTiquetsA")
            With xColumn
                .Width = 60
                .HeaderText = "1r Tiq./Fac"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRTiquetsZ")
            With xColumn
                .Width = 60
                .HeaderText = "últ. Tiq./Fac"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRArrSit")
            With xColumn
                .Width = 30
                .HeaderText = "Sit"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRArrRefCad")
            With xColumn
                .Width = 150
                .HeaderText = Trad(1650.23, "Referència Cadastral", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRCobrData")
            With xColumn
                .Width = 68
                .HeaderText = Trad(8.042, "Data de cobrament", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRCobrMitjàCodi")
            With xColumn
                .Width = 30
                .HeaderText = "M"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            xColumn = dgv1.Columns("IvRCobrMitjàDesc")
            With xColumn
                .Width = 100
                .HeaderText = Trad(1015.306, "Mitjà de cobrament", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            ' Internal key placed last; it stays visible because it is one of the positioned
            ' columns.
            xColumn = dgv1.Columns("IvRId")
            With xColumn
                .Width = 45
                .HeaderText = "IvRId"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = xJ : xJ += 1
            End With
            xColumn = Nothing

            ' Hides everything positioned at or after xJ, i.e. every column of the IvaRep.*,
            ' AssentDet.* and AssentCap.* expansion that is not listed above.
            For Each xDGVColumn In dgv1.Columns
                If xDGVColumn.DisplayIndex >= xJ Then xDGVColumn.Visible = False
            Next
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the SII export dialog modally, then reloads keeping the record that was current before
    ''' the dialog opened.
    ''' </summary>
    Private Sub mnuUtilitatsTraspàsSII_Click(sender As Object, e As EventArgs) Handles mnuUtilitatsTraspàsSII.Click
        Dim xfrm As frmIvaRepSiiExcel
        Dim xId As Long = 0

        Try
            xfrm = New frmIvaRepSiiExcel
            If Not IsNothing(dgv1.CurrentRow) Then xId = dgv1.CurrentRow.Cells("IvRId").Value
            xfrm.ShowDialog()
            xfrm.Dispose()
            zOmplirGrid("IvRNúmero", xId)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' For each selected row, loads the record and calls
    ''' OmplirDadesIncompletesDeDadesFiscalsValorsDefecte with its IvRId on one shared read-write
    ''' connection, then reloads the grid without reselecting any record.
    ''' </summary>
    Private Sub mnuUtilitatsOmplirDades_Click(sender As Object, e As EventArgs) Handles mnuUtilitatsOmplirDades.Click
        Dim xMsg As String
        Dim xIvR As clsGwIvaRep
        Dim xConn As OleDb.OleDbConnection
        Dim xId As Long
        Dim xNif As String
        Dim xCanviat As Boolean

        Try
            If dgv1.SelectedRows.Count = 0 Then MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.Exclamation) : Exit Sub
            xMsg = Trad(1821.01, "Voleu aplicar els valors per defecte a les dades buides de la selecció ?", False)
            ' DefaultButton2 makes No the default, so pressing Enter does not apply the defaults.
            If MsgBox(xMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = vbYes Then
                xIvR = New clsGwIvaRep
                Me.Cursor = Cursors.WaitCursor
                xConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                xConn.Open()

                For Each xRow As DataGridViewRow In dgv1.SelectedRows
                    xId = xRow.Cells("IvRId").Value : xNif = xRow.Cells("IvRNif").Value & ""
                    xCanviat = False
                    xIvR.Carregar(LaActual, xId, xConn)
                    xIvR.OmplirDadesIncompletesDeDadesFiscalsValorsDefecte(LaActual, xId, xConn)
                Next

                xConn.Close()
                xConn.Dispose()
                Me.Cursor = Cursors.Default
                zOmplirGrid("IvRNúmero")
            End If
        Catch ex As Exception
            ' The wait cursor is set before the loop, so an exception inside it must also restore
            ' the default cursor here.
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
