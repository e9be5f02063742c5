''' <summary>
''' A picker that lists agent codes and names from the ccAgents table and hands the chosen pair back
''' through pbTriat and pbTriatDescripció. On load it restores the saved window geometry, applies
''' Trad to captions and opens a connection kept until closing. It then takes the incoming code from
''' pbTriat, clears it and fills the grid, preselecting that code's row. Accept, double-click and
''' Enter all run zAcceptar, which copies the current row and closes. Cancel just closes, so pbTriat
''' stays as cleared on load.
''' </summary>
Public Class frmccAgentsTria
    Private mSelect As String
    Private mGridAdapt As OleDb.OleDbDataAdapter
    Private mGridTable As DataTable
    Private mConexió As OleDb.OleDbConnection
    ''' <summary>
    ''' Code received through pbTriat at load, used only to find the row to preselect.
    ''' </summary>
    Private mTriaId As String
    Private mFilaGrid As Integer

    Private Sub frmAgentsTria_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Left, Top, Width, Height)

            mConexió.Close()
            mConexió.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmAgentsTria_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Me.Name, 400, 400, pbXmax)
            Height = FormSettingHeight(Me.Name, 422, 422, pbYmax)


            Text = Trad(Tag, Text, False)
            ' Only the form's top-level controls are walked, so controls nested inside containers
            ' keep their captions.
            For Each ctr As Object In Controls
                If ctr.tag <> "" Then ctr.text = Trad(ctr.tag, ctr.text, False)
            Next
            mConexió = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mConexió.Open()
            '
            mTriaId = pbTriat
            ' Clearing here means any close other than zAcceptar with a current row returns an
            ' empty pbTriat.
            pbTriat = ""
            '
            zOmplirGrid()
        Catch ex As Exception
            MsgBox("frmAgents_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Sub zOmplirGrid()
        Try
            mSelect = "SELECT AgCodi, AgNom From ccAgents Order by AgCodi"

            mGridAdapt = New OleDb.OleDbDataAdapter(mSelect, mConexió)
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)

            ' DefaultView.Find searches the sort key, so this sort must stay on AgCodi. For
            ' example, a passed code "A03" gives that row's view index, and an unknown or empty
            ' code gives -1.
            mGridTable.DefaultView.Sort = "AgCodi"

            With Me.dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .DataSource = mGridTable
                .RowHeadersWidth = 25
                .AutoResizeColumns()
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            End With

            With dgv1.Columns("AgCodi")
                .HeaderText = Trad(22, "Codi", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With dgv1.Columns("AgNom")
                .HeaderText = Trad(10, "Nom", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            mFilaGrid = mGridTable.DefaultView.Find(mTriaId)

            ' The grid is bound to the table's default view, so the view index from Find is also
            ' the grid row index.
            If mFilaGrid >= 0 Then Me.dgv1.CurrentCell = Me.dgv1(0, mFilaGrid)

        Catch ex As Exception
            MsgBox("zOmplirGrid" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Sub zAcceptar()
        Try
            ' CurrentRow is Nothing when the table has no rows. The form still closes, and pbTriat
            ' keeps the value cleared on load.
            If Not IsNothing(dgv1.CurrentRow) Then
                pbTriat = dgv1.CurrentRow.Cells("AgCodi").Value
                pbTriatDescripció = dgv1.CurrentRow.Cells("AgNom").Value
            End If

            Me.Close()

        Catch ex As Exception
            MsgBox("xAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        zAcceptar()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        zAcceptar()
    End Sub

    Private Sub dgv1_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marks the Enter key as handled, so the key only triggers the selection.
            e.SuppressKeyPress = True
            zAcceptar()
        End If
    End Sub
End Class
