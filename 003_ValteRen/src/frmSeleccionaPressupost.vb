''' <summary>
''' Lists budgets (Pressupost rows) so the user can pick one, optionally limited to those linked to
''' a partida id or a centre code that the caller sets before the form loads. Load builds the query,
''' fills pbTable through an OleDb adapter on a connection that stays open until the form closes,
''' and lays out the grid. Typing in the search box filters the table's default view. Accepting by
''' button, double-click or Enter all goes through xAcceptar, which copies the current row into
''' pbTriatId, pbTriat and pbTriatDescripció and sets pbAcceptat, while Cancel clears those three
''' values.
''' </summary>
Public Class frmSeleccionaPressupost
Public mParId As String 'Per filtra per partida
Public mCenCodi As Object 'Per filtrar per un centre
Public mParCodi As String
Public pbAcceptat As Boolean

Private mClsFrmPartides As New clsGwPartides
Private mSelect As String 'Select del datagridview per obtenir els registres dels que es pot seleccionar
Private mTriaCodi As String
Private mFilaGrid As Integer
Private mPrimeraActivació As Boolean
Public pbConexió As OleDb.OleDbConnection
Public pbTable As DataTable
Public pbAdapt As OleDb.OleDbDataAdapter
Public pbRow As DataRow
Public pbCommandBuilder As OleDb.OleDbCommandBuilder

    Private Sub frmSeleccionaPressupost_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Camps() As DataColumn

        Me.Text = Trad("Selecciona un Pressupost{ES}Selecciona un Presupuesto", "", False)
        'Posició incial del formulari
        Me.Top = FormSettingTop(Me.Name, 150, 0, pbYmax * 0.75)
        Me.Left = FormSettingLeft(Me.Name, 300, 0, pbXmax * 0.75)

        'Traduir formulari
        If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
        For Each ctl In Me.Controls
            If ctl.tag <> "" Then
                ctl.text = Trad(ctl.tag, ctl.text, False)
            End If
        Next

        txtBusca.Text = ""

        'Definició de la sentència select segons el filtre que es desitjes
        'En el moment que se seleccionin filtres per aconseguir la consulta, afegir-los, o bé amb el where, o amb AND
        Dim mParametre As Object = Nothing
        ' When mParId is set, only budgets with a PressupostPartides row for that partida are
        ' listed, and the id is converted to Long to fill the single ? placeholder, so a
        ' non-numeric mParId makes CLng throw.
        If mParId <> "" Then mSelect = "Select PreId, PreCodi, PreDesc from Pressupost p left join PressupostPartides pp on p.PreId = pp.PrePPreId Where pp.PrePParId = ? Order by p.PreCodi" : mParametre = CLng(mParId)
        ' The centre filter runs after the partida one and overwrites both the query and the
        ' parameter, so when both are set only the centre filter applies; distinct keeps one row
        ' per budget even when several PressupostCentres rows match.
        If mCenCodi <> "" Then mSelect = "Select distinct PreId, PreCodi, PreDesc from Pressupost p left join PressupostCentres pc on p.PreId = pc.PreCenPreId Where pc.PreCenCodi = ?" & " Order by p.PreCodi" : mParametre = CStr(mCenCodi)
        ' With no filter set, every budget is listed and mParametre stays Nothing, so no parameter
        ' is added below.
        If mParId = "" And mCenCodi = "" Then mSelect = "Select PreId, PreCodi, PreDesc from Pressupost Order by PreCodi"

        pbConexió = New OleDb.OleDbConnection(LaActual.CadenaConnexió) : pbConexió.Open()
        pbAdapt = New OleDb.OleDbDataAdapter(mSelect, pbConexió)
        ' OleDb parameters are positional, so the "?" name has no effect; exactly one value is
        ' added, matching the single placeholder in either filtered query.
        If mParametre IsNot Nothing Then pbAdapt.SelectCommand.Parameters.AddWithValue("?", mParametre)
        pbTable = New DataTable
        pbAdapt.Fill(pbTable)

        'Primary Key
        ReDim Camps(0)
        Camps(0) = pbTable.Columns("PreId")

        'ordenació
        pbTable.DefaultView.Sort = "PreCodi"

        'muntar DataGridView
        With Me.dgv1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .DataSource = pbTable
            .RowHeadersWidth = 25
            .EnableHeadersVisualStyles = False
            .ColumnHeadersVisible = True
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
        End With

        'Disseny
        Dim mNumColumnes As Integer = -1
        With dgv1.Columns("PreCodi")
            mNumColumnes += 1
            .DisplayIndex = mNumColumnes
            .MinimumWidth = 90
            .HeaderText = Trad("Codi{ES}Código", "", False)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With dgv1.Columns("PreDesc")
            mNumColumnes += 1
            .DisplayIndex = mNumColumnes
            .MinimumWidth = 300
            .HeaderText = Trad("Descripció{ES}Descripción", "", False)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        With dgv1.Columns("PreId")
            mNumColumnes += 1
            .DisplayIndex = mNumColumnes
            .Width = .MinimumWidth
            .HeaderText = "ID"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        pbAcceptat = False
    End Sub

    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        xAcceptar()
    End Sub

    Private Sub xAcceptar()
        Dim mFrmPreDades As New frmPressupostPartides

        Try
            ' With no current row, for example when the filter hides every row, nothing is copied
            ' and pbAcceptat stays False, but the form still closes.
            If Not IsNothing(dgv1.CurrentRow) Then
                pbTriatId = dgv1.CurrentRow.Cells("PreId").Value
                pbTriat = dgv1.CurrentRow.Cells("PreCodi").Value
                pbTriatDescripció = dgv1.CurrentRow.Cells("PreDesc").Value
                pbAcceptat = True
            End If

            Me.Close()
        Catch ex As Exception
            MsgBox("xAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        xAcceptar()
    End Sub

    Private Sub dgv1_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from moving to the next row before the current
            ' row is read.
            e.SuppressKeyPress = True
            xAcceptar()
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pbTriat = ""
        pbTriatDescripció = ""
        pbTriatId = Nothing
        Me.Close()
    End Sub

    Private Sub txtBusca_TextChanged(sender As Object, e As EventArgs) Handles txtBusca.TextChanged
        If txtBusca.Text = "" Then
            ' Setting the filter to Nothing shows all rows again.
            pbTable.DefaultView.RowFilter = Nothing
        Else
            Dim mBusca As String = fEscapaFiltre(txtBusca.Text)
            ' Descriptions match anywhere and codes only at their start; typing "12" shows codes
            ' "120" and "12A" plus any description containing "12".
            pbTable.DefaultView.RowFilter = "PreDesc like '%" & mBusca & "%' Or PreCodi like '" & mBusca & "%'"
        End If
    End Sub

    ''' <summary>
    ''' Prepares user text for the RowFilter LIKE pattern by wrapping each of the characters * % [ ]
    ''' in brackets and doubling single quotes so they cannot end the string literal; for example,
    ''' "50%'s" becomes "50[%]''s".
    ''' </summary>
    Private Function fEscapaFiltre(ByVal pText As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In pText
            Select Case ch
                Case "*"c, "%"c, "["c, "]"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False

            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            ' This closes the connection opened in Load, which stays open for the whole life of
            ' the form.
            If pbConexió IsNot Nothing Then pbConexió.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
