' Shows the AgCodi and AgNom columns of ccAgents in a read-only grid and lets the user edit, add
' or delete rows. On load the form restores its saved bounds, translates its captions through
' Trad, then fills the grid. Editing opens frmCCAgent modally for the selected code. The grid is
' then reloaded and the same code is selected again. A new row is created blank and opened
' straight away in the editor. Deletion asks for confirmation and reloads the record before
' removing it.
Option Strict Off
Option Explicit On
Public Class frmCCAgents

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The bounds are stored under the form's name, the same key Me_Load reads them back with.
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try
            ' The last argument for Top and Left is three-quarters of pbYmax or pbXmax, whereas
            ' Width and Height pass the full values.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 350, 350, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 400, 400, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, False)

            ' Only direct children of the form are visited, and only those with a non-empty Tag
            ' are translated; ctl is late-bound under Option Strict Off.
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
            Next ctl

            ' carregar grid
            zOmplirGrid()

        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the whole table each time; xAgCodi, if given and found, becomes the selected row.
    ''' </summary>
    Public Sub zOmplirGrid(Optional ByVal xAgCodi As String = "")
        Dim Conn As OleDb.OleDbConnection = Nothing
        Dim Adp As OleDb.OleDbDataAdapter = Nothing
        Try
            Conn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            Conn.Open()
            Dim SQLdm As String = "SELECT AgCodi, AgNom From ccAgents Order by AgCodi"
            Adp = New OleDb.OleDbDataAdapter(SQLdm, Conn)
            Dim Dset As New DataTable
            Adp.Fill(Dset)

            ' DefaultView.Find needs a Sort on the searched column, and it returns -1 when the
            ' code is absent, including the empty default.
            Dset.DefaultView.Sort = "AgCodi"

            With dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False

                .DataSource = Dset

                .RowHeadersWidth = 25

                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            End With

            With dgv1.Columns("AgCodi")
                .Width = 70
                .HeaderText = Trad(22, "Codi", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("AgNom")
                .Width = 200
                .HeaderText = Trad(10, "Descripció", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            If Dset.Rows.Count > 0 Then
                Dim xPos As Integer = Dset.DefaultView.Find(xAgCodi)
                If xPos >= 0 Then
                    ' The grid shows the DataTable through its sorted DefaultView, so the view
                    ' position Find returns is also the grid row index.
                    dgv1.CurrentCell = dgv1(0, Math.Max(0, xPos))
                End If
            End If

            Conn.Close()
            Conn.Dispose()
            Adp.Dispose()
            Dset.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Covers the error path; on success Conn and Adp were already disposed above, and
            ' disposing them again is harmless.
            If Conn IsNot Nothing Then Conn.Dispose()
            If Adp IsNot Nothing Then Adp.Dispose()
        End Try
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        xEditar()
    End Sub

    Private Sub dgv1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        xEditar()
    End Sub

    Private Sub xEditar()
        Try
            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            ' The code is read before the dialog opens, because reloading the grid afterwards
            ' replaces CurrentRow.
            Dim xC As String = dgv1.CurrentRow.Cells("AgCodi").Value

            Dim F As New frmCCAgent
            F.mAgCodi = xC
            F.ShowDialog()
            F.Dispose()

            ' Refreshes any changes from the dialog and keeps the edited code selected.
            zOmplirGrid(xC)

        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    Private Sub btnNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNou.Click
        Dim xM As New clsGWCCAgent
        Try

            Dim xC As String = xM.EntraCodiNou()
            ' An empty code from EntraCodiNou means nothing was entered, so no record is created.
            If xC = "" Then Exit Sub

            With xM
                .AgCodi = xC
                .AgNom = ""
                ' The order matters: zOmplirGrid(xC) makes the new row current, so xEditar then
                ' opens the editor on it rather than on the previous selection.
                If .Crear(LaActual) Then
                    zOmplirGrid(xC)
                    xEditar()
                End If
            End With


        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        Try
            If IsNothing(dgv1.CurrentRow) Then Exit Sub
            Dim xC As String = dgv1.CurrentRow.Cells("AgCodi").Value
            ' DefaultButton2 makes No the default answer, so pressing Enter cancels the deletion.
            If MsgBox(Trad("Segur que voleu eliminar aquest registre ?{ES}Seguro que desea eliminar este registro ?", "", True) & fCR(2) & xC & fCR(1) & dgv1.CurrentRow.Cells("AgNom").Value & "", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
            Dim xM As New clsGWCCAgent
            With xM
                ' The record is reloaded by code and deleted only if Carregar leaves AgCodi
                ' non-empty. The grid is then refilled with no code to select.
                .Carregar(LaActual, xC)
                If .AgCodi <> "" Then
                    If .Eliminar(LaActual) Then
                        zOmplirGrid()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
