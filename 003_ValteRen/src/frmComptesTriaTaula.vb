''' <summary>
''' A picker form that loads every account from the Comptes table (code, description, NIF, debit and
''' credit rounded to two decimals) into a read-only grid, lets the user narrow it from a search box
''' and returns the chosen row through shared variables. Load fills the grid and, when an earlier
''' choice exists in pbTriatCompteCodi, moves the selection to it. Accepting by button or
''' double-click copies code and description into pbTriatCompteCodi and pbTriatDescripció, while
''' cancelling clears them. Searching filters the in-memory table's DefaultView, so the database is
''' read again only on Enter or after a new account is created.
''' </summary>
Public Class frmComptesTriaTaula
    Private mSelect, mTriaCodi As String : Private mFilaGrid As Integer
    Private mPrimeraActivació As Boolean
    Private mGridAdapt As OleDb.OleDbDataAdapter
    Private mGridTable As DataTable
    Private mTotalAdapt As OleDb.OleDbDataAdapter
    Private mConn As New OleDb.OleDbConnection

    Private Sub frmComptesTriaTaula_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Trad("Selecciona un Compte{ES}Seleccione una Cuenta")
        ' Position is read under the form's name, the same key FormSettingsDesar writes when the
        ' form closes.
        Me.Top = FormSettingTop(Me.Name, 150, 0, pbYmax * 0.75)
        Me.Left = FormSettingLeft(Me.Name, 300, 0, pbXmax * 0.75)
        ' Any control with a non-empty Tag gets its text passed through Trad keyed by that tag.
        If Not Me.Tag = "" Then Me.Text = Trad(Me.Tag, Me.Text)
        For Each lControl In Me.Controls
            If lControl.tag <> "" Then lControl.text = Trad(lControl.Tag, lControl.Text)
        Next lControl
        '
        zOmplirGrid()
        ' The earlier choice is restored only when the grid has rows and a code was set before
        ' this form opened.
        If dgv1.Rows.Count > 0 Then
            If pbTriatCompteCodi <> "" Then zDGVSituarSeleccionat(pbTriatCompteCodi)
        End If
    End Sub
    Private Sub zDGVSituarSeleccionat(ByVal xTriat As String)

        ' Cells.Item(0) is the ComCodi column because it comes first in the SELECT, so this is an
        ' exact match on the code. The scan stops at the first match, and with no match the
        ' selection is left as it is.
        For i = 0 To dgv1.Rows.Count - 1
            If dgv1.Rows(i).Cells.Item(0).Value = xTriat Then
                dgv1.CurrentCell = dgv1.Item(0, i)
                dgv1.Rows(i).Selected = True
                Exit For
            End If
        Next i
    End Sub
    Private Function zOmplirGrid()
        ' The aliases ComDeure and ComHaver are the names the column setup below looks up, so they
        ' must stay in step with it.
        mSelect = "SELECT ComCodi, ComDescripció, ComNif, ROUND(ComDeure13, 2) AS ComDeure, ROUND(ComHaver13,2) AS ComHaver FROM Comptes" _
                     & " ORDER BY ComCodi"
        Dim lICol = 0
        ' Each call opens a fresh connection that is closed and disposed once the table is filled.
        mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
        mConn.Open()
        mGridAdapt = New OleDb.OleDbDataAdapter(mSelect, mConn)
        '
        mGridTable = New DataTable
        mGridAdapt.Fill(mGridTable)
        ' The grid is unbound before Rows.Clear, because clearing rows on a data-bound grid
        ' throws.
        dgv1.DataSource = Nothing
        dgv1.Rows.Clear()
        BS_DGV.DataSource = mGridTable
        BS_DGV.Filter = ""
        dgv1.ReadOnly = True
        dgv1.DataSource = BS_DGV
        dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '
        With dgv1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersWidth = 25
            .EnableHeadersVisualStyles = False
            .ColumnHeadersVisible = True
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
        End With
        '
        With dgv1.Columns("ComCodi")
            .DisplayIndex = lICol
            Me.Visible = True
            .MinimumWidth = 90
            .HeaderText = Trad("Codi{ES}Código")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        lICol += 1
        With dgv1.Columns("ComDescripció")
            .DisplayIndex = lICol
            Me.Visible = True
            .MinimumWidth = 300
            .HeaderText = Trad("Descripció{ES}Descripción")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        lICol += 1
        With dgv1.Columns("ComNif")
            .DisplayIndex = lICol
            Me.Visible = True
            .MinimumWidth = 60
            .HeaderText = "NIF"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        lICol += 1
        With dgv1.Columns("ComDeure")
            .DisplayIndex = lICol
            Me.Visible = True
            .MinimumWidth = 50
            .HeaderText = "D"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        lICol += 1
        With dgv1.Columns("ComHaver")
            .DisplayIndex = lICol
            Me.Visible = True
            .MinimumWidth = 50
            .HeaderText = "H"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        ' Codes shorter than three characters get a pale yellow background, so "57" is highlighted
        ' and "572" is not.
        For Each lRow As DataGridViewRow In dgv1.Rows
            If Not IsNothing(lRow.Cells("ComCodi").Value) Then
                If lRow.Cells("ComCodi").Value.ToString.Length < 3 Then lRow.DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End If
        Next
        '
        mConn.Close() : mConn.Dispose()
        mGridAdapt.Dispose()
        mGridTable.Dispose()
        '
        Me.Cursor = Cursors.Default
        txtBusca.Focus()
        '
        'treballarem l'esdeveniment DataBindingcomplete
        AddHandler dgv1.DataBindingComplete, AddressOf dgv1_DataBindingComplete
    End Function
    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        xAcceptar()
    End Sub
    Private Sub xAcceptar()
        Dim lfrmPress As New frmPressupostPartides
        Try
            ' With no current row the shared values keep what they held, and the form still
            ' closes.
            If Not IsNothing(dgv1.CurrentRow) Then
                pbTriatCompteCodi = dgv1.CurrentRow.Cells("ComCodi").Value
                pbTriatDescripció = dgv1.CurrentRow.Cells("ComDescripció").Value
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox("xAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        '
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Cancelling resets all four shared choice values, so the caller sees an empty code.
        pbTriat = "" : pbTriatDescripció = "" : pbTriatId = 0 : pbTriatCompteCodi = ""
        Me.Close()
    End Sub
    Private Sub txtBusca_TextChanged(sender As Object, e As EventArgs) Handles txtBusca.TextChanged
        If txtBusca.Text = "" Then
            mGridTable.DefaultView.RowFilter = Nothing
        Else
            ' Single quotes are doubled to keep the filter literal valid, and [, ], * and % are
            ' wrapped in brackets so LIKE treats them as plain text, turning "10%" into "10[%]".
            Dim lBusca As String = System.Text.RegularExpressions.Regex.Replace(txtBusca.Text.Replace("'", "''"), "[\[\]*%]", "[$0]")
            ' Code and NIF searches match a prefix, while the description search matches anywhere
            ' in the text. If no option is checked, the filter is left unchanged.
            If optC.Checked Then mGridTable.DefaultView.RowFilter = "ComCodi like '" & lBusca & "%'"
            If optD.Checked Then mGridTable.DefaultView.RowFilter = "ComDescripció like '%" & lBusca & "%'"
            If optN.Checked Then mGridTable.DefaultView.RowFilter = "ComNif like '" & lBusca & "%'"
        End If
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNou.Click
        ' After a successful creation the grid is reloaded and the selection moves to whatever
        ' pbTriatCompteCodi holds at that point.
        If NouCompte() Then
            zOmplirGrid()

            For i = 0 To dgv1.Rows.Count - 1
                If dgv1.Rows(i).Cells.Item(0).Value = pbTriatCompteCodi Then
                    dgv1.CurrentCell = dgv1.Item(0, i)
                    dgv1.Rows(i).Selected = True
                    Exit For
                End If
            Next i
        End If
    End Sub
    Private Sub txtBusca_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBusca.KeyPress
        ' Enter reloads the grid from the database, which also drops the current filter because a
        ' new table is bound.
        If Asc(e.KeyChar) = 13 Then zOmplirGrid()
        ' KeyPress fires before the text changes, so an empty box means this key is the first
        ' character. A digit, such as "4", switches to code search, and any other key switches to
        ' description search unless NIF search is already chosen.
        If txtBusca.Text = "" Then
            If e.KeyChar >= "0" And e.KeyChar <= "9" Then optC.Checked = True Else If Not optN.Checked Then optD.Checked = True
        End If
    End Sub
    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        ' A double-click on the column header has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        xAcceptar()
    End Sub

    Private Sub frmComptesTriaTaula_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Key presses and clicks on the form or grid send focus back to the search box, so typing
        ' keeps filtering.
        txtBusca.Focus()
    End Sub
    Private Sub dgv1_Click(sender As Object, e As EventArgs) Handles dgv1.Click
        txtBusca.Focus()
    End Sub
    Private Sub frmComptesTriaTaula_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        txtBusca.Focus()
    End Sub
    ''' <summary>
    ''' Rebinding, such as a filter change, rebuilds the grid rows and drops their styles, so the
    ''' under-three-character highlight is applied again here.
    ''' </summary>
    Private Sub dgv1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        For Each lRow As DataGridViewRow In dgv1.Rows
            If Not IsNothing(lRow.Cells("ComCodi").Value) Then
                If lRow.Cells("ComCodi").Value.ToString.Length < 3 Then lRow.DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End If
        Next
    End Sub

End Class
