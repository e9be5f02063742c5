' Maintains the list of journals (diaris): it shows them as text rows in a one-column grid and
' lets the user add, rename and delete them in the Diaris table through OleDb. Each row is one
' string. The handlers take the first two characters as the journal code and the text from
' character 6 on as the description. The fixed first row has a blank code and stands for the
' principal journal, which edit and delete refuse to touch. Every database step puts a fresh
' connection into the shared mConn field, then closes and disposes it. After a successful change,
' zOmplirGrid rebuilds the rows and puts the cursor back on the affected code.
Imports System.Data.OleDb
Imports System.Reflection

Public Class frmDiaris

    ''' <summary>
    ''' Shared by the edit, new and delete handlers, which each replace it with a new connection;
    ''' the Catch blocks close and dispose whatever it holds when the failure happens.
    ''' </summary>
    Dim mConn As OleDbConnection = New OleDbConnection

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            ' State is an enum whose Closed value is 0, so any other state counts as true here.
            If mConn.State Then
                mConn.Close()
                mConn.Dispose()
            End If
        Catch es As Exception
            ' The message names the form and the failing method so the source of the error can be
            ' found.
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod().Name & fCR(2) & es.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 350, 350, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 400, 400, pbYmax)

            'TRADUCCIO del formulari
            Me.Text = Trad(Me.Tag, Me.Text)
            '--------------------------------------------------------------traduccio de tots els camps
            For Each c In Me.Controls
                ' Only controls with a nonempty Tag are translated, passing the Tag and the
                ' current text to Trad; c is late-bound, so tag and text are resolved at run time.
                If c.tag <> "" Then c.text = Trad(c.tag, c.text)
            Next

            'inicia el DATAGRID
            With dgv1
                .Rows.Clear()
                ' One column holds code and description together, which is why the other handlers
                ' split the cell text by position.
                .ColumnCount = 1
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .RowTemplate.Height = 20
                .RowHeadersVisible = False
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                With .Columns(0)
                    .Name = Trad(22, "Codi") & " - " & Trad(10, "Descripcio")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Width = 300
                    .ReadOnly = True
                End With
            End With

            Call zOmplirGrid()

        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds all rows from scratch. When xDiaId is given, the row whose first two characters
    ''' equal it becomes current. With the default empty string no listed row matches, so the grid
    ''' keeps its default current cell.
    ''' </summary>
    Public Sub zOmplirGrid(Optional ByVal xDiaId As String = "")
        Try
            With dgv1.Rows
                .Clear()

                'el principal
                .Add("   - " & Trad(51.003, "Principal"))

                ' When the multi-journal option is off, the grid holds only the principal row.
                If LaActual.OpcióMultiDiari Then
                    Dim xDiaris() As String = LaActual.Diaris
                    If Not IsNothing(xDiaris) Then
                        For Each s In LaActual.Diaris
                            .Add(s)
                        Next
                        'posa la barra marcada a l'ITEM passat per paràmetre
                        '--------------------------------------------------------
                        For Each row As DataGridViewRow In dgv1.Rows
                            ' Only the two-character prefix is compared; for example, passing "B1"
                            ' selects the row "B1 - Vendes".
                            If Strings.Left(row.Cells(0).Value, 2) = xDiaId Then
                                dgv1.CurrentCell = row.Cells(0)
                            End If
                        Next
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        Call xEditar()
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        Call xEditar()
    End Sub

    Private Sub xEditar()
        Try

            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            ' Worked example: the row "B1 - Vendes" gives code "B1" and, because Mid is 1-based,
            ' description "Vendes" (the five characters "B1 - " are skipped).
            Dim xDiaId As String = Strings.Left(dgv1.CurrentRow.Cells(0).Value, 2)
            Dim xDescripció As String = Mid(dgv1.CurrentRow.Cells(0).Value, 6)
            Dim xTextMsg As String

            ' A blank code can only come from the principal row, so that row is refused before any
            ' dialog opens.
            If Trim(xDiaId) = "" Then
                xTextMsg = Trad(51.012, "El diari Principal no pot ser ni eliminat ni modificat")
                MsgBox(xTextMsg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            '-----------------------------------------
            With pbClsEntradaBox
                .Buidar()

                ' Descriptions may be up to 30 characters, while codes entered in btnNou_Click are
                ' limited to 2.
                .Longitud = 30
                .Títol = Trad(51.002, "Manteniment de Diaris")
                .ÉsPassword = False
                ' The dialog opens with the current description so the user edits it rather than
                ' retyping it.
                .TextEntrat = xDescripció

                .Descripció = Trad("Entreu la descripció del nou diari{ES}Entre la descripción del nuevo diario")
                .ShowDialog()
                xDescripció = .TextEntrat
                .Buidar()
            End With

            ' An empty entry is treated as a cancel and leaves the database unchanged.
            If xDescripció = "" Then
                Exit Sub
            Else
                'UPDATE command
                Dim xSQL As String = "UPDATE Diaris SET DiaDescripció = ? where DiaId = ?"
                mConn = New OleDbConnection(LaActual.CadenaConnexió)
                mConn.Open()
                Dim xComm As OleDbCommand = New OleDbCommand(xSQL, mConn)
                xComm.Parameters.AddWithValue("@DiaDescripcio", xDescripció)
                xComm.Parameters.AddWithValue("@DiaId", xDiaId)
                Dim ival As Integer = xComm.ExecuteNonQuery()
                mConn.Close()
                mConn.Dispose()
                ' If the update does not report exactly one row, the grid is not refreshed.
                If ival <> 1 Then ' aquí hi ha un error
                Else
                    Call zOmplirGrid(xDiaId)
                End If
            End If

        Catch ex As Exception
            mConn.Close()
            mConn.Dispose()
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    Private Sub btnNou_Click(sender As Object, e As EventArgs) Handles btnNou.Click
        Dim xRetorn As String = ""
        Dim xDescripció As String = ""

        Try
            With pbClsEntradaBox
                .Buidar()

                ' Two characters matches the code prefix that the grid rows are split on.
                .Longitud = 2
                .Títol = Trad(51.002, "Manteniment de Diaris")
                .ÉsPassword = False

                .Descripció = Trad(51.021, "Entreu el CODI del nou diari")
                .ShowDialog()
                xRetorn = .TextEntrat
                .Buidar()
            End With
            If xRetorn = "" Then
                Exit Sub
            Else
                'INSERT command
                Dim xSql As String = "INSERT INTO Diaris (DiaId, DiaDescripció) VALUES (?, '' )"
                mConn = New OleDbConnection(LaActual.CadenaConnexió)
                mConn.Open()
                Dim xComm As OleDbCommand = New OleDbCommand(xSql, mConn)
                xComm.Parameters.AddWithValue("@DiaId", xRetorn)
                Dim ival As Integer = xComm.ExecuteNonQuery()
                mConn.Close()
                mConn.Dispose()
                If ival <> 1 Then ' aquí hi ha un error
                Else
                    ' Reselecting the new code first matters, because xEditar works on
                    ' dgv1.CurrentRow and would otherwise edit whichever row was current before.
                    Call zOmplirGrid(xRetorn)
                    Call xEditar() ' crida l'edició
                End If
            End If
        Catch ex As Exception
            mConn.Close()
            mConn.Dispose()
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Try

            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            Dim xTextMsg As String
            Dim xDiaId As String = Strings.Left(dgv1.CurrentRow.Cells(0).Value, 2)
            Dim xDescripció As String = Mid(dgv1.CurrentRow.Cells(0).Value, 6)
            If Trim(xDiaId) = "" Then
                xTextMsg = Trad(51.012, "El diari Principal no pot ser ni eliminat ni modificat")
                MsgBox(xTextMsg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The count runs over the read-only connection string; the DELETE below opens a
            ' separate connection with the writable one.
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()
            'PRIMER MIRA SI EL DIARI TE ASSENTAMENTS
            Dim sSql As String = "SELECT Count(AssentCap.AscIdCap) AS xQuants FROM AssentCap WHERE AscDiari = ?"
            Dim command As OleDbCommand = New OleDbCommand(sSql, mConn)
            command.Parameters.AddWithValue("@AscDiari", xDiaId)
            ' ExecuteScalar returns an Object, which is converted implicitly to Integer here.
            Dim xQuants As Integer = command.ExecuteScalar
            mConn.Close()
            mConn.Dispose()
            If xQuants <> 0 Then
                ' The # in the translated text is replaced by the count; for example, 12 lines
                ' gives "Conté 12 línies d'assentament.".
                xTextMsg = Replace(Trad(51.013, "Aquest diari no es pot eliminar; Conté # línies d'assentament."), "#", CStr(xQuants))
                MsgBox(xTextMsg, MsgBoxStyle.Exclamation)
            Else
                ' The prompt repeats the code and description so the user confirms the exact
                ' journal.
                xTextMsg = xDiaId & " - " & xDescripció & fCR(2) & Trad("Segur que voleu eliminar aquest diari ?{ES}Seguro que desea eliminar este diario ?")
                If MsgBox(xTextMsg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    'DELETE command
                    mConn = New OleDbConnection(LaActual.CadenaConnexió)
                    mConn.Open()
                    sSql = "DELETE From Diaris Where DiaId = ?"
                    command = New OleDbCommand(sSql, mConn)
                    command.Parameters.AddWithValue("@DiaId", xDiaId)
                    Dim iResultat As Integer = command.ExecuteNonQuery
                    mConn.Close()
                    mConn.Dispose()
                    If iResultat <> 1 Then
                        'error
                    Else
                        ' Called without a code, so no particular row is reselected after the
                        ' deletion.
                        Call zOmplirGrid()
                    End If
                End If
            End If
        Catch ex As Exception
            mConn.Close()
            mConn.Dispose()
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        ' Runs for every cell that is painted. Any row whose first two characters are spaces,
        ' which includes the principal row, is shown gray.
        If Strings.Left(dgv1.Rows(e.RowIndex).Cells(0).Value, 2) = "  " Then
            e.CellStyle.BackColor = Color.Gray
        End If
    End Sub
End Class
