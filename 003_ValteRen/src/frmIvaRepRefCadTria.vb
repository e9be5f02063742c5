''' <summary>
''' A picker form that lists each distinct combination of IvRNif, IvRNom and a non-blank
''' IvRArrRefCad from IvaRep, and hands the chosen IvRArrRefCad back through the shared pbTriat. On
''' load it restores the saved geometry, translates the captions and opens a read-only connection
''' that stays open until the form closes. It takes the incoming pbTriat as the value to preselect
''' and then clears it. Accept, double-click and Enter all go through zAcceptar, which writes the
''' current row's reference back to pbTriat. Cancel closes without writing, so the caller sees an
''' empty pbTriat.
''' </summary>
Public Class frmIvaRepRefCadTria
    Private mSelect As String
    Private mAdapt As OleDb.OleDbDataAdapter
    Private mTable As DataTable
    Private mConn As OleDb.OleDbConnection
    Private mTriaId As String
    Private mFilaGrid As Integer

    Private Sub me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Guardar la configuracion del formulario
            FormSettingsDesar(Name, Left, Top, Width, Height)

            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            MsgBox(Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, 675, 675, pbXmax)
            Height = FormSettingHeight(Name, 422, 422, pbYmax)

            ' Only the form and controls with a non-empty Tag are translated; the others keep
            ' their designer text.
            Text = Trad(Tag, Text, False)
            For Each ctr In Me.Controls
                If ctr.tag <> "" Then ctr.text = Trad(ctr.tag, ctr.text, False)
            Next
            ' The connection is kept in a field because the adapter below uses it after Load
            ' returns, and FormClosing disposes it.
            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()

            ' pbTriat is both input and output: it is copied and then cleared so that closing
            ' without accepting returns an empty value.
            mTriaId = pbTriat
            pbTriat = ""
            zOmplirGrid()

        Catch ex As Exception
            MsgBox(Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub zOmplirGrid()
        Try
            ' Appending '' turns a Null reference into an empty string before Trim, so Null and
            ' all-blank references are both left out. Grouping on all three columns drops repeated
            ' rows, but one NIF with two references still gives two rows.
            Dim mSelect As String = "SELECT IvRNif, IvRNom, IvRArrRefCad From IvaRep Where Trim([IvRArrRefCad] & '') <> '' GROUP BY IvaRep.IvRNif, IvaRep.IvRNom, IvaRep.IvRArrRefCad"
            mAdapt = New OleDb.OleDbDataAdapter(mSelect, mConn)
            mTable = New DataTable
            mAdapt.Fill(mTable)
            ' This sort orders the grid by reference and is also required by the Find call further
            ' down.
            mTable.DefaultView.Sort = "IvRArrRefCad"

            With dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .DataSource = mTable
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            End With

            With dgv1.Columns("IvRArrRefCad")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 150
                .HeaderText = Trad(1650.23, "Ref.Cadastral", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = 0
            End With

            With dgv1.Columns("IvRNif")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 80
                .HeaderText = Trad(121, "Nif", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = 1
            End With

            With dgv1.Columns("IvRNom")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 120
                .HeaderText = Trad(29, "Nom", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = 2
            End With

            ' Find searches the view's sort column, so it relies on the Sort set above and matches
            ' mTriaId against IvRArrRefCad. It returns -1 when nothing matches, and the grid keeps its
            ' default current cell. Row positions in the view match grid rows because the grid
            ' shows the table's DefaultView.
            mFilaGrid = mTable.DefaultView.Find(mTriaId)
            If mFilaGrid >= 0 Then dgv1.CurrentCell = dgv1(0, mFilaGrid)

        Catch ex As Exception
            MsgBox(Name & "_Load.zOmplirGrid" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub zAcceptar()
        Try
            ' When the table is empty there is no current row, so pbTriat stays empty as cleared
            ' in Load, and the form still closes.
            If Not IsNothing(dgv1.CurrentRow) Then pbTriat = dgv1.CurrentRow.Cells("IvRArrRefCad").Value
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
        ' This reads CurrentRow rather than e.RowIndex, so double-clicking a column header accepts
        ' the row that is already current.
        zAcceptar()
    End Sub

    Private Sub dgv1_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Without this, Enter would move the grid to the next row before zAcceptar reads
            ' CurrentRow, and the row below would be returned.
            e.SuppressKeyPress = True
            zAcceptar()
        End If
    End Sub
End Class
