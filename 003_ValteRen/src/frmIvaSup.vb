''' <summary>
''' Shows every IvaSup record in a read-only grid, joined with its journal line, journal header,
''' account and DadesFiscals data, and colours the cells that fail date, percentage, amount or
''' identification checks. zOmplirGrid loads the rows through the BindingSource and then calls
''' zConfiguraGrid to order, title and hide the columns. CellFormatting runs for each painted cell
''' against the loaded rows and the percentage list from LaActual. The menu actions edit, delete,
''' lock, unlock, fill defaults or change the registration date of the current or selected rows
''' through clsGwIvaSup, then reload the grid and, where an id was kept, reselect that row. LaActual
''' supplies the connection strings, lock date, percentage list and OpcióSII switch that these steps
''' read.
''' </summary>
Public Class frmIvaSup

    Private mSelect As String
    Private mGridAdapt As OleDb.OleDbDataAdapter
    Private mGridTable As DataTable
    ''' <summary>
    ''' Percentages accepted in the IvSPercent column, copied from LaActual on load. When it is
    ''' Nothing, CellFormatting instead checks each percentage against the ratio of AsdImport to
    ''' IvSBase.
    ''' </summary>
    Private mIvSPerc() As Single
    ''' <summary>
    ''' Scratch values for the date checks in CellFormatting. They are overwritten for each cell
    ''' that is formatted, so no value carries meaning from one call to the next.
    ''' </summary>
    Private mDataLímitPresentació As Date
    Private mDiesRestants As Integer
    Private mDataRegistreComptable As Date
    Private mDataAssentament As Date

    Private mFormLoaded As Boolean
    Private mFormClosing As Boolean

    Private mTriaId As String
    Private mDGV1_Fila As Integer
    Private mDGV1_PrimeraColumnaVisible As Integer = 0

    Private Sub me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            mFormClosing = True

            ' Clears the check mark on the main menu item tied to this form, then stores the
            ' window geometry under the form name so me_Load can restore it next time.
            pbfrmMenúGeneral.mnuArxiusIvaSup.Checked = False

            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            ' Any error while closing is only reported, and the form still closes.
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            mFormLoaded = False
            mFormClosing = False

            'Load de posició del formulari


            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            ' Each value is read back under the form name, the same key that FormSettingsDesar
            ' writes on closing, so the window reopens where it was left.
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 400, pbYmax)


            'Traduccions
            Me.Text = Trad(Me.Tag, Me.Text, True)
            ' Menu captions are translated three levels deep: top items, their drop-down entries,
            ' and the entries of any submenu. The Tag holds the translation key, and items without
            ' a Tag keep their designer text.
            For Each mnu As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(mnu.Tag) Then mnu.Text = Trad(mnu.Tag, mnu.Text, True)
                If mnu.HasDropDownItems Then
                    For Each objSubMenu In mnu.DropDownItems
                        If Not IsNothing(objSubMenu.Tag) Then objSubMenu.Text = Trad(objSubMenu.Tag, objSubMenu.Text, True)
                        ' Entries whose name starts with ToolStripSeparator are not searched for
                        ' sub-entries.
                        If Strings.Left(objSubMenu.Name, 18) <> "ToolStripSeparator" Then
                            If objSubMenu.HasDropDownItems Then
                                For Each mnu1 As ToolStripMenuItem In objSubMenu.DropDownItems
                                    If Not IsNothing(mnu1.Tag) Then
                                        mnu1.Text = Trad(mnu1.Tag, mnu1.Text, True)
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            ' Controls are translated one level deep, plus the direct children of any control
            ' whose name starts with grp. Controls nested anywhere else keep their designer text.
            For Each ctrl In Me.Controls
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text, False)
                If LCase(Strings.Left(ctrl.name, 3)) = "grp" Then
                    For Each ctrl1 In ctrl.Controls
                        If ctrl1.tag <> "" Then ctrl1.text = Trad(ctrl1.tag, ctrl1.text, False)
                    Next
                End If
            Next

            'Carreguem els valors a la taula d'Iva
            mIvSPerc = LaActual.IvaSupPerc
            ' The percentage list must be set before the first load, because formatting of the
            ' IvSPercent column reads it as soon as the grid paints.
            zOmplirGrid("IvSNúmero", 0)

            mFormLoaded = True
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        Try


            ' A null AscData means the joins found no journal header for the record. Every cell of
            ' such a row is painted red and no further check runs. This also stops the later date
            ' checks from reading a null AscData.
            If IsDBNull(dgv1.Rows(e.RowIndex).Cells("AscData").Value) Then
                e.CellStyle.BackColor = Color.Red
                Exit Sub
            End If


            Select Case dgv1.Columns(e.ColumnIndex).Name
                Case "AscData"
                    If IsDBNull(e.Value) Then
                        e.CellStyle.BackColor = Color.Red
                    Else
                        If Not IsDate(e.Value) Then e.CellStyle.BackColor = Color.Red
                    End If

                Case "IvSDataOper"
                    If Not IsDBNull(e.Value) Then
                        ' Yellow marks an operation date that differs from the journal date. A
                        ' null operation date is left unmarked.
                        If e.Value <> dgv1.Rows(e.RowIndex).Cells("AscData").Value Then
                            e.CellStyle.BackColor = Color.Yellow
                        End If
                    End If

                Case "xAssentament"
                    ' The query builds xAssentament as AscNúmero & '.' & AsdLínia, and the Jet &
                    ' operator treats nulls as empty text. A lone dot therefore means the record
                    ' has no journal line.
                    If e.Value & "" = "." Then e.CellStyle.BackColor = Color.Red

                Case "IvSNúmero", "IvSBloquejat"
                    ' Gray marks a record locked either by its own IvSBloquejat flag or by a
                    ' journal date on or before the company lock date. A DataBloqueig equal to
                    ' pbDataBuida means no lock date is set, and that test is skipped.
                    If dgv1.Rows(e.RowIndex).Cells("IvSBloquejat").Value = True Then e.CellStyle.BackColor = Color.LightGray
                    If LaActual.DataBloqueig <> pbDataBuida Then
                        If dgv1.Rows(e.RowIndex).Cells("AscData").Value <= LaActual.DataBloqueig Then e.CellStyle.BackColor = Color.LightGray
                    End If
                Case "IvSBase", "AsdImport"
                    ' Negative amounts get red text rather than a red background, so they stay
                    ' distinct from the failed checks.
                    If NullToZero(e.Value) < 0 Then e.CellStyle.ForeColor = Color.Red
                Case "IvSPercent"
                    ' With a percentage list, any value not found in it is painted red. NullToZero
                    ' turns a null into 0, so a null passes only if 0 is in the list.
                    If Not IsNothing(mIvSPerc) Then
                        If Array.IndexOf(mIvSPerc, NullToZero(e.Value)) < 0 Then e.CellStyle.BackColor = Color.Red
                    Else
                        If NullToZero(dgv1.Rows(e.RowIndex).Cells("IvSBase").Value) <> 0 Then
                            ' Without a list, the stored percent is compared with AsdImport /
                            ' IvSBase * 100. For a base of 200 and a deductible of 42 the ratio is
                            ' 21, so a stored 21 passes, and a stored 10 is 11 points off and
                            ' turns yellow. A zero base skips the check and avoids the division.
                            If Math.Abs(e.Value - (dgv1.Rows(e.RowIndex).Cells("AsdImport").Value / dgv1.Rows(e.RowIndex).Cells("IvSBase").Value) * 100) > 1 Then e.CellStyle.BackColor = Color.Yellow
                        End If
                    End If

                Case "IvSQuotaSuportada"
                    ' Red when the supported amount is smaller than the deductible amount shown in
                    ' AsdImport.
                    If e.Value < dgv1.Rows(e.RowIndex).Cells("AsdImport").Value Then e.CellStyle.BackColor = Color.Red

                Case "IvSDataRegistreComptable"                  'Controles sobre datas

                    ' These checks apply only when LaActual.OpcióSII is on. The registration date
                    ' turns red when it is missing or not a date, or when it is earlier than the
                    ' journal date.
                    If LaActual.OpcióSII Then
                        mDataAssentament = dgv1.Rows(e.RowIndex).Cells("AscData").Value
                        If IsDate(dgv1.Rows(e.RowIndex).Cells("IvSDataRegistreComptable").Value) Then
                            mDataRegistreComptable = (dgv1.Rows(e.RowIndex).Cells("IvSDataRegistreComptable").Value)
                            If mDataRegistreComptable < mDataAssentament Then
                                e.CellStyle.BackColor = Color.Red
                            End If
                            ' For registration dates after the fixed cutoff, the limit is the 15th
                            ' of the month after the journal date. A journal date of 20 March
                            ' gives 20 April, which is reset to 15 April, so registering on 16
                            ' April turns the cell red.
                            If dgv1.Rows(e.RowIndex).Cells("IvSDataRegistreComptable").Value > #6/30/2017# Then
                                mDataLímitPresentació = mDataAssentament.AddMonths(1)
                                mDataLímitPresentació = DateSerial(mDataLímitPresentació.Year, mDataLímitPresentació.Month, 15)
                                If mDataRegistreComptable > mDataLímitPresentació Then
                                    e.CellStyle.BackColor = Color.Red
                                End If
                            End If
                        Else
                            e.CellStyle.BackColor = Color.Red
                        End If
                    End If


                Case "IvSSiiTramesa"                  '8.4.3.
                    ' Status values 11 and 99 are left out of the countdown. Every other status,
                    ' including an empty one, is coloured by the days left before the deadline,
                    ' but only when OpcióSII is on and the registration date is a valid date.
                    If e.Value & "" <> "11" And e.Value & "" <> "99" And LaActual.OpcióSII Then
                        If IsDate(dgv1.Rows(e.RowIndex).Cells("IvSDataRegistreComptable").Value) Then
                            'Comptem quants dies laborables queden per a un registre
                            'primer mirem la data de límit de presentació
                            If dgv1.Rows(e.RowIndex).Cells("IvSDataRegistreComptable").Value > #6/30/2017# Then
                                ' The deadline is four weekdays after the registration date. On a
                                ' Saturday or Sunday, decrementing i makes the loop repeat that
                                ' step, so weekend days are not counted. From a Thursday the steps
                                ' land on Friday, skip Saturday and Sunday, then reach Monday,
                                ' Tuesday and Wednesday, which becomes the deadline.
                                mDataLímitPresentació = dgv1.Rows(e.RowIndex).Cells("IvSDataRegistreComptable").Value
                                For i = 0 To 4 - 1
                                    mDataLímitPresentació = mDataLímitPresentació.AddDays(1)
                                    Select Case mDataLímitPresentació.DayOfWeek
                                        Case DayOfWeek.Saturday, DayOfWeek.Sunday
                                            i -= 1
                                    End Select
                                Next
                                ' Adding 1 counts today as a remaining day. For a Wednesday
                                ' deadline seen on Monday, DateDiff gives 2 and the result is 3,
                                ' which is peach. On the deadline day the result is 1, and after
                                ' it 0 or less, both red. More than 5 days keeps the default
                                ' colour.
                                mDiesRestants = DateDiff(DateInterval.Day, Today, mDataLímitPresentació, , ) + 1
                                Select Case mDiesRestants
                                    Case Is > 5
                                    Case 4, 5
                                        e.CellStyle.BackColor = Color.Yellow
                                    Case 2, 3
                                        e.CellStyle.BackColor = Color.PeachPuff
                                    Case Else
                                        e.CellStyle.BackColor = Color.Red
                                End Select
                            End If
                        End If
                    End If

                Case "IvSTipusIdentificació"
                    ' Orange flags an identification type that does not fit the counterparty. One
                    ' case is type 02 with country ES and a nine-character NIF. The other is an
                    ' empty type when the country is not ES or the NIF is not nine characters
                    ' long.
                    If e.Value & "" = "02" And dgv1.Rows(e.RowIndex).Cells("IvSPaís").Value & "" = "ES" And Len(dgv1.Rows(e.RowIndex).Cells("IvSNif").Value & "") = 9 Then
                        e.CellStyle.BackColor = Color.PeachPuff        'Naranja
                    End If
                    If e.Value & "" = "" And (dgv1.Rows(e.RowIndex).Cells("IvSPaís").Value & "" <> "ES" Or Len(dgv1.Rows(e.RowIndex).Cells("IvSNif").Value & "") <> 9) Then
                        e.CellStyle.BackColor = Color.PeachPuff        'Naranja
                    End If

            End Select
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgv1.DoubleClick
        ' Double-clicking anywhere in the grid opens the editor for the current row, which xEditar
        ' checks for.
        xEditar()
    End Sub

    Private Sub dgv1_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key as handled keeps the grid from also acting on Enter, so the editor
            ' opens for the row the user is on.
            e.Handled = True
            xEditar()
        End If
    End Sub

    Private Sub mnuEditarBloquejarUnBloc_Click(sender As Object, e As EventArgs) Handles mnuEditarBloquejarUnBloc.Click
        Try

            ' Locking works only on whole selected rows. A single current cell is not enough.
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), vbExclamation)
                Exit Sub
            End If

            Dim mSql As String

            Dim mId As Long = 0
            Dim mRegistres As Long = 0

            ' One connection is opened before the prompt and shared by every load and save in the
            ' loop. It is closed afterwards, even when the user answers No.
            Dim mCnn As New OleDb.OleDbConnection
            mCnn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mCnn.Open()

            mSql = Trad(21.014, "Segur que voleu bloquejar les # línies seleccionades ?", False)
            ' The # in the translated prompt is replaced by the number of selected rows.
            mSql = Replace(mSql, "#", dgv1.SelectedRows.Count)
            If MsgBox(mSql, vbYesNo) = vbYes Then
                ' One clsGwIvaSup instance is reused, and Carregar refills it for each row before
                ' its flags are read.
                Dim xC As New clsGwIvaSup()
                Me.Cursor = Cursors.WaitCursor
                For Each myR As DataGridViewRow In dgv1.SelectedRows
                    ' Moving the current cell to each row keeps the grid scrolled to the row being
                    ' processed.
                    dgv1.CurrentCell = myR.Cells("IvSNúmero")
                    mId = myR.Cells("IvSId").Value
                    xC.Carregar(LaActual, mId, mCnn)
                    ' Only existing records not yet locked are saved and counted, so the final
                    ' message reports just the new locks. mId ends as the id of the last row
                    ' visited, and the refresh reselects that row.
                    If xC.IvSId <> 0 And Not xC.IvSBloquejat Then
                        xC.IvSBloquejat = True
                        xC.Desar(LaActual, mCnn)
                        mRegistres += 1
                    End If
                Next
                Me.Cursor = Cursors.Default
            End If
            mCnn.Close()
            mCnn.Dispose()
            ' The count message is also shown when the user declined, and then it reports zero.
            mSql = "S'han bloquejat # nous registres{ES}Se han bloqueado # nuevos registros"
            mSql = Replace(Trad(mSql, "", False), "#", mRegistres)
            MsgBox(mSql, vbInformation + vbOKCancel)

            zOmplirGrid("IvSNúmero", mId)

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Private Sub mnuEditarDesbloquejarUnBloc_Click(sender As Object, e As EventArgs) Handles mnuEditarDesbloquejarUnBloc.Click
        Try

            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), vbExclamation)
                Exit Sub
            End If

            Dim mSql As String

            Dim mId As Long = 0
            Dim mRegistres As Long = 0

            Dim mCnn As New OleDb.OleDbConnection
            mCnn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mCnn.Open()

            mSql = Trad(21.015, "Segur que voleu desbloquejar les # línies seleccionades ?", False)
            mSql = Replace(mSql, "#", dgv1.SelectedRows.Count)
            If MsgBox(mSql, vbYesNo) = vbYes Then
                Dim xC As New clsGwIvaSup()
                Me.Cursor = Cursors.WaitCursor
                For Each myR As DataGridViewRow In dgv1.SelectedRows
                    dgv1.CurrentCell = myR.Cells("IvSNúmero")
                    mId = myR.Cells("IvSId").Value
                    xC.Carregar(LaActual, mId, mCnn)
                    ' Mirror of the locking loop: only existing records that are currently locked
                    ' are changed and counted.
                    If xC.IvSId <> 0 And xC.IvSBloquejat Then
                        xC.IvSBloquejat = False
                        xC.Desar(LaActual, mCnn)
                        mRegistres += 1
                    End If
                Next
                Me.Cursor = Cursors.Default
            End If
            mCnn.Close()
            mCnn.Dispose()
            mSql = "S'han desbloquejat # nous registres{ES}Se han desbloqueado # nuevos registros"
            mSql = Replace(Trad(mSql, "", False), "#", mRegistres)
            MsgBox(mSql, vbInformation + vbOKCancel)

            zOmplirGrid("IvSNúmero", mId)

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarEliminar1.Click
        Try
            ' Without a current row there is nothing to delete, and the action ends silently.
            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            Dim mC As New clsGwIvaSup()

            Dim mId As Long = NullToZero(dgv1.CurrentRow.Cells("IvSId").Value)
            Dim mIdDet As Long = NullToZero(dgv1.CurrentRow.Cells("IvSAsdIdDet").Value)
            Dim mBloquejat As Boolean = dgv1.CurrentRow.Cells("IvSBloquejat").Value
            Dim mDataAssentament As Date = NullToDataBuida(dgv1.CurrentRow.Cells("AscData").Value)
            ' Deletion is refused when the row is flagged as locked. It is also refused when a
            ' lock date is set, the row has a journal date, and that date is on or before the lock
            ' date. A row without a journal date becomes pbDataBuida through NullToDataBuida, so
            ' the lock date alone never blocks it.
            If mBloquejat Or (LaActual.DataBloqueig <> pbDataBuida And mDataAssentament <> pbDataBuida And mDataAssentament <= LaActual.DataBloqueig) Then
                MsgBox(Trad(46.002, "registre bloquejat", False), vbExclamation)
                Exit Sub
            End If

            If MsgBox(Trad(21.005, "Segur que voleu esborrar aquesta línia ?", False), vbYesNo) = vbYes Then
                ' No shared connection is passed here. The group delete passes its own open
                ' connection instead.
                mC.Eliminar(LaActual, mId, mIdDet, Nothing)
                ' After the reload the deleted id matches no row, so no row is reselected.
                zOmplirGrid("IvSNúmero", mId)

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarEliminarGrup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarEliminarGrup.Click
        Try
            ' An empty grid ends the action before the selection test.
            If dgv1.Rows.Count = 0 Then Exit Sub


            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), vbOKOnly)
                Exit Sub
            End If


            Dim mC As New clsGwIvaSup()


            Dim mId As Long
            Dim mIdDet As Long
            Dim mBloquejat As Boolean
            Dim mDataAssentament As Date

            'Comprovem que no hi hagi registres bloquejats
            Me.Cursor = Cursors.WaitCursor
            ' All selected rows are checked before any is deleted, so one locked row cancels the
            ' whole group with nothing removed.
            For Each myRow As DataGridViewRow In dgv1.SelectedRows
                mId = NullToZero(myRow.Cells("IvSId").Value)
                mIdDet = NullToZero(myRow.Cells("IvSAsdIdDet").Value)
                mBloquejat = myRow.Cells("IvSBloquejat").Value
                mDataAssentament = NullToDataBuida(myRow.Cells("AscData").Value)
                If mBloquejat Or (LaActual.DataBloqueig <> pbDataBuida And mDataAssentament <> pbDataBuida And mDataAssentament <= LaActual.DataBloqueig) Then
                    Me.Cursor = Cursors.Default
                    MsgBox(Trad(46.003, "Hi ha algun registre bloquejat", False) & fCR(1) & Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next
            Dim mSql As String
            mSql = "Segur que voleu esborrar les # línies seleccionades ?{ES}Seguro que desea eliminar las # lineas seleccionadas ?"
            mSql = Replace(Trad(mSql, "", False), "#", dgv1.SelectedRows.Count)
            ' vbDefaultButton2 makes No the default answer, so pressing Enter keeps the rows.
            If MsgBox(mSql, vbYesNo + vbDefaultButton2) <> vbYes Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The connection is opened only after confirmation and is shared by every Eliminar
            ' call in the loop.
            Dim mCnn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mCnn.Open()

            For Each myRow As DataGridViewRow In dgv1.SelectedRows
                mId = NullToZero(myRow.Cells("IvSId").Value)
                mIdDet = NullToZero(myRow.Cells("IvSAsdIdDet").Value)
                mC.Eliminar(LaActual, mId, mIdDet, mCnn)
            Next

            mCnn.Close()
            mCnn.Dispose()

            Me.Cursor = Cursors.Default
            ' No id is passed, because the deleted rows cannot be reselected.
            zOmplirGrid("IvSNúmero")

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub

    Private Sub mnuLlistatRegistre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLlistatRegistre.Click
        ' The grid is not reloaded after this window closes.
        Dim mIvaSupLlistat As New frmIvaSupLlistat
        mIvaSupLlistat.ShowDialog()            'Visualitza el formulari modalment
        mIvaSupLlistat.Dispose()               'Allibera la memòria que ocupa el formulari
    End Sub

    Private Sub mnuRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefrescar.Click

        Dim mId As Long = 0
        ' The current record's id is kept so the same row is current again after the reload.
        If Not IsNothing(dgv1.CurrentRow) Then mId = dgv1.CurrentRow.Cells("IvSId").Value
        zOmplirGrid("IvSNúmero", mId)
    End Sub
    Private Sub mnuEditarOrdenar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarOrdenar.Click
        Try
            Dim mLaFila As DataGridViewRow

            If dgv1.Rows.Count = 0 Then Exit Sub

            '        ' agafar valors de la selecció actual

            Dim mA As Long = 0                '/* guarda el primer valor */
            Dim mZ As Long = 0                '/* guarda el últim valor */
            Dim mPrimer As Boolean = True

            ' The range sent to the sort window is the lowest and highest IvSNúmero among the
            ' selected rows, or among all rows when nothing is selected. Selecting rows numbered
            ' 7, 3 and 12 gives mA = 3 and mZ = 12. The first row seeds both ends, so the range
            ' never starts from the initial 0.
            If dgv1.SelectedRows.Count > 0 Then
                For Each mLaFila In dgv1.SelectedRows
                    If mPrimer Then
                        mPrimer = False
                        mA = mLaFila.Cells("IvSNúmero").Value
                        mZ = mLaFila.Cells("IvSNúmero").Value
                    Else
                        mA = Math.Min(mA, mLaFila.Cells("IvSNúmero").Value)
                        mZ = Math.Max(mZ, mLaFila.Cells("IvSNúmero").Value)
                    End If

                Next

            Else
                For Each mLaFila In dgv1.Rows
                    If mPrimer Then
                        mPrimer = False
                        mA = mLaFila.Cells("IvSNúmero").Value
                        mZ = mLaFila.Cells("IvSNúmero").Value
                    Else
                        mA = Math.Min(mA, mLaFila.Cells("IvSNúmero").Value)
                        mZ = Math.Max(mZ, mLaFila.Cells("IvSNúmero").Value)
                    End If

                Next
            End If

            '        ' obrir formulari

            With New frmIvaSupOrdenar
                ' The range is set on the window before ShowDialog, so it is in place when the
                ' window opens.
                .mA = mA
                .mZ = mZ
                .ShowDialog()            'Visualitza el formulari modalment
                .Dispose()               'Allibera la memòria que ocupa el formulari
            End With

            '        ' refrescar grid amb el mínim

            zOmplirGrid("IvSNúmero")


        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    Private Sub xEditar()
        Try
            ' With no current row there is no record to open, and nothing happens.
            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            With New frmIvaSupEdit
                Dim mId As Long
                ' The id is read before the dialog opens, so the same record can be reselected
                ' after the reload whatever the dialog changed.
                mId = dgv1.CurrentRow.Cells("IvSId").Value
                .mIvSId = mId
                .ShowDialog()   'Visualitza el formulari modalment
                .Dispose()          'allibera la memòria que ocupa el formulari
                ' The grid is reloaded after every edit dialog, even if nothing was saved, so it
                ' matches the stored data.
                zOmplirGrid("IvSNúmero", mId)
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zConfiguraGrid()
        Try

            With dgv1
                ' The grid is display-only. All changes go through the edit window and the menu
                ' actions.
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            ' Each configured column takes the next display position in the order listed here.
            ' After all are placed, every column at or beyond the final count is hidden, which
            ' covers any query column not named here.
            Dim mDisplayIndex = 0

            ' // provisionals
            With dgv1.Columns("IvSNúmero")
                .Width = 50
                .HeaderText = Trad(7.001, "Número", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With

            With dgv1.Columns("AscData")
                .Width = 68
                .HeaderText = Trad(8.001, "Data assentament", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With

            With dgv1.Columns("IvSDataExpedicióFactura")     '8.4.5
                .Width = 68
                .HeaderText = Trad(8.019, "Data expedició factura", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSDataRegistreComptable")   '8.4.6
                .Width = 68
                .HeaderText = Trad(8.051, "Data registre comptable", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSSiiTramesa")   '8.4.6
                .Width = 60
                .HeaderText = Trad(1820.001, "Situació tramesa SII", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
                ' Columns that depend on OpcióSII are hidden when it is off, but they still take a
                ' display slot, so the hiding pass at the end leaves them alone.
                .Visible = LaActual.OpcióSII
            End With

            With dgv1.Columns("IvSDocument")         '8.1
                .Width = 70
                .HeaderText = Trad(120, "Factura", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSTipusFactura")     '8.4.1
                .Width = 30
                .HeaderText = "Tip. Fact."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
                .Visible = LaActual.OpcióSII
            End With
            With dgv1.Columns("IvSClauRègimEspecial")   '8.4.2.2
                .Width = 30
                .HeaderText = "Cla. Reg. Espec."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
                .Visible = LaActual.OpcióSII
            End With

            With dgv1.Columns("IvSNom")             '8.2
                .Width = 175
                .HeaderText = Trad(29, "Nom", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSNif")               '8.3
                .Width = 80
                .HeaderText = Trad(121, "Nif", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSTipusIdentificació")    '8.4.2.1
                .Width = 30
                .HeaderText = "Tip. Id."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSPaís")            '8.3
                .Width = 30
                .HeaderText = Trad(9505, "País", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSBase")            '8.4
                .Width = 80
                .HeaderText = Trad(122, "base imposable", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Amounts show thousands grouping and two decimals, using the current culture's
                ' separators.
                .DefaultCellStyle.Format = "#,0.00"
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("AsdImport")     '8.4
                .Width = 70
                .HeaderText = Trad(1652.002, "Quota deduïble", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSPercent")       '8.4.4
                .Width = 35
                .HeaderText = "%"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSQuotaSuportada")       '8.4.7
                .Width = 70
                .HeaderText = Trad(1652.006, "Quota suportada", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSPercentSuportat")       '8.4.7
                .Width = 35
                .HeaderText = "%"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("AscDiari")          '10.A
                .Width = 35
                .HeaderText = Trad(51, "diari", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("xAssentament")      '10.B
                .Width = 55
                .HeaderText = Trad(18.001, "Assent.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSResum")          '10.K
                .Width = 35
                .HeaderText = Trad(124.001, "res", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSBloquejat")
                .Width = 35
                .HeaderText = Trad(46.001, "bloq.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("AsdCompte")        '11.B
                .Width = 65
                .HeaderText = Trad(9, "Compte", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSClaveOper")       '8.4.8.1
                .Width = 30
                .HeaderText = "Clv Ope"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSDataOper")        '8.4.8.2
                .Width = 68
                .HeaderText = Trad(8.017, "DataOper", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With

            With dgv1.Columns("IvSBensInver")
                .Width = 35
                .HeaderText = "B.Inv."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSInversióSubjectePassiu")
                .Width = 35
                .HeaderText = "ISP"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSDescripcióOperació")      '8.4.8.3
                .Width = 250
                .HeaderText = Trad(1620.021, "Descripció de l'operació", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
                .Visible = LaActual.OpcióSII
            End With
            With dgv1.Columns("IvSPagaData")            '8.4.8.4
                .Width = 68
                .HeaderText = Trad(8.041, "Data de pagament", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSPagaMitjàCodi")      '8.4.8.4
                .Width = 30
                .HeaderText = "M"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSPagaMitjàDesc")      '8.4.8.4
                .Width = 200
                .HeaderText = Trad(1015.302, "Mitjà de Pagament", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSTiquetsN")      '8.4.8.4
                .Width = 60
                .HeaderText = "n. Tiq./Fac"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSTiquetsA")      '8.4.8.4
                .Width = 60
                .HeaderText = "1r Tiq./Fac"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSTiquetsZ")      '8.4.8.4
                .Width = 60
                .HeaderText = "últ. Tiq./Fac"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With
            With dgv1.Columns("IvSId")
                .Width = 45
                .HeaderText = "IvSId"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = mDisplayIndex
                mDisplayIndex += 1
            End With

            ' Setting DisplayIndex shifts the other columns along, so the unlisted columns end up
            ' after the listed ones. That is why a position test is enough to find them.
            For Each col As DataGridViewColumn In dgv1.Columns
                If col.DisplayIndex >= mDisplayIndex Then
                    col.Visible = False
                End If
            Next

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zOmplirGrid(ByVal xOrdre As String, Optional ByVal xId As Long = 0)
        Try

            ' The RIGHT JOIN onto the IvaSup branch keeps every IvaSup record even without a
            ' journal line or header. Such rows come back with a null AscData, and CellFormatting
            ' paints them red. DadesFiscals is joined on the NIF to add its NIF, name and country
            ' columns. xOrdre is appended unchanged as the ORDER BY clause.
            mSelect = "SELECT IvaSup.*, AssentDet.*, AssentCap.*, DadesFiscals.DadFisNif, DadesFiscals.DadFisNom, DadesFiscals.DadFisPaís," &
                    "AscNúmero & '.' & AsdLínia as xAssentament " & _
                    "FROM (AssentCap " & _
                     "RIGHT JOIN ((IvaSup " & _
                      "LEFT JOIN AssentDet " & _
                       "ON IvaSup.IvSAsdIdDet = AssentDet.AsdIdDet) " & _
                      "LEFT JOIN Comptes " & _
                       "ON AssentDet.AsdCompte = Comptes.ComCodi) " & _
                     "ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " & _
                   "LEFT JOIN DadesFiscals " & _
                     "ON IvaSup.IvSNif = DadesFiscals.DadFisNif " & _
                "Order by " & xOrdre

            Dim mCnn As New OleDb.OleDbConnection
            ' Reading uses the read-only connection string, while every write in this form opens
            ' LaActual.CadenaConnexió.
            mCnn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mCnn.Open()

            ' A new adapter and table replace the previous ones on every reload, so rows deleted
            ' elsewhere disappear from the grid.
            mGridAdapt = New OleDb.OleDbDataAdapter(mSelect, mCnn)
            mGridTable = New DataTable()

            mGridAdapt.Fill(mGridTable)
            ' The BindingSource shows the table's default view, which is sorted by IvSNúmero
            ' descending. The grid therefore lists the highest numbers first, whatever order the
            ' query returned.
            mGridTable.DefaultView.Sort = "IvSNúmero DESC"

            BS_DGV.DataSource = mGridTable

            dgv1.DataSource = BS_DGV

            '        '///////Possibilita filtrar
            BS_DGV.Filter = ""


            '        '/////////Configura el Binding Navigator
            With BN_DGV
                ' Hiding the navigator's add and delete buttons limits it to moving between rows.
                ' Deletions have to go through the menu actions and their lock checks.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False

                .BindingSource = BS_DGV
            End With

            ' When an id is given, the loop scans every row and makes the matching one current.
            ' With 0 or no match, the grid keeps its default current row.
            If xId <> 0 Then
                For Each myRow As DataGridViewRow In dgv1.Rows
                    If myRow.Cells("IvSId").Value = xId Then
                        dgv1.CurrentCell = myRow.Cells("IvSNúmero")
                    End If
                Next

            End If

            mCnn.Close()
            mCnn.Dispose()

            ' Configuration runs after binding, because the columns exist only once the data
            ' source is set. It is repeated on every reload.
            zConfiguraGrid()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuUtilitatsTraspàsSII_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUtilitatsTraspàsSII.Click
        Try
            Dim mIvSSII As New frmIvaSupSiiExcel
            Dim mId As Long = 0
            ' The current id is saved before the transfer window opens and is reselected after the
            ' reload.
            If Not IsNothing(dgv1.CurrentRow) Then mId = dgv1.CurrentRow.Cells("IvSId").Value
            mIvSSII.ShowDialog()   'Visualitza el formulari modalment
            mIvSSII.Dispose()          'allibera la memòria que ocupa el formulari
            zOmplirGrid("IvSNúmero", mId)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuUtilitatsOmplirDades_Click(sender As Object, e As EventArgs) Handles mnuUtilitatsOmplirDades.Click
        Try
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), vbExclamation)
                Exit Sub
            End If
            Dim mSql As String

            mSql = Trad(1821.01, "Voleu aplicar els valors per defecte a les dades buides de la selecció ?", False)
            ' vbDefaultButton2 makes No the default, so pressing Enter applies nothing.
            If MsgBox(mSql, vbYesNo + vbDefaultButton2) <> vbYes Then Exit Sub

            Dim mLaFitxaF As New clsGwDadesFiscals
            Dim mLaFitxaI As New clsGwIvaSup
            Dim mCnn As OleDb.OleDbConnection
            Dim mId As Long                          'Guarda l'Id per poder-lo localitzar després
            Dim mNif As String
            Dim mOmplertAlgun As Boolean

            Me.Cursor = Cursors.WaitCursor
            mCnn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mCnn.Open()

            For Each myRow As DataGridViewRow In dgv1.SelectedRows
                mId = myRow.Cells("IvSId").Value
                mNif = myRow.Cells("IvSNif").Value & ""
                mOmplertAlgun = False

                ' Each selected record is loaded and then passed by id to
                ' OmplirDadesIncompletesDeDadesFiscalsValorsDefecte, with every row using the one
                ' shared connection.
                mLaFitxaI.Carregar(LaActual, mId, mCnn)
                mLaFitxaI.OmplirDadesIncompletesDeDadesFiscalsValorsDefecte(LaActual, mId, mCnn)

            Next

            mCnn.Close()
            mCnn.Dispose()
            Me.Cursor = Cursors.Default
            ' No id is passed, so after the reload the grid keeps its default current row.
            zOmplirGrid("IvSNúmero")
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub mnuUtilitatsModificarDataRegistreBloc_Click(sender As Object, e As EventArgs) Handles mnuUtilitatsModificarDataRegistreBloc.Click
        Try
            Dim mFila As DataGridViewRow

            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), vbExclamation)
                Exit Sub
            End If

            ''//////////Validem
            Me.Cursor = Cursors.WaitCursor
            ' Any selected row with its lock flag set, or with its journal date on or before the
            ' company lock date, cancels the whole change before anything is written.
            For Each mFila In dgv1.SelectedRows
                If mFila.Cells("IvSBloquejat").Value Or (LaActual.DataBloqueig <> pbDataBuida And NullToDataBuida(mFila.Cells("AscData").Value) <> pbDataBuida And NullToDataBuida(mFila.Cells("AscData").Value) <= LaActual.DataBloqueig) Then
                    Me.Cursor = Cursors.Default
                    MsgBox(Trad(46.003, "Hi ha algun registre bloquejat", False) & fCR(1) & Trad(3.002, "Procés cancelat.", False), vbExclamation)
                    Exit Sub
                End If
            Next
            Me.Cursor = Cursors.Default

            Dim mDataRegistre As String
            Dim mSql As String

            ' The answer is kept as text. An empty or non-date answer, including Cancel, ends the
            ' action without any change.
            mDataRegistre = InputBox(Trad("Nova data de registre comptable{ES}Nueva fecha de registro contable", "", False))

            If Not IsDate(mDataRegistre) Then Exit Sub

            mSql = Trad("Voleu aplicar la data #1 com a data de registre comptable als #2 registres seleccionats?{ES}Desea aplicar la fecha #1 como fecha de registro contable a los #2 registros seleccionados?", "", False)
            ' The date is shown as the user typed it, while CDate below converts it using the
            ' current culture.
            mSql = Replace(mSql, "#1", mDataRegistre)
            mSql = Replace(mSql, "#2", dgv1.SelectedRows.Count)
            If MsgBox(mSql, vbYesNo + vbDefaultButton2) <> vbYes Then Exit Sub


            '////////Buscarem el registre es obrirem la seva fitxa
            Dim mLaFitxaF As New clsGwDadesFiscals
            Dim mLaFitxaI As New clsGwIvaSup
            Dim mCnn As OleDb.OleDbConnection
            Dim mId As Long                          'Guarda l'Id per poder-lo localitzar després
            Me.Cursor = Cursors.WaitCursor
            mCnn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mCnn.Open()
            ' The lock check ran before the prompts, so every selected record here is written with
            ' the new date. Each one is loaded, changed and saved through the same clsGwIvaSup
            ' instance on one connection.
            For Each mFila In dgv1.SelectedRows
                mId = mFila.Cells("IvSId").Value
                With mLaFitxaI
                    .Carregar(LaActual, mId, mCnn)
                    .IvSDataRegistreComptable = CDate(mDataRegistre)
                    .Desar(LaActual, mCnn)
                End With
            Next
            mCnn.Close()
            mCnn.Dispose()
            Me.Cursor = Cursors.Default
            zOmplirGrid("IvSNúmero")
        Catch ex As Exception
            ' The cursor is reset here because an error inside the loop would otherwise leave the
            ' wait cursor showing.
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
