''' <summary>
''' Shows the records returned by the pbCnsDivises query in a read-only grid and lets the user add,
''' delete or edit them. Load restores the saved position and size, translates the captions and
''' fills the grid. New, delete and edit each go through clsGwDivisa or the frmDivisa dialog, then
''' call zOmplirGrid again to rebuild the grid from the database. A code can be passed so the
''' affected row becomes current again. Closing stores the geometry under the form's Name, the same
''' key Load reads it back from.
''' </summary>
Public Class frmDivises

  Private Sub frmDivises_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Try
      FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub frmDivises_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
      Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
      Width = FormSettingWidth(Name, 350, 350, pbXmax)
      Height = FormSettingHeight(Name, 400, 400, pbYmax)
      Text = Trad(Tag, Text, False)
      ' Only direct children of the form are visited. Controls placed inside containers keep their
      ' untranslated text.
      For Each ctrl In Controls
        If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text, False)
      Next
      zOmplirGrid()
    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  ''' <summary>
  ''' Rebuilds the grid from scratch on every call. An empty xCodi leaves the current cell wherever
  ''' the new binding puts it.
  ''' </summary>
  Sub zOmplirGrid(Optional ByVal xCodi As String = "")
    Dim odcConnection As OleDb.OleDbConnection = Nothing
    Dim OleConsulta As OleDb.OleDbDataAdapter = Nothing
    Try
      ' The connection is opened read-only. Creating and deleting records happens through
      ' clsGwDivisa, not through this connection.
      Dim cnGwGeneral As String = "Provider=Microsoft.Jet.OLEDB.4.0;Mode=Read;" & "Data Source=" & pbGwDadCamí & ";" & "Jet OLEDB:Database Password=;"
      odcConnection = New OleDb.OleDbConnection(cnGwGeneral)
      odcConnection.Open()
      OleConsulta = New OleDb.OleDbDataAdapter(pbCnsDivises, odcConnection)
      Dim DataTable As New DataTable
      OleConsulta.Fill(DataTable)
      ' The grid binds to the default view, so setting its sort orders the displayed rows by
      ' DivCodi.
      DataTable.DefaultView.Sort = "DivCodi"
      With dgv1
        .ReadOnly = True
        .AllowUserToAddRows = False
        .AllowUserToDeleteRows = False
        .DataSource = DataTable
        .RowHeadersWidth = 25
        .EnableHeadersVisualStyles = False
        .ColumnHeadersVisible = True
        .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
      End With

      ' Columns are looked up by field name. If the query does not return one of these names, the
      ' lookup fails and the rest of the setup is skipped, jumping to the Catch block.
      With dgv1.Columns("DivCodi")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .Width = 43
        .HeaderText = Trad(22, "Codi", True)
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .DisplayIndex = 0
      End With

      With dgv1.Columns("DivDescripció")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .Width = 160
        .HeaderText = Trad(10, "Descripció", True)
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .DisplayIndex = 1
      End With

      With dgv1.Columns("ExprCanvi1Euro")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        .Width = 120
        .HeaderText = "1 Euro"
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .DisplayIndex = 2
      End With

      With dgv1.Columns("ExprCanvi1Div")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        .Width = 120
        .HeaderText = "1 Div"
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .DisplayIndex = 3
      End With

      With dgv1.Columns("DivData")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .Width = 78
        .HeaderText = Trad(8, "Data", True)
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DisplayIndex = 4
      End With

      dgv1.Columns("DivCanvi1Euro").Visible = False 'Només ExprCanvi1Euro

      odcConnection.Close()
      odcConnection.Dispose()
      OleConsulta.Dispose()
      DataTable.Dispose()

      ' Stops at the first row whose code equals xCodi. With no match, the current cell is left
      ' unchanged.
      If xCodi <> "" Then
        For Each Row As DataGridViewRow In dgv1.Rows
          If Row.Cells("DivCodi").Value = xCodi Then
            dgv1.CurrentCell = Row.Cells("DivCodi")
            Exit For
          End If
        Next
      End If

    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    Finally
      ' Repeats the disposal so that an exception thrown before the explicit Dispose calls still
      ' releases the adapter and the connection. Disposing twice does no harm.
      If OleConsulta IsNot Nothing Then OleConsulta.Dispose()
      If odcConnection IsNot Nothing Then odcConnection.Dispose()
    End Try
  End Sub

  Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
    Me.Close()
  End Sub

  Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
    Try
      ' With an empty grid there is no current row, so the click does nothing.
      If IsNothing(dgv1.CurrentRow) Then Exit Sub
      Dim xDivCodi As String = dgv1.CurrentRow.Cells("DivCodi").Value
      ' DefaultButton2 makes No the default answer, so pressing Enter does not delete the record.
      ' The code and description are shown so the user can check which record is affected.
      If MsgBox(Trad("Segur que voleu eliminar aquest registre ?{ES}Seguro que desea eliminar este registro ?", "", True) _
                & fCR(2) & xDivCodi & fCR(1) _
                & dgv1.CurrentRow.Cells("DivDescripció").Value _
                & "", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
      Dim o As New clsGwDivisa
      ' The grid is reloaded only when Eliminar reports success. No code is passed, because the
      ' deleted row no longer exists.
      If o.Eliminar(xDivCodi) Then zOmplirGrid()
    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub btnNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNou.Click
    Dim o As New clsGwDivisa
    Dim xDivCodi As String
    Try
      ' An empty result means no code was entered, and nothing is created.
      xDivCodi = o.EntraCodiNou
      If xDivCodi <> "" Then
        With o
          ' The new record is seeded with its code as the description, today's date and a rate of
          ' 0. It is then opened in the editor so the user can replace these placeholder values.
          .DivCodi = xDivCodi
          .DivDescripció = xDivCodi
          .DivData = Today
          .DivCanvi1Euro = 0
          If .Crear() = True Then
            zOmplirGrid(xDivCodi)
            xEditar()
          End If
        End With
      End If
    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
    xEditar()
  End Sub

  Private Sub dgv1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
    xEditar()
  End Sub

  ''' <summary>
  ''' Shared by the Modify button and a double-click on a cell. Opens frmDivisa modally for the
  ''' current row's code, then reloads the grid and reselects that code, whether or not the dialog
  ''' changed anything.
  ''' </summary>
  Private Sub xEditar()
    Try
      If IsNothing(dgv1.CurrentRow) Then Exit Sub
      Dim xDivCodi As String = dgv1.CurrentRow.Cells("DivCodi").Value
      Dim o As New frmDivisa()
      o.mDivCodi = xDivCodi
      o.ShowDialog()
      ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
      o.Dispose()
      zOmplirGrid(xDivCodi)
    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

End Class
