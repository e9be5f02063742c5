' Shows a read-only grid of currencies read from a Jet database over OLE DB, and passes the chosen
' currency code back through the shared pbTriat variable. On load, the form restores its saved
' position and size, translates its captions and opens a read-mode connection. It then takes the
' code to highlight from pbTriat, clears pbTriat, fills the grid and moves the cursor to that
' code. The Accept button, a double-click or Enter copies the current row's DivCodi into pbTriat
' and closes the form. Cancel closes it with pbTriat still empty.
Imports System.Data.OleDb
Imports System.Windows.Forms
Public Class frmDivisesTria
    Dim mSelect As String
    Dim mGridAdapt As OleDbDataAdapter              ' poso Adapt Table i View perquè serveixin sense aixó pels find
    ''' <summary>
    ''' Kept as a field so that its DefaultView can be sorted and searched by Find after the grid is
    ''' bound.
    ''' </summary>
    Dim mGridTable As DataTable
    Dim mConexió As OleDbConnection
    Dim mCadenaConnexió As String
    ''' <summary>
    ''' Code received from the caller, used only to position the grid after it is filled.
    ''' </summary>
    Dim mTriaId As String
    ''' <summary>
    ''' Grid row index returned by Find, or -1 when the code is absent.
    ''' </summary>
    Dim mFilaGrid As Integer
    '-----------------------------------------------------------------------
    '  EVENT FormClosing
    '-----------------------------------------------------------------------
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            mConexió.Close()
            mConexió.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    '-----------------------------------------------------------------------
    '  EVENT LOAD
    '-----------------------------------------------------------------------
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Obj As Object
        Try
            ' .top i .left no es poden fer amb screen.width i height perquè el client pot travessar la frontera
            '            i això fa que l'enquadrament falli; ho faig amb pbxmax i pbymax que venen del Form de Menú o GirNavega
            '            que ja és sabut que és a la pantalla
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)
            '
            Me.Text = Trad(Me.Tag, Me.Text, False)
            ' Only the form's direct child controls are visited, and a control whose Tag is empty
            ' keeps its designer text.
            For Each Obj In Me.Controls
                If Obj.tag <> "" Then Obj.text = Trad(Obj.tag, Obj.text, False)
            Next
            '
            mCadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Mode=Read;Data Source=" & pbGwDadCamí & ";Jet OLEDB:Database Password=;"
            mConexió = New OleDbConnection(mCadenaConnexió)
            mConexió.Open()
            ' pbTriat is both input and output, so it is cleared here; a cancelled or failed
            ' choice then returns an empty string.
            mTriaId = pbTriat
            pbTriat = ""
            '
            zOmplirGrid()
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Sub zOmplirGrid()
        Try
            ' The query text comes from pbCnsDivises and must return every column named below. Any
            ' missing column throws, and the catch then skips the rest of the grid setup.
            mGridAdapt = New OleDbDataAdapter(CStr(pbCnsDivises), mConexió)
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)
            ' Sorting by DivCodi fixes the row order the grid shows through the bound view, and it
            ' is also the key that DefaultView.Find searches on.
            mGridTable.DefaultView.Sort = "DivCodi"
            With dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                '
                '  DataSource
                .DataSource = mGridTable
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            End With
            ' The DisplayIndex values 0 to 4 set the visible column order regardless of the order
            ' of the query's columns.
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
            dgv1.Columns("DivCanvi1Euro").Visible = False
            '
            '  Posició de la fila triada: per defecte la 1ª
            ' Solució que va bé perquè la clau és complerta.
            mFilaGrid = mGridTable.DefaultView.Find(mTriaId)
            If mFilaGrid >= 0 Then dgv1.CurrentCell = dgv1.Item(0, mFilaGrid)
            '
        Catch ex As Exception
            MsgBox("frmDivisesTria_Load.zOmplirGrid" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Sub zAcceptar()
        Try
            ' CurrentRow is Nothing when the query returned no rows, and the form then closes
            ' without setting pbTriat.
            If Not IsNothing(dgv1.CurrentRow) Then              ' hi ha algo triat i no és una altra cosa
                pbTriat = dgv1.CurrentRow.Cells("DivCodi").Value
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox("xAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    '-----------------------------------------------------------------------
    ' EVENT CLICK
    '-----------------------------------------------------------------------
    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click
        zAcceptar()
    End Sub
    '-----------------------------------------------------------------------
    ' EVENT CLICK
    '-----------------------------------------------------------------------
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    '-----------------------------------------------------------------------
    ' EVENT DOUBLECLICK
    '-----------------------------------------------------------------------
    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        ' The current row is accepted whatever cell was double-clicked, so a double-click on a
        ' header also accepts it.
        zAcceptar()
    End Sub
    '-----------------------------------------------------------------------
    ' EVENT KEYDOWN PER CAPTURAR RETURN
    '-----------------------------------------------------------------------
    Private Sub dgv1_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Without suppressing the key, the grid would also handle Enter by moving to the next
            ' row, and the wrong currency could be returned.
            e.SuppressKeyPress = True
            zAcceptar()
        End If
    End Sub

End Class
