''' <summary>
''' Shows the bank records from ccBancs in a read-only grid and returns the chosen one to the caller
''' through the shared pb variables. On load it restores the saved window size and position,
''' translates the captions, opens a read-only connection, takes the code to preselect from pbTriat
''' and clears it, then fills the grid and moves the current cell to that code. The Accept button, a
''' double-click and Enter in the grid all go through zAcceptar, which copies the current row's
''' code, account and name into the pb variables and closes the form. Cancel closes without writing
''' anything. The connection opened in Load stays open for the form's lifetime and is closed in
''' FormClosing.
''' </summary>
Public Class frmBancsTria
    Private mSelect As String
    Private mGridAdapt As OleDb.OleDbDataAdapter
    Private mGridTable As DataTable
    ''' <summary>
    ''' Opened in Me_Load and used by zOmplirGrid; this form closes and disposes it in
    ''' Me_FormClosing.
    ''' </summary>
    Private mConexió As OleDb.OleDbConnection
    ''' <summary>
    ''' The bank code to preselect, copied from pbTriat when the form loads.
    ''' </summary>
    Private mTriaId As String
    ''' <summary>
    ''' Row index of mTriaId in the sorted view, or -1 when that code is not in the table.
    ''' </summary>
    Private mFilaGrid As Integer

    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' Saves under Me.Name, the same key that Me_Load reads back from.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            mConexió.Close()
            mConexió.Dispose()

        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)                                    ' restaurar posició de l'última execució GemWin
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)                                  ' restaurar posició de l'última execució GemWin
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)         ' restaurar amplada de l'última execució GemWin
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)     ' restaurar altura de l'última execució GemWin

            Text = Trad(Tag, Text, False)

            ' Only controls whose Tag is non-empty are translated, and only top-level ones,
            ' because Me.Controls does not include controls nested inside containers.
            For Each x In Me.Controls
                If x.tag <> "" Then x.text = Trad(x.tag, x.text, False)
            Next

            mConexió = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConexió.Open()

            ' pbTriat is cleared after it is read, so if the user cancels, the caller finds it
            ' empty rather than still holding the code it passed in.
            mTriaId = pbTriat
            pbTriat = ""

            zOmplirGrid()

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Sub zOmplirGrid()
        Try
            ' The four account parts are joined with " - " into one computed column, xCC, which
            ' gets its own grid column below.
            mSelect = "SELECT BanCodi, BanNom, BanIbanPrefix, BanCCEntitat & ' - ' & BanCCOficina & ' - ' & BanCCControl & ' - ' & BanCCCompte AS xCC, BanBic, BanCompte From ccBancs Order by BanCodi"

            mGridAdapt = New OleDb.OleDbDataAdapter(mSelect, mConexió)
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)

            ' DataView.Find searches on the Sort key and throws when no Sort is set, so this line
            ' must come before the Find call below.
            mGridTable.DefaultView.Sort = "BanCodi"

            With dgv1

                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                ' Binding the table auto-generates one grid column per SELECT field, named after
                ' its alias, and the Columns("...") lookups below depend on those names.
                .DataSource = mGridTable
                .RowHeadersWidth = 25

                ' Para fijar las cabeceras de las columnas
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            End With

            With dgv1.Columns("BanCodi")
                .Width = 43
                .HeaderText = Trad(22, "Codi")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With dgv1.Columns("BanNom")
                .Width = 160
                .HeaderText = Trad(10, "Descripció")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With dgv1.Columns("BanIbanPrefix")
                .Width = 40
                .HeaderText = "IBAN"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With dgv1.Columns("xCC")
                .Width = 160
                .HeaderText = "C.C."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With dgv1.Columns("BanBic")
                .Width = 100
                .HeaderText = "BIC"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With dgv1.Columns("BanCompte")
                .Width = 80
                .HeaderText = Trad(9, "Compte")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            ' la Fila del Grid Actiu:
            mFilaGrid = mGridTable.DefaultView.Find(mTriaId)
            ' The grid is bound to the same DefaultView, so a view index is also a grid row index.
            ' For example, with codes 001, 002 and 005, a preselected "005" gives index 2, and the
            ' current cell becomes column 0 of row 2.
            If mFilaGrid >= 0 Then
                dgv1.CurrentCell = dgv1(0, mFilaGrid)
            End If

        Catch ex As Exception
            MsgBox("zOmplirGrid" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Sub zAcceptar()
        Try
            ' When the grid has no current row, for example an empty table, nothing is written and
            ' the form simply closes, leaving pbTriat empty.
            If Not IsNothing(dgv1.CurrentRow) Then
                pbTriat = dgv1.CurrentRow.Cells("BanCodi").Value
                pbTriatCompteCodi = dgv1.CurrentRow.Cells("BanCompte").Value
                pbTriatDescripció = dgv1.CurrentRow.Cells("BanNom").Value
                ' només aquest es pot editar si el comptable es pot triar des del botó d'escollir entre els seus comptes
                pbTriatCompteDescripció = dgv1.CurrentRow.Cells("BanNom").Value
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox("xAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click
        zAcceptar()
    End Sub
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        zAcceptar()
    End Sub
    Private Sub dgv1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyDown
        Select Case e.KeyCode

            Case Keys.Enter
                ' Suppressing the key stops the grid from moving its current row down one line
                ' before zAcceptar reads it.
                e.SuppressKeyPress = True
                zAcceptar()

        End Select
    End Sub
End Class
