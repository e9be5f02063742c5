''' <summary>
''' Shows one record from the Partides table and lets the user edit and save its code and
''' description. The caller sets mParCodi before the form loads. Load restores the saved window
''' geometry, translates captions, loads the record through clsGwPartides into the text boxes, and
''' then calls zLlegirPartides, which uses those text boxes to fill the grid. The exit button writes
''' the text boxes back through Desar. Closing the form stores its geometry and unchecks the menu
''' entry.
''' </summary>
Public Class frmSeleccionaPartida
    Public mPreId As String
    Public mParCodi As String
    Dim mClsFrmPartides As New clsGwPartides
    Dim mClsFrmPressupost As New clsGwPressupost
    Dim mCarregat As Boolean
    Dim mAuxAdapt As OleDb.OleDbDataAdapter
    Dim mAuxTable As DataTable
    Dim mAuxCommandBuilder As OleDb.OleDbCommandBuilder

    Private Sub frmPartides_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' mCarregat becomes True only after the whole load succeeds; any exception here is
            ' reported and leaves it False.
            mCarregat = False
            ' Position and size are read back from settings kept under the form's name, which
            ' FormSettingsDesar writes when the form closes.
            Me.Top = FormSettingTop(Me.Name, 150, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 300, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)
            Me.Text = Trad(Me.Tag, "", True)
            '
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                    For Each ctlg In ctl.Controls
                        If ctlg.tag <> "" Then ctlg.text = Trad(ctlg.tag, ctlg.text, False)
                    Next
                End If
            Next

            ' The record's code and description go into the text boxes first, because
            ' zLlegirPartides builds its query from txtParCodi.
            mClsFrmPartides.Carregar(LaActual, mParCodi, Nothing)
            With mClsFrmPartides
                txtParCodi.Text = .ParCodi
                txtParDesc.Text = .ParDesc
            End With
            zLlegirPartides()
            mCarregat = True
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Try
            With mClsFrmPartides
                ' The code is trimmed and the description is stored as typed. If Desar throws, the
                ' message is shown and the form stays open.
                .ParCodi = Trim(txtParCodi.Text)
                .ParDesc = txtParDesc.Text
                .Desar(LaActual, Nothing)
            End With
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " " & "_Sortir" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zLlegirPartides()
        ' With a blank code the grid is never bound, so it keeps whatever it showed before.
        If Trim(txtParCodi.Text) = "" Then Exit Sub
        '
        Using auxConexio As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            auxConexio.Open()
            Dim auxSQLComanda As String
            Dim auxSQLDa As OleDb.OleDbDataAdapter
            Dim auxTable As New DataTable
            '
            auxSQLComanda = "SELECT ParCodi, ParDesc FROM Partides Where ParCodi = ? Order by ParCodi"
            auxSQLDa = New OleDb.OleDbDataAdapter(auxSQLComanda, auxConexio)
            auxSQLDa.SelectCommand.Parameters.AddWithValue("Valor", txtParCodi.Text)

            auxSQLDa.Fill(auxTable)
            '
            dgvPartides.DataSource = auxTable
            dgvPartides.ColumnHeadersVisible = False
            With dgvPartides.Columns("ParCodi") : .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : End With
            If dgvPartides.Columns.Contains("ParDesc") Then dgvPartides.Columns("ParDesc").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End Using
    End Sub
    ''' <summary>
    ''' This handler runs for every way the form closes, including btnSortir's Me.Close.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
