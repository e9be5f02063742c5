''' <summary>
''' Form that lists the bank records from ccBancs in a read-only grid and lets the user add, edit
''' and delete them. Load restores the form's saved position and size, passes the caption and tagged
''' control texts through Trad, then calls zOmplirGrid to fill the grid. Editing opens frmBanc
''' modally for the selected code and then refills the grid with that code reselected. Adding saves
''' a blank clsGwBanc under a new code and then opens it for editing, and deleting asks for
''' confirmation before removing the record and refilling. The form's bounds are saved again on
''' closing.
''' </summary>
Public Class frmBancs
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores the current bounds under the form's Name so the FormSetting calls in Load can
            ' read them back next time.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try


            ' Width and height are given the designer size and MinimumSize, while top and left are
            ' given the fixed values 10 and 0 plus three quarters of pbYmax or pbXmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, False)

            ' Only controls with a non-empty Tag get new text, and Me.Controls holds only
            ' top-level controls, so controls nested inside containers are not visited.
            For Each Ctrl In Me.Controls
                If Ctrl.tag <> "" Then Ctrl.text = Trad(Ctrl.tag, Ctrl.text, False)
            Next

            zOmplirGrid()

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' xBanCodi is the code to select after the refill. If it is empty or not found, Find returns
    ''' -1 and the grid's default current cell is left as it is.
    ''' </summary>
    Sub zOmplirGrid(Optional ByVal xBanCodi As String = "")
        Dim ocnDades As OleDb.OleDbConnection = Nothing
        Try
            ocnDades = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)

            ocnDades.Open()

            ' xCC joins the four account parts with ' - '. For example, the parts 1234, 5678, 90
            ' and 0123456789 become "1234 - 5678 - 90 - 0123456789".
            Dim sSql As String = "SELECT BanCodi, BanNom, BanIbanPrefix, BanCCEntitat & ' - ' & BanCCOficina & ' - ' & BanCCControl & ' - ' & BanCCCompte AS xCC, BanBic, BanCompte" & " From ccBancs Order by BanCodi"


            Dim Da = New OleDb.OleDbDataAdapter(sSql, ocnDades)
            Dim Dt = New Data.DataTable
            Da.Fill(Dt)

            ' DefaultView.Find searches only the sort key, so this sort on BanCodi is needed.
            ' Because the grid binds to this same view, the index Find returns matches the grid
            ' row index.
            Dt.DefaultView.Sort = "BanCodi"

            With dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .DataSource = Dt
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy

                ' These names must match the columns the SQL returns. A missing name makes Columns
                ' return Nothing, and the exception lands in the Catch below.
                With .Columns("BanCodi")
                    .Width = 43
                    .HeaderText = Trad(22, "Codi", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                With .Columns("BanNom")
                    .Width = 160
                    .HeaderText = Trad(10, "Descripció", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                With .Columns("BanIbanPrefix")
                    .Width = 40
                    .HeaderText = "IBAN"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                With .Columns("xCC")
                    .Width = 160
                    .HeaderText = "C.C."
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                With .Columns("BanBic")
                    .Width = 100
                    .HeaderText = "BIC"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                With .Columns("BanCompte")
                    .Width = 80
                    .HeaderText = Trad(9, "Compte", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                If Dt.Rows.Count > 0 Then
                    Dim myRowIndex As Integer = Dt.DefaultView.Find(xBanCodi)
                    If myRowIndex >= 0 Then
                        .CurrentCell = dgv1(0, Math.Max(0, myRowIndex))
                    End If
                End If
            End With

            ocnDades.Close()
            ocnDades.Dispose()
            Da.Dispose()
            Dt.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & ".zOmplirGrid" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs even after an exception, so the connection is released on failure as well. On
            ' success it repeats the earlier Dispose.
            If ocnDades IsNot Nothing Then ocnDades.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The button and a double-click on a cell both go through xEditar.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        xEditar()
    End Sub

    Private Sub dgv1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        xEditar()
    End Sub

    Private Sub xEditar()

        Try
            ' CurrentRow is Nothing when the grid has no rows.
            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            Dim x As String = dgv1.CurrentRow.Cells("BanCodi").Value

            With New frmBanc
                .mBanCodi = x
                ' ShowDialog blocks until the editor closes, so the refill below shows whatever it
                ' wrote and reselects the same code.
                .ShowDialog()
                .Dispose()
            End With

            zOmplirGrid(x)

        Catch ex As Exception
            MsgBox("xEditar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    Private Sub btnNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNou.Click

        Dim oReg As New clsGwBanc

        Try
            ' An empty result means no new code was given, and nothing is created.
            Dim zRes = oReg.EntraCodiNou
            If zRes <> "" Then
                ' Every field is set to an empty string or zero before Crear, so the new record
                ' starts blank apart from its code.
                With oReg
                    .BanCodi = zRes
                    .BanNom = ""
                    .BanRiscMaxim = 0
                    .BanCompte = ""
                    .BanDescompte = ""
                    .BanDiposit = ""
                    .BanCCEntitat = ""
                    .BanCCOficina = ""
                    .BanCCControl = ""
                    .BanCCCompte = ""
                    .BanSufix = ""
                    .BanIdentificadorSEPA = ""
                    .BanIbanPrefix = ""
                    .BanBIC = ""

                    ' The refill must come before xEditar: selecting zRes makes the new row the
                    ' current row, which is the one xEditar opens.
                    If .Crear(LaActual) Then
                        zOmplirGrid(zRes)
                        xEditar()
                    End If

                End With

            End If
        Catch ex As Exception
            MsgBox("btnNou" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        Try
            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            Dim x As String = dgv1.CurrentRow.Cells("BanCodi").Value

            ' DefaultButton2 makes No the default answer, and the prompt shows the record's code
            ' and name.
            If MsgBox(Trad("Segur que voleu eliminar aquest registre ?{ES}Seguro que desea eliminar este registro ?", "", True) & fCR(2) & x & fCR(1) & dgv1.CurrentRow.Cells("BanNom").Value & "", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

                Dim oReg As New clsGwBanc

                With oReg
                    .Carregar(LaActual, x)
                    ' The delete goes ahead only when BanCodi is non-empty after Carregar.
                    If .BanCodi <> "" Then
                        ' The refill passes no code, so the selection goes back to the grid's
                        ' default.
                        If .Eliminar(LaActual) Then zOmplirGrid()
                    End If
                End With

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " btnEliminar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
