' Shows a picker listing items from the Partides table (ParId, ParCodi, ParDesc), limited to the
' items linked to one budget through PressupostPartides when mPreId is set. Load reads the rows
' once into pbTable and closes the connection, so typing in txtBusca filters only that in-memory
' table's default view. Accepting, by button, double-click or Enter, copies the current row into
' the shared pbTriatId, pbTriat and pbTriatDescripció values and sets pbAcceptat. Cancelling
' clears those shared values instead. Callers must set mPreId before the form loads, because Load
' reads it.
Imports System.Data.OleDb
Public Class frmSeleccionaPartides
    Private mClsFrmPartides As New clsGwPartides
    Private mSelect As String
    Private mTriaCodi As String
    Private mFilaGrid As Integer
    Private mPrimeraActivació As Boolean

    Public pbConexió As OleDbConnection
    Public pbTable As DataTable
    Public pbAdapt As OleDbDataAdapter
    Public pbRow As DataRow
    Public pbCommandBuilder As OleDbCommandBuilder

    Public pbAcceptat As Boolean
    ''' <summary>
    ''' Non-empty means "only this budget's items"; it goes through CLng, so it must hold a number.
    ''' </summary>
    Public mPreId As Object
    Public mParCodi As String
    Private Sub frmSeleccionaPartides_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim w As Object
        Dim lcColumn1() As DataColumn

        Me.Text = "Selecciona Partida"
        ' Position is read from the values that FormClosing saves under the form's name.
        Me.Top = FormSettingTop(Me.Name, 150, 0, pbYmax * 0.75)
        Me.Left = FormSettingLeft(Me.Name, 300, 0, pbXmax * 0.75)

        ' The caption and every control whose Tag is set are translated, with the Tag used as the
        ' key.
        If Me.Tag <> "" Then
            Me.Text = Trad(Me.Tag, Me.Text, False)
        End If
        For Each w In Me.Controls
            If w.tag <> "" Then w.text = Trad(w.tag, w.text, False)
        Next

        txtBusca.Text = ""
        ' With a budget, the left join plus the PrePPreId filter keeps only items linked to that
        ' budget.
        If mPreId <> "" Then
            mSelect = "Select ParId, ParCodi, ParDesc from Partides p" &
                    " left join PressupostPartides pp on pp.PrePParId = p.ParId" &
                    " Where pp.PrePPreId = ?" & " Order by ParId"
        Else
            mSelect = "Select ParId, ParCodi, ParDesc from Partides Order by ParId"
        End If

        pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
        pbConexió.Open()
        pbAdapt = New OleDbDataAdapter(mSelect, pbConexió)
        ' OleDb binds by position to the single "?", so the parameter's name has no effect.
        If mPreId <> "" Then
            pbAdapt.SelectCommand.Parameters.AddWithValue("@PrePPreId", CLng(mPreId))
        End If
        pbTable = New DataTable
        pbAdapt.Fill(pbTable)
        ' The connection is closed straight after Fill; from here on the grid and the filter work
        ' on the detached table.
        pbConexió.Close()
        ReDim lcColumn1(0)
        lcColumn1(0) = pbTable.Columns("ParId")
        ' The filter set in txtBusca_TextChanged acts on this same sorted view.
        pbTable.DefaultView.Sort = "ParId"

        With dgv1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .DataSource = pbTable
            .RowHeadersWidth = 25
            .EnableHeadersVisualStyles = False
            .ColumnHeadersVisible = True
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy

        End With
        Dim lcContador As Integer
        ' Starting at -1 gives display order 0, 1, 2: code, description, then ID.
        lcContador = -1
        With dgv1.Columns("ParCodi")
            lcContador += 1
            .DisplayIndex = lcContador
            .MinimumWidth = 90
            .HeaderText = Trad("Codi{ES}Código", "", False)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With dgv1.Columns("ParDesc")
            lcContador += 1
            .DisplayIndex = lcContador
            .MinimumWidth = 300
            .HeaderText = Trad("Descripció{ES}Descripción", "", False)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        With dgv1.Columns("ParId")
            lcContador += 1
            .DisplayIndex = lcContador
            .Width = 60
            .HeaderText = "ID"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        ' Reset so that closing by any other route reports no selection.
        pbAcceptat = False
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        xAcceptar()
    End Sub
    Private Sub xAcceptar()

        Dim frmPressupostPartides As New frmPressupostPartides

        Try
            ' If the filter leaves the grid empty, there is no current row, so the form closes
            ' with pbAcceptat False and the shared values unchanged.
            If Not IsNothing(dgv1.CurrentRow) Then
                pbTriatId = dgv1.CurrentRow.Cells("ParId").Value
                pbTriat = dgv1.CurrentRow.Cells("ParCodi").Value
                pbTriatDescripció = dgv1.CurrentRow.Cells("ParDesc").Value
                frmPressupostPartides.parId = pbTriatId

                pbAcceptat = True
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox("xAcceptar" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub
    Private Sub dgv1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        xAcceptar()
    End Sub

    Private Sub dgv1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from moving to the next row before CurrentRow is
            ' read.
            e.SuppressKeyPress = True
            xAcceptar()
        End If
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        pbTriat = ""
        pbTriatDescripció = ""
        pbTriatId = 0
        Me.Close()
    End Sub

    Private Sub txtBusca_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBusca.TextChanged

        If txtBusca.Text = "" Then
            pbTable.DefaultView.RowFilter = Nothing
        Else
            ' Quotes are doubled first, then wildcards are escaped. The description matches
            ' anywhere, the code only as a prefix: typing 10% gives "ParCodi like '10[%]%'".
            pbTable.DefaultView.RowFilter = "ParDesc like '%" & xEscapaLike(txtBusca.Text.Replace("'", "''")) & "%' Or ParCodi like '" & xEscapaLike(txtBusca.Text.Replace("'", "''")) & "%'"
        End If
    End Sub
    ''' <summary>
    ''' Wraps *, %, [ and ] in brackets so the DataView expression treats them literally, e.g. "a*b"
    ''' becomes "a[*]b".
    ''' </summary>
    Private Function xEscapaLike(ByVal pText As String) As String
        Dim lcResultat As String = ""
        For Each c As Char In pText
            If c = "*"c OrElse c = "%"c OrElse c = "["c OrElse c = "]"c Then
                lcResultat &= "[" & c & "]"
            Else
                lcResultat &= c
            End If
        Next
        Return lcResultat
    End Function
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Saves position and size under the form's name, which the next Load reads back.
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

End Class
