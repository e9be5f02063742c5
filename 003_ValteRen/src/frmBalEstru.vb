' Lists balance structure headers in a read-only grid and opens child dialogs to create, edit,
' import, run or delete them, reloading the grid after each one. The public flag mCostos chooses
' between the EstruBalCap and EstruBalCapC tables. It is passed to the add, edit and import
' dialogs and to the header class. Load reads it, so it must be set before the form is shown.
' zCarregarDGV is the only place that reads the list: it opens a fresh read-only connection in the
' shared mConn field and closes it before returning. The reorder button renumbers every header
' through clsGwEstruBalCap and then flips the signs with one SQL update.
Imports System.ComponentModel
Imports System.Reflection

Public Class frmBalEstru

    ''' <summary>
    ''' True switches the queries, the header class calls and the child forms to the cost variant,
    ''' EstruBalCapC.
    ''' </summary>
    Public mCostos As Boolean

    ''' <summary>
    ''' Shared connection field; zCarregarDGV and btnOrdenar each replace it with a new connection,
    ''' and FormClosing closes it only if it is still open.
    ''' </summary>
    Dim mConn As New OleDb.OleDbConnection
    Dim mCapAdapt As OleDb.OleDbDataAdapter
    Dim mCapTable As DataTable
    Dim mPrimeraActivació As Boolean
    Dim mCapSel As String

    Private Sub BtnExecutar_Click(sender As Object, e As EventArgs) Handles btnExecutar.Click
        Try
            ' Running needs a selected row; with none, a message is shown and no dialog opens.
            If IsNothing(dgv.CurrentRow) Then
                MsgBox(modGemWinComú.Trad("Seleccioneu una estructura{ESP}Seleccione una estructura", "", False), MsgBoxStyle.OkCancel)
                Exit Sub
            End If

            ' The cost variant has its own run dialog; both dialogs receive only the selected
            ' header id, not the cost flag.
            If mCostos Then
                Dim frm As New frmBalEstruExecCost
                With frm
                    .mEstrCapId = dgv.CurrentRow.Cells("EstrCapId").Value
                    .ShowDialog()
                    .Dispose()
                End With
            Else
                Dim frm As New frmBalEstruExec
                With frm
                    .mEstrCapId = dgv.CurrentRow.Cells("EstrCapId").Value
                    .ShowDialog()
                    .Dispose()
                End With
            End If

        Catch ex As Exception
            ' Every handler reports errors this way, with the form and method name, and does not
            ' rethrow them.
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub BtnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    Private Sub BtnNova_Click(sender As Object, e As EventArgs) Handles btnNova.Click
        Try
            Dim frm As New frmBalEstruAlta
            With frm
                .mCostos = mCostos
                .ShowDialog()
                .Dispose()
                ' Reloaded with no id, so no row is explicitly reselected after adding.
                zCarregarDGV()
            End With

        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Try
            Dim xResposta As MsgBoxResult
            ' Without a selected row the button does nothing; the prompt shows the id and
            ' description before asking for confirmation.
            If Not IsNothing(dgv.CurrentRow) Then
                Dim xMsg As String = dgv.CurrentRow.Cells("EstrCapId").Value & fCR(1) & dgv.CurrentRow.Cells("EstrCapDescripció").Value & fCR(2) & Trad(108, "Voleu esborrar aquest registre ?", False)
                xResposta = MsgBox(xMsg, MsgBoxStyle.YesNo)
                If xResposta = MsgBoxResult.Yes Then
                    Dim xBalCap As New clsGwEstruBalCap
                    ' Deletion goes through the header class with LaActual and the cost flag, and
                    ' the grid is then reloaded from the database.
                    xBalCap.Eliminar(LaActual, dgv.CurrentRow.Cells("EstrCapId").Value, mCostos, Nothing)
                    zCarregarDGV()
                End If
            End If

        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnOrdenar_Click(sender As Object, e As EventArgs) Handles btnOrdenar.Click

        Try
            Dim xBalCap As New clsGwEstruBalCap

            ' Renumbering takes two passes so that a new id never equals an old positive id still
            ' in the table. Each row, in the grid's current order, first gets a negative id (-1,
            ' -2, ...), and one UPDATE then negates them all. For example, grid ids 5, 2, 9 become
            ' -1, -2, -3 and then 1, 2, 3.
            Dim i As Integer = -1
            Dim xEstrCapId As Integer
            Dim xId As Long
            Dim xSQL As String

            For Each fila As DataGridViewRow In dgv.Rows

                xEstrCapId = fila.Cells("EstrCapId").Value

                ' The header is loaded by its old id, and Desar receives that old id as the key
                ' while EstrCapId holds the new negative one.
                xBalCap.Carregar(LaActual, xEstrCapId, mCostos)
                xBalCap.EstrCapId = i
                xBalCap.Desar(LaActual, xEstrCapId, mCostos)
                i -= 1
            Next fila

            'Tornem a positiu els identificadors renumerats en negatiu
            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            ' This uses the writable connection string, unlike zCarregarDGV. The UPDATE negates
            ' every id in the table, so it depends on the loop having turned every row negative;
            ' the grid shows the whole table, so each row is covered.
            mConn.Open()

            If mCostos Then
                xSQL = "UPDATE EstruBalCapC SET EstrCapCId = -EstrCapCId"
            Else
                xSQL = "UPDATE EstruBalCap SET EstrCapId = -EstrCapId"
            End If

            Dim cmdBch As New OleDb.OleDbCommand(xSQL, mConn)
            xId = cmdBch.ExecuteNonQuery
            mConn.Close()
            mConn.Dispose()

            ' The new ids 1 to n follow the order the grid had when the button was pressed.
            zCarregarDGV()

        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        ' The import dialog gets the cost flag, and the grid is reloaded afterwards whatever the
        ' dialog did.
        Dim frm As New frmBalEstruImport
        With frm
            .mCostos = mCostos
            .ShowDialog()
            .Dispose()
            zCarregarDGV()
        End With
    End Sub

    Private Sub BtnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        Try
            If IsNothing(dgv.CurrentRow) Then
                MsgBox(modGemWinComú.Trad("Seleccioneu una estructura{ESP}Seleccione una estructura", "", False), MsgBoxStyle.OkCancel)
                Exit Sub
            End If

            Dim frm As New frmBalEstruEdit
            With frm
                .mEstrCapId = dgv.CurrentRow.Cells("EstrCapId").Value
                .mCostos = mCostos
                .ShowDialog()
                .Dispose()
            End With
            ' The edited id is read from the current row before the reload replaces the data
            ' source, and zCarregarDGV then selects that row again.
            zCarregarDGV(dgv.CurrentRow.Cells("EstrCapId").Value)

        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Name, Left, Top, Width, Height)
            ' zCarregarDGV normally leaves mConn closed, so this matters only if an exception
            ' stopped it before the close.
            If mConn.State <> ConnectionState.Closed Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.mPrimeraActivació = True
        Try
            'Canvis de configuració de la finestra (size, location, etc)
            'Cada formulari del programa es configura amb les seves coordenades respectives
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            'Amplada i alçada del formulari del programa
            Width = FormSettingWidth(Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            'Canvi d'idioma dels controls del formulari
            If pbIdiomaActual <> "CA" Then
                ' The Tag holds the key passed to Trad along with the current text; controls with
                ' an empty Tag keep their caption.
                If Me.Tag <> "" Then
                    Me.Text = Trad(Me.Tag, Me.Text, False)
                End If
                For Each ctl As Object In Me.Controls
                    If ctl.tag <> "" Then
                        ctl.text = Trad(ctl.tag, ctl.text, False)
                    End If
                    ' Only controls whose name starts with "groupbox" (in any case) have their
                    ' children translated, and only one level deep.
                    Select Case LCase(Strings.Left(ctl.name, 8))
                        Case "groupbox"
                            For Each ctl1 As Object In ctl.Controls
                                If ctl1.tag <> "" Then
                                    ctl1.text = Trad(ctl1.tag, ctl1.text, False)
                                End If
                            Next
                    End Select
                Next
            End If

            zCarregarDGV()

        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zCarregarDGV(Optional xId As Long = 0)
        Try
            Dim xPosCurRow As Integer = 0
            ' xId = -1 keeps the same row position: the current row index is remembered before the
            ' reload. A positive xId selects the row with that id, and 0 selects nothing
            ' explicitly.
            If xId = -1 Then
                If Not IsNothing(dgv.CurrentRow) Then xPosCurRow = dgv.CurrentRow.Index
            End If

            If mConn.State <> ConnectionState.Closed Then mConn.Close()
            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()
            If mCostos Then
                ' The cost table's columns are aliased to the non-cost names, so the column setup
                ' below and every Cells("EstrCapId") lookup work for both tables.
                mCapSel = "Select EstrCapCId as EstrCapId, EstrCapCDescripció as EstrCapDescripció From EstruBalCapC Order by EstrCapCId"
            Else
                ' The column setup below addresses EstrCapId and EstrCapDescripció by name, so
                ' EstruBalCap must contain both.
                mCapSel = "Select * From EstruBalCap Order by EstrCapId"
            End If

            mCapAdapt = New OleDb.OleDbDataAdapter(mCapSel, mConn)
            mCapTable = New DataTable
            mCapAdapt.Fill(mCapTable)
            With dgv
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .DataSource = mCapTable
                .RowHeadersWidth = 25
            End With

            With dgv.Columns("EstrCapId")
                .Width = 30
                .HeaderText = "Id"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With dgv.Columns("EstrCapDescripció")
                .Width = 200
                .HeaderText = Trad(10, "Descripció", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            ' Fill has already copied the rows into memory, so the adapter and connection are
            ' released while the grid stays bound to the table.
            mCapAdapt.Dispose()
            mCapTable.Dispose()
            mConn.Close()
            mConn.Dispose()

            If xId <> 0 Then
                For Each fila As DataGridViewRow In dgv.Rows
                    If xId > 0 Then
                        If fila.Cells("EstrCapId").Value = xId Then
                            dgv.CurrentCell = fila.Cells("EstrCapId")
                            Exit For
                        End If
                    Else
                        ' If the reloaded table has fewer rows than the remembered position,
                        ' nothing matches and the selection is left as binding set it.
                        If fila.Index = xPosCurRow Then
                            dgv.CurrentCell = fila.Cells("EstrCapId")
                            Exit For
                        End If
                    End If
                Next fila
            End If

        Catch ex As Exception
            MsgBox(Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' Double-clicking any cell opens the edit dialog for the current row, the same as the
        ' modify button.
        Call BtnModificar_Click(sender, e)
    End Sub

End Class
