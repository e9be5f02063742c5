' Maintains the Excepcionals table, which links a three-letter type code to account codes, through
' two grids: a fixed list of types built at load and the accounts assigned to the selected type,
' reloaded whenever a type cell is entered. The New and Delete buttons write to the table with the
' read-write connection string and then reload the accounts grid, while all reads use the
' read-only string. On closing, the whole table is copied into LaActual.Excepcionals as
' type-plus-account strings and the window bounds are saved. Type rows can be reordered by
' dragging, using three form fields shared by the mouse and drag handlers.
Option Explicit On
Imports System.Data.OleDb
Imports System.Math
Imports GemBasic
Public Class frmAssignacioComptesEspecials
    Dim mPrimeraActivacio As Boolean

    ''' <summary>
    ''' Refreshes the in-memory copy as the form goes away, so assignments added or deleted here
    ''' reach LaActual.Excepcionals; any failure is reported and also skips saving the window
    ''' bounds, since that call sits inside the same Try.
    ''' </summary>
    Private Sub frmAssignacioComptesEspecials_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Desa les posicions i mides
        Dim conPer As OleDbConnection, Da As OleDbDataAdapter
        Dim An As DataTable
        Dim sSQL As String
        Dim I As Integer
        Try
            'Obro la cadena
            conPer = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            conPer.Open()
            'Inicio
            Da = New OleDbDataAdapter() : An = New DataTable
            I = 0
            ' Ordered by type and then account, so the slots fill grouped by type.
            sSQL = "Select * from Excepcionals Order by ExcTipus, ExcCompte"
            Da = New OleDbDataAdapter(sSQL, conPer)
            Da.Fill(An)
            'Allibero els vectors
            For I = 0 To 99
                LaActual.Excepcionals(I) = ""
            Next
            If An.Rows.Count > 0 Then
                I = 0
                For Each aRow As Object In An.Rows
                    If (aRow("ExcTipus") & "") <> "" Then
                        ' The type is padded or cut to exactly three characters before the account
                        ' is appended, e.g. type IVR and account 47700 give IVR47700, and a
                        ' two-letter type XY gives "XY " followed by the account.
                        LaActual.Excepcionals(I) = Microsoft.VisualBasic.Left(aRow("ExcTipus") & Space(3), 3) & aRow("ExcCompte")
                    End If
                    I += 1
                Next
            End If
            'Allibero
            An.Clear() : An.Dispose() : Da.Dispose()
            conPer.Close() : conPer.Dispose()


            ' CONTROL DE POSICIONS
            modFuncions.FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub


    Private Sub me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivacio = True
            'obtenir posició inicial de l´arxiu de disseny

            Me.Top = modFuncions.FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = modFuncions.FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)

            Me.Width = modFuncions.FormSettingWidth(Me.Name, Me.Width, MinimumSize.Width, pbXmax)
            Me.Height = modFuncions.FormSettingHeight(Me.Name, Me.Height, MinimumSize.Height, pbYmax)


            ' CARREGUEM LES INFORMACIONS DEL CONTROLS DEL FORMULARI
            Me.Text = Trad(Me.Tag, Me.Text, True)
            '
            'cargar los items
            For Each ctrl As Object In Me.Controls
                ' Only controls that carry a Tag get their text passed through Trad.
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text, False)
            Next

            ' The type list is built here, not read from the database: each row holds a
            ' three-letter code and its translated description, and users can neither edit, add
            ' nor delete rows.
            With dgvTipus
                .Rows.Clear()
                .ColumnCount = 2
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = False
                .RowTemplate.Height = 20
                .RowHeadersVisible = False
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                With .Columns(0)
                    .Name = Trad("Tipus{ES}Tipo", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Width = 35
                    .ReadOnly = True
                End With
                With .Columns(1)
                    .Name = Trad(10, "Descripcio", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DefaultCellStyle.Format = "0"
                    .Width = 300
                    .ReadOnly = True

                End With
                ' The code in column 0 is what CellEnter and btnNou pass as the type, so it must
                ' match the values stored in ExcTipus.
                .Rows.Add("IVR", Trad(1058.511, "IVA Repercutit", False))
                .Rows.Add("IVS", Trad(1058.512, "IVA Suportat", False))
                .Rows.Add("IXR", Trad(1058.541, "IVA Repercutit pendent de meritació per criteri de caixa", False))
                .Rows.Add("IXS", Trad(1058.542, "IVA Suportat pendent de meritació per criteri de caixa", False))
                .Rows.Add("CLR", Trad(1058.517, "Clients/deutors vinculats a l'IVA Repercutit", False))
                .Rows.Add("PRS", Trad(1058.518, "Proveïdors/creditors vinculats a l'IVA Suportat", False))
                .Rows.Add("CLV", Trad(1058.519, "Clients/deutors vinculats a Efectes a Cobrar", False))
                .Rows.Add("PRW", Trad(1058.52, "Proveïdors/creditors vinculats a Efectes a Pagar", False))
                .Rows.Add("HCI", Trad(1058.515, "Hisenda Pública creditora per IVA", False))
                .Rows.Add("HDI", Trad(1058.516, "Hisenda Pública deutora per IVA", False))
                .Rows.Add("PIG", Trad(1058.514, "Perdues i Guanys", False))
                .Rows.Add("IRP", Trad(1058.513, "Retencions a Proveïdors a compte d'IRPF", False))
                .Rows.Add("IRC", Trad(1058.533, "Retencions de Clients a compte d'IRPF", False))
                .Rows.Add("DON", Trad(1058.701, "Donacions (model 182)", False))
            End With


        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the Excepcionals rows of one type into dgvComptes and, when xComCodi is given and
    ''' found, makes that account the current cell. The LEFT JOIN keeps assignments whose account is
    ''' not in Comptes, showing them with an empty description.
    ''' </summary>
    Sub zOmplirGridComptes(ByVal xTipus As String, Optional ByVal xComCodi As String = "")
        Try
            Dim conPer As OleDbConnection
            conPer = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            conPer.Open()
            Dim sSQL As String
            sSQL = "SELECT Excepcionals.*, Comptes.ComDescripció FROM Excepcionals LEFT JOIN Comptes ON " & _
                   "Excepcionals.ExcCompte = Comptes.ComCodi Where ExcTipus=? Order by ExcTipus, ExcCompte"

            Dim da As New OleDbDataAdapter(sSQL, conPer)
            ' OleDb parameters are positional, so the name is ignored and this value fills the
            ' single ?.
            da.SelectCommand.Parameters.AddWithValue("@ExcTipus", xTipus)
            Dim dt As New DataTable()
            da.Fill(dt)
            ' DefaultView.Find searches the sort key, so the view must be sorted on ExcCompte; the
            ' grid is bound through the same view, so the index Find returns is also the grid row
            ' index.
            dt.DefaultView.Sort = "ExcCompte"
            With dgvComptes
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .DataSource = dt
                .RowTemplate.Height = 20
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = System.Drawing.Color.Navy
            End With
            ' ExcId and ExcTipus stay in the bound table, only hidden, because btnEliminar reads
            ' both from the current row.
            dgvComptes.Columns("ExcId").Visible = False
            dgvComptes.Columns("ExcTipus").Visible = False
            With dgvComptes.Columns("ExcCompte")
                .Width = 70
                .HeaderText = Trad(22, "Codi", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgvComptes.Columns("ComDescripció")
                .Width = 400
                .HeaderText = Trad(10, "Descripció", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            If dt.Rows.Count > 0 Then
                ' With an empty xComCodi or a code that is not present, Find returns -1 and the
                ' current cell is left where binding placed it.
                Dim Pos As Integer = dt.DefaultView.Find(xComCodi)
                If Pos >= 0 Then
                    dgvComptes.CurrentCell = dgvComptes(2, Max(0, Pos))
                End If
            End If
            conPer.Close() : conPer.Dispose()
            da.Dispose() : dt.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & ".zOmplirGrid" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Entering any cell of a type row reloads the accounts for that type without preselecting one.
    ''' </summary>
    Private Sub dgvTipus_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvTipus.CellEnter
        If Not IsNothing(dgvTipus.CurrentRow) Then
            zOmplirGridComptes(CStr(dgvTipus.CurrentRow.Cells(0).Value), "")
        End If
    End Sub

    ''' <summary>
    ''' The selected account is handed to TriaCompte, and a row is inserted only if a non-empty code
    ''' different from that one comes back; an empty result or the same code inserts nothing.
    ''' </summary>
    Private Sub btnNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNou.Click
        Dim xComDefecte As String = ""
        Dim xComCodi As String = ""
        Dim xSQL1 As String = ""
        Dim xTipus As String = ""
        Dim xRetorn As Integer = 0

        Try
            If IsNothing(dgvTipus.CurrentRow) Then Exit Sub
            xTipus = CStr(dgvTipus.CurrentRow.Cells(0).Value)

            If Not IsNothing(dgvComptes.CurrentRow) Then
                xComCodi = CStr(dgvComptes.CurrentRow.Cells("ExcCompte").Value)
            End If
            xComDefecte = TriaCompte(xComCodi)
            If xComDefecte <> "" And xComDefecte <> xComCodi Then
                '   1. Entrem la informació a la taula
                Dim connect As New OleDbConnection(LaActual.CadenaConnexió)
                connect.Open()
                xSQL1 = "INSERT INTO Excepcionals (ExcTipus, ExcCompte) VALUES (?, ?)"
                Dim Cm1 As New OleDbCommand(xSQL1, connect)
                Cm1.Parameters.AddWithValue("@ExcTipus", xTipus)
                Cm1.Parameters.AddWithValue("@ExcCompte", xComDefecte)
                xRetorn = Cm1.ExecuteNonQuery
                connect.Close()
                connect.Dispose()

                ' The grid is reloaded only when exactly one row was inserted, and the new account
                ' becomes the current cell.
                If xRetorn = 1 Then
                    zOmplirGridComptes(xTipus, xComDefecte)
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " btn_Nou" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected assignment by its ExcId after a Yes/No confirmation that shows the type
    ''' and account code.
    ''' </summary>
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        If IsNothing(dgvComptes.CurrentRow) Then Exit Sub

        Dim xId As Long = 0
        Dim xComCodi As String = ""
        Dim xSQL1 As String = ""
        Dim xTipus As String = ""
        Dim xRetorn As Integer = 0

        xId = CLng(dgvComptes.CurrentRow.Cells("ExcId").Value)
        ' The type comes from the account row itself rather than from dgvTipus, so the reload
        ' below shows the type the deleted row belonged to.
        xTipus = CStr(dgvComptes.CurrentRow.Cells("ExcTipus").Value)
        xComCodi = CStr(dgvComptes.CurrentRow.Cells("ExcCompte").Value)

        Select Case MsgBox(xTipus & "   " & xComCodi & fCR(2) & Trad(108, "Voleu esborrar aquest registre ?", False), vbYesNo)
            Case vbYes
                Dim connect As New OleDbConnection(LaActual.CadenaConnexió)
                Try
                    connect.Open()
                    ' ExcId was already converted to Long, so only a number is concatenated into
                    ' the statement.
                    xSQL1 = "DELETE FROM Excepcionals WHERE ExcId = " & xId
                    Dim Cm1 As New OleDbCommand(xSQL1, connect)
                    xRetorn = Cm1.ExecuteNonQuery
                Catch ex As Exception
                    MsgBox(Me.Name & " btn_Eliminar" & fCR(1) & ex.Message, vbExclamation)
                Finally
                    ' Runs whether or not the DELETE failed; on failure xRetorn stays 0 and the
                    ' grid is not reloaded.
                    connect.Close()
                    connect.Dispose()
                End Try

                If xRetorn = 1 Then
                    zOmplirGridComptes(xTipus)
                End If
        End Select
    End Sub

    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Records the row under the pointer as the drag source and a rectangle of
    ''' SystemInformation.DragSize centred on the click; a 4 by 4 drag size and a click at (100, 50)
    ''' give a rectangle from (98, 48) to (102, 52). A click outside any row gives RowIndex -1 and
    ''' an empty rectangle, which stops MouseMove from starting a drag.
    ''' </summary>
    Private Sub dgvTipus_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvTipus.MouseDown
        fromIndex = dgvTipus.HitTest(e.X, e.Y).RowIndex
        If fromIndex > -1 Then
            'Get the size in device units of a rectangle used  
            'to detect when to start a drag or drop operation 
            Dim dragSize As Size
            dragSize = SystemInformation.DragSize
            'Set the bounds of a 
            'rectangle within which drag operations do not start 
            'Notes A drag or drop operation will start not  
            'immediately when the mouse button is pressed but  
            'when the mousepointer exceeds the bounds of the rectangle.
            dragRect = New Rectangle(New Point(CInt(e.X - (dragSize.Width / 2)), CInt(e.Y - (dragSize.Height / 2))), dragSize)
        Else
            dragRect = Rectangle.Empty
        End If

    End Sub

    Private Sub dgvTipus_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgvTipus.DragDrop
        ' Drop coordinates arrive in screen units and must be converted before hit-testing the
        ' grid.
        Dim clientPoint As Point = dgvTipus.PointToClient(New Point(e.X, e.Y))
        'Reset the target row
        dragIndex = dgvTipus.HitTest(clientPoint.X, clientPoint.Y).RowIndex
        ' Only a Move onto an existing row reorders: the source row is removed and the same row
        ' object reinserted at the target index. No database write follows, so Load rebuilds the
        ' original order next time.
        If e.Effect = DragDropEffects.Move AndAlso dragIndex > -1 Then
            'e.data.GEtData returns an object that must be converted to DataGridviewRow
            Dim selectedRow As DataGridViewRow
            selectedRow = CType(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)
            'remove the row at the fromIndex
            dgvTipus.Rows.RemoveAt(fromIndex)
            'place it at the toIndex from the selected row
            dgvTipus.Rows.Insert(dragIndex, selectedRow)
        End If
    End Sub

    Private Sub dgvTipus_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgvTipus.DragOver
        ' Every drag over the type grid is accepted as a move, which the check in DragDrop relies
        ' on.
        e.Effect = DragDropEffects.Move
    End Sub


    Private Sub dgvTipus_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvTipus.MouseMove
        ' A drag starts only while the left button is held and the pointer has left the rectangle
        ' set in MouseDown; the row dragged is the one recorded in fromIndex.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            'If the mouse moves outside the rectangle,  
            'start the drag and drop operation 
            If (Not dragRect.Equals(Rectangle.Empty) AndAlso (Not dragRect.Contains(e.X, e.Y))) Then
                dgvTipus.DoDragDrop(dgvTipus.Rows(fromIndex), DragDropEffects.Move)
            End If

        End If

    End Sub

    '   DRAG AND DROP

    Dim fromIndex As Integer
    ''' <summary>
    ''' dragIndex holds the drop target found in DragDrop, while fromIndex and dragRect are set in
    ''' MouseDown and read by MouseMove and DragDrop.
    ''' </summary>
    Dim dragIndex As Integer
    Dim dragRect As Rectangle
End Class
