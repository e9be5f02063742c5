''' <summary>
''' A picker dialog that loads the detail values of one code table, chosen by mSiiTId, into a
''' read-only grid and returns the choice through the shared pbTriat and pbTriatDescripció
''' variables. On load it runs a parameterized join query in the current language, fills a DataTable
''' and preselects the row whose value equals the incoming pbTriat. Accepting by button,
''' double-click or Enter copies the current row's value and description into those variables and
''' closes the form. Cancelling by button or Escape clears pbTriat. Callers set mSiiTId and pbTriat
''' before showing the form and read the variables after it closes.
''' </summary>
Public Class frmSiiTaulesTria

    Public mSiiTId As String
    Dim mSelect As String
    Dim mAdapt As OleDb.OleDbDataAdapter    'Nou adaptador
    Dim mTable As DataTable
    Dim mPrimaryKeys(0) As DataColumn
    Dim mFilaGrid As Integer

    Private Sub me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)

        'Traduccio del form
        Dim control As Object
        For Each control In Me.Controls
            If control.tag <> "" Then
                control.text = Trad(control.tag, control.text, False)
            End If
        Next

        ' Cleared on every load so a cancel or an empty table leaves no description from an
        ' earlier pick.
        pbTriatDescripció = ""

        'Selecció de dades del que estem editant al formulari
        If pbIdiomaActual = "CA" Or pbIdiomaActual = "AN" Then
            mSelect = "SELECT SiiTaules.SiiTDescripcióCA as xTaulaDescripció, SiiTaules.SiiTId, SiiTaulesDet.SiiTDValor, SiiTaulesDet.SiiTDDescripcióCA as xValorDescripció " &
                      "FROM SiiTaules INNER JOIN SiiTaulesDet ON SiiTaules.SiiTId = SiiTaulesDet.SiiTDTaula WHERE SiiTaules.SiiTId = ? Order by SiiTDValor"
        Else
            mSelect = "SELECT SiiTaules.SiiTDescripcióES as xTaulaDescripció, SiiTaules.SiiTId, SiiTaulesDet.SiiTDValor, SiiTaulesDet.SiiTDDescripcióES as xValorDescripció " &
                      "FROM SiiTaules INNER JOIN SiiTaulesDet ON SiiTaules.SiiTId = SiiTaulesDet.SiiTDTaula WHERE SiiTaules.SiiTId = ? Order by SiiTDValor"
        End If

        mAdapt = New OleDb.OleDbDataAdapter(mSelect, GwMissatges.Conexió)
        ' OleDb binds the ? placeholders by position, so the parameter name is only a label. A
        ' Nothing id is sent as an empty string instead.
        mAdapt.SelectCommand.Parameters.AddWithValue("@SiiTId", If(mSiiTId, ""))

        'Omplir la taula amb les dades de l'adaptador
        mTable = New DataTable
        mAdapt.Fill(mTable)

        ' DefaultView.Find below searches the sort key, so this sort must be set before the
        ' lookup.
        mTable.DefaultView.Sort = "SiiTDValor"

        If mTable.Rows.Count > 0 Then
            ' The title comes from the first row. With no rows the translated title set above
            ' stays.
            Text = mTable.Rows(0).Item("SiiTid") & "  -  " & mTable.Rows(0).Item("xTaulaDescripció")
        End If

        With Me.dgv1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .DataSource = mTable
            .RowHeadersWidth = 25
            .EnableHeadersVisualStyles = False
            .ColumnHeadersVisible = True
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With

        dgv1.Columns.Item("SiiTId").Visible = False
        dgv1.Columns.Item("xTaulaDescripció").Visible = False

        With dgv1.Columns.Item("SiiTDValor")
            .HeaderText = "Cod."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        With dgv1.Columns.Item("xValorDescripció")
            .HeaderText = Trad(10, "Descripció", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        ' Find returns the row index in the sorted view, which is the order the grid shows, or -1
        ' when there is no match. Column 2 is SiiTDValor. For example, with rows 01, 02 and 03 and
        ' an incoming pbTriat of 03, Find returns 2 and the cursor lands on the third row.
        mFilaGrid = mTable.DefaultView.Find(pbTriat)

        If mFilaGrid >= 0 Then
            dgv1.CurrentCell = dgv1(2, mFilaGrid)

        End If

    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        xAcceptar()
    End Sub

    Private Sub xAcceptar()

        Try

            ' With no current row (an empty table), pbTriat keeps its incoming value and the form
            ' just closes.
            If Not IsNothing(dgv1.CurrentRow) Then

                pbTriat = dgv1.CurrentRow.Cells("SiiTDValor").Value
                pbTriatDescripció = dgv1.CurrentRow.Cells("xValorDescripció").Value

            End If

            Me.Close()

        Catch ex As Exception
            MsgBox("xAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub dgv1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick

        xAcceptar()

    End Sub

    Private Sub dgv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's own Enter handling, which would move the
            ' selection down a row.
            e.SuppressKeyPress = True
            xAcceptar()

        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            ' The cancel handler ignores its arguments, so passing Nothing is harmless.
            btnCancelar_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        pbTriat = ""
        Me.Close()
    End Sub
End Class
