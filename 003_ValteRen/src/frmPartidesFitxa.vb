''' <summary>
''' A form for editing one record whose code the caller puts in mParCodi. On Load it restores its
''' saved bounds, sets the captions of its controls from Trad, loads the record through a
''' clsGwPartides instance and copies the code and description into the text boxes. btnSortir writes
''' the edited values back through the same instance and then closes. mCarregat, shared by both
''' handlers, keeps the form from saving when loading failed. Closing the form saves its bounds.
''' </summary>
Public Class frmPartidesFitxa

#Region "Declaracions"
    ''' <summary>
    ''' Passed to Carregar during Load, so it has to be set before the form is shown.
    ''' </summary>
    Public mParCodi As String
    Private mClsFrmPartides As New clsGwPartides
    ''' <summary>
    ''' Becomes True only after Load finishes without an exception.
    ''' </summary>
    Private mCarregat As Boolean
    Private mAuxAdapt As OleDb.OleDbDataAdapter
    Private mAuxTable As DataTable
    Private mAuxCommandBuilder As OleDb.OleDbCommandBuilder
#End Region

#Region "Form"

#Region "FormClosing"
    Private Sub frmDPartida_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores the bounds under the form's name, which is where the FormSetting calls in
            ' Load read them back.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

#Region "Load"
    Private Sub frmPartides_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            mCarregat = False
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Name, Height, MinimumSize.Height, pbYmax)
            ' Emplena controls
            Text = Trad(1360, "Partida")
            Text = Trad(Tag, "", True)
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text)
                ' The match ignores case. Children are set only inside controls whose names start
                ' with "grp", and nesting deeper than that level is not visited.
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                    For Each ctlGrp In ctl.Controls
                        If ctlGrp.tag <> "" Then ctlGrp.text = Trad(ctlGrp.tag, ctlGrp.text)
                    Next
                End If
            Next
            mClsFrmPartides.Carregar(LaActual, mParCodi)
            With mClsFrmPartides
                Me.txtParCodi.Text = .ParCodi
                Me.txtParDesc.Text = .ParDesc
            End With
            ' Set last, so an exception earlier in Load leaves it False.
            mCarregat = True
        Catch ex As Exception
            MsgBox(Me.Name & " _Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Try
            ' If Load failed, the form closes without calling Desar, so half-filled fields are
            ' never written.
            If Not mCarregat Then
                Me.Close()
                Exit Sub
            End If
            With mClsFrmPartides
                ' The code is trimmed, but the description is stored exactly as typed.
                .ParCodi = Trim(Me.txtParCodi.Text)
                .ParDesc = Me.txtParDesc.Text
                ' If Desar throws, the Close call below is skipped and the form stays open after
                ' the message.
                .Desar(LaActual)
            End With
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " _Sortir" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Procediments"

    ''' <summary>
    ''' Fills dgvPartides with the rows whose Valor equals the code box. It does nothing when that
    ''' box is blank or holds only spaces.
    ''' </summary>
    Private Sub zLlegirPartides()
        Dim mFiTaula As String
        Dim mConnexioStr As String
        If Trim(txtParCodi.Text) = "" Then Exit Sub
        mConnexioStr = LaActual.CadenaConnexió
        Dim connexio As New OleDb.OleDbConnection(mConnexioStr)
        connexio.Open()
        mFiTaula = "SELECT ParCodi, ParDesc FROM Partides "
        mFiTaula = mFiTaula & "Where Valor = ? "
        mFiTaula = mFiTaula & "Order by ParCodi"
        Dim adaptador As New OleDb.OleDbDataAdapter(mFiTaula, connexio)
        ' OleDb binds parameters by position to the "?" placeholder, so the name "@Valor" is only
        ' a label.
        adaptador.SelectCommand.Parameters.AddWithValue("@Valor", txtParCodi.Text)
        Dim taula As New DataTable()
        adaptador.Fill(taula)
        dgvPartides.DataSource = taula
        dgvPartides.ColumnHeadersVisible = False
        With dgvPartides.Columns("ParCodi")
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
        With dgvPartides.Columns("ParDesc")
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
    End Sub

#End Region

End Class
