''' <summary>
''' The form lists bank transfer batch headers in an upper grid and shows the detail lines of the
''' current header in a lower grid. zCarregarDGV loads headers and details through one read-only
''' connection held in mConn, which is rebuilt on every reload and closed when the form closes.
''' Moving between cells re-filters the detail BindingSource to the current header's id. Editing
''' opens frmTransferenciaBancaria modally, then reloads and reselects that header. Creating a new
''' batch stores a record through clsGWTransferBancCap, reloads positioned on it and opens it for
''' editing at once.
''' </summary>
Public Class frmTransferenciesBancaries

    ''' <summary>
    ''' Set in Load and cleared on the first Activated event, so the grids load once and not every
    ''' time the form regains focus, for example after the modal edit dialog closes.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Replaced by a new connection on each zCarregarDGV call and shared by the header and detail
    ''' adapters in that call.
    ''' </summary>
    Private mConn As New OleDb.OleDbConnection
    ''' <summary>
    ''' Header id handed to the edit form; it holds 0 when the grid has no current row or the id
    ''' cell is null.
    ''' </summary>
    Private mTrBnCapId As Long


    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            ' Activated fires again whenever the form is reactivated, so without this flag every
            ' return from a dialog would reload and lose the user's position.
            If mPrimeraActivació Then
                mPrimeraActivació = False
                Call zCarregarDGV()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' Geometry is saved before the connection is released, so a failure while closing the
            ' connection does not lose the window settings.
            Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If


        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            mPrimeraActivació = True

            ' The form name is passed with a fallback and a range. For Top and Left the range runs
            ' from 0 to three quarters of pbYmax or pbXmax. For the size it runs from the
            ' designer's MinimumSize up to the full pbXmax or pbYmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            ' Each Trad call uses the Tag as the translation key and passes the current text as
            ' the fallback.
            Me.Text = Trad(Me.Tag, Me.Text, True)

            '% Traduir els menús
            For Each ToolStripMenuItem1 As ToolStripMenuItem In MenuStrip1.Items
                '% Traducció del menú principal
                If Not IsNothing(ToolStripMenuItem1.Tag) Then ToolStripMenuItem1.Text = Trad(ToolStripMenuItem1.Tag, ToolStripMenuItem1.Text, True)
                '% Traduir el menú secundari
                If ToolStripMenuItem1.HasDropDownItems Then
                    ' Items are typed as Object because DropDownItems can hold separators as well
                    ' as menu items. Late binding reads Tag and Text from either kind, and
                    ' separators are then recognised by their name prefix.
                    For Each c As Object In ToolStripMenuItem1.DropDownItems
                        If Not IsNothing(c.Tag) Then c.Text = Trad(c.Tag, c.Text, True)
                        If Strings.Left(c.Name, 18) = "ToolStripSeparator" Then
                            '% separador no ha de fer res
                        ElseIf c.HasDropDownItems Then
                            ' Only three menu levels are translated; items nested deeper keep
                            ' their designer text.
                            For Each ToolStripMenuItem2 As ToolStripMenuItem In c.DropDownItems
                                If Not IsNothing(ToolStripMenuItem2.Tag) Then ToolStripMenuItem2.Text = Trad(ToolStripMenuItem2.Tag, ToolStripMenuItem2.Text, True)
                            Next
                        End If
                    Next
                End If

            Next

            ' Only direct children, plus one level inside controls whose name starts with "grp" in
            ' any case, are translated. A Nothing Tag compares equal to "" in VB, so untagged
            ' controls are skipped.
            For Each k As Object In Me.Controls
                If Not k.tag = "" Then k.text = Trad(k.tag, k.text, False)
                If LCase(Strings.Left(k.name, 3)) = "grp" Then
                    For Each kk In k.Controls
                        If Not kk.tag = "" Then kk.text = Trad(kk.tag, kk.text, False)
                    Next
                End If
            Next

            ' Tooltips are copied from the menu texts, so these lines must stay after the menu
            ' translation loop to pick up the translated wording.
            tsbtnEditar.ToolTipText = mnuEditarModificar.Text
            tsbtnNou.ToolTipText = mnuEditarNou.Text

            mPrimeraActivació = True


        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Private Sub dgv1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        ' TrBnCapAscIdCap is hidden but still part of the bound table, so it can be read here.
        ' Headers where it comes back as 0 through NullToZero are painted yellow in every cell.
        If NullToZero(dgv1.Rows(e.RowIndex).Cells("TrBnCapAscIdCap").Value) = 0 Then
            e.CellStyle.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' The detail grid holds the lines of every header at once; this handler narrows it client-side
    ''' without a new query.
    ''' </summary>
    Private Sub dgv1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellEnter
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim mId As Long = dgv1.CurrentRow.Cells("TrBnCapId").Value
                ' For example, a current header 42 gives the filter "TrBnDetTrBnCapId=42", so only
                ' that batch's lines stay visible.
                BS_Detall.Filter = "TrBnDetTrBnCapId=" & mId
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' xTrBnCapId picks the header made current after the reload. The default 0 leaves the grid's
    ''' default position unless a header with id 0 exists.
    ''' </summary>
    Private Sub zCarregarDGV(Optional xTrBnCapId As Long = 0)

        Dim mSql As String
        ' The left joins keep headers whose bank code or bank account has no match; BanNom and the
        ' Comptes columns are then null.
        mSql = "SELECT TransferBancCap.*, ccBancs.*, ComCodi, ComDescripció " &
                    "FROM (TransferBancCap LEFT JOIN ccBancs ON TransferBancCap.TrBnCapBanCodi = ccBancs.BanCodi) LEFT JOIN Comptes ON ccBancs.BanCompte = Comptes.ComCodi Order by TrBnCapId Desc"


        ' The previous connection is closed and disposed before a new one is opened with the
        ' read-only connection string, so each reload starts from a fresh connection.
        If mConn.State = ConnectionState.Open Then mConn.Close()
        mConn.Dispose()
        mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)

        ' Opening and filling happen before the Try below, so a failure here reaches the caller's
        ' own handler instead.
        mConn.Open()
        Dim DA As New OleDb.OleDbDataAdapter(mSql, mConn)

        Dim DT_DGV As New DataTable
        DA.Fill(DT_DGV)

        Dim mIndex As Integer


        Try

            ' Find at the selection step searches this sort key. The BindingSource shows the
            ' DefaultView with an empty filter, so the index Find returns is also the grid row
            ' index.
            DT_DGV.DefaultView.Sort = "TrBnCapId DESC"
            BS_DGV.DataSource = DT_DGV
            BS_DGV.Filter = ""


            With BN_DGV
                ' Add and delete buttons are hidden; headers are created only through xNou.
                .DeleteItem.Visible = False '<-- eliminar
                .AddNewItem.Visible = False '<-- Afegir
                .BindingSource = BS_DGV
            End With
            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Every column is hidden first. Each With block then shows one column and places it at
            ' display position X, so a column added to the query stays hidden unless it gets its
            ' own block.
            For Each c As DataGridViewColumn In dgv1.Columns
                c.Visible = False
            Next

            Dim X As Integer

            X = 0
            '--------
            With dgv1.Columns("TrBnCapId")
                .DisplayIndex = X
                .Visible = True
                .Width = 62
                .HeaderText = "Rem.Nº"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '--------
            X += 1
            '--------
            With dgv1.Columns("TrBnCapDataCreació")
                .DisplayIndex = X
                .Visible = True
                .Width = 70
                .HeaderText = Trad(8.005, "Data creació", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            '--------
            X += 1
            '--------
            With dgv1.Columns("TrBnCapDataExecució")
                .DisplayIndex = X
                .Visible = True
                .Width = 70
                .HeaderText = Trad(8.006, "Data execució", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            '--------
            X += 1
            '--------
            With dgv1.Columns("TrBnCapBanCodi")
                .DisplayIndex = X
                .Visible = True
                .Width = 40
                .HeaderText = Trad(81, "Banc", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '--------
            X += 1
            '--------
            With dgv1.Columns("BanNom")
                .DisplayIndex = X
                .Visible = True
                .Width = 250
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '--------
            X += 1
            '--------
            With dgv1.Columns("TrBnCapImport")
                .DisplayIndex = X
                .Visible = True
                .Width = 75
                .HeaderText = Trad(11, "Import", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' With this format a value such as 1234.5 shows as 1,234.50, using the current
                ' culture's separators.
                .DefaultCellStyle.Format = "#,0.00"
            End With
            '--------
            X += 1
            '--------
            With dgv1.Columns("TrBnCapObservacions")
                .DisplayIndex = X
                .Visible = True
                .Width = 250
                .HeaderText = Trad(82, "Observacions", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '--------
            dgv1.Columns("TrBnCapAscIdCap").Visible = False

            dgv1.Visible = True

            If DT_DGV.Rows.Count > 0 Then
                Dim registreTrobat As Integer
                ' Find returns -1 when the id is absent, leaving the position unchanged. For
                ' example, with ids 9, 7 and 4 sorted descending, Find(7) returns 1, so row 1
                ' becomes current.
                registreTrobat = DT_DGV.DefaultView.Find(xTrBnCapId)
                If registreTrobat >= 0 Then
                    dgv1.CurrentCell = dgv1(dgv1.Columns("TrBnCapId").Index, Math.Max(0, registreTrobat))
                End If

            End If

            '-------------------------------------------------------------------------------------
            Dim DT_DET As New DataTable
            Dim mSqlDet As String
            Dim DA_Det As New OleDb.OleDbDataAdapter


            ' All detail lines are fetched in one query on the same open connection. The VenPag
            ' and Comptes columns come from the joined payment and its supplier account, and stay
            ' empty when a line has no linked payment.
            mSqlDet = "SELECT TransferBancDet.*, VencimPaga.*, Comptes.ComCodi, Comptes.ComDescripció FROM (TransferBancDet " &
                        "LEFT JOIN VencimPaga ON TransferBancDet.TrBnDetVenPagId = VencimPaga.VenPagId) LEFT JOIN Comptes ON VencimPaga.VenPagProveidor = Comptes.ComCodi Order by TrBnDetNom, TrBnDetId"
            DA_Det = New OleDb.OleDbDataAdapter(mSqlDet, mConn)
            DT_DET = New DataTable

            DA_Det.Fill(DT_DET)
            BS_Detall.DataSource = DT_DET

            dgvDet.DataSource = BS_Detall
            X = 0

            ' Same hide-then-show pattern as the header grid, with X restarted at 0 for the detail
            ' columns.
            For Each c In dgvDet.Columns
                c.Visible = False
            Next

            With dgvDet.Columns("TrBnDetVenPagId")
                .DisplayIndex = X
                .Visible = True
                .Width = 55
                .HeaderText = "Nº Ef."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '%------
            X += 1
            '%------
            With dgvDet.Columns("TrBnDetNom")
                .DisplayIndex = X
                .Visible = True
                .Width = 150
                .HeaderText = Trad(3020.111, "Nom  /  Raó Social", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '%------
            X += 1
            '%------
            With dgvDet.Columns("TrBnDetIBAN")
                .DisplayIndex = X
                .Visible = True
                .Width = 100
                .HeaderText = "IBAN"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '%------
            X += 1
            '%------
            With dgvDet.Columns("TrBnDetBIC")
                .DisplayIndex = X
                .Visible = True
                .Width = 70
                .HeaderText = "BIC"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '%------
            X += 1
            '%------
            With dgvDet.Columns("TrBnDetImport")
                .DisplayIndex = X
                .Visible = True
                .Width = 75
                .HeaderText = Trad(11, "Import", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With
            '%------
            X += 1
            '%------
            With dgvDet.Columns("TrBnDetConcepte")
                .DisplayIndex = X
                .Visible = True
                .Width = 250
                .HeaderText = Trad(2070.013, "Concepte", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '%------
            X += 1
            '%------
            With dgvDet.Columns("VenPagVenciment")
                .DisplayIndex = X
                .Visible = True
                .Width = 70
                .HeaderText = "Vencim."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            '%------
            X += 1
            '%------
            With dgvDet.Columns("VenPagSituació")
                .DisplayIndex = X
                .Visible = True
                .Width = 25
                .HeaderText = "Sit"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            X += 1
            With dgvDet.Columns("VenPagProveidor")
                .DisplayIndex = X
                .Visible = True
                .Width = 60
                .HeaderText = Trad(43, "Proveïdor", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '%------
            X += 1
            '%------
            With dgvDet.Columns("ComDescripció")
                .DisplayIndex = X
                .Visible = True
                .Width = 200
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '%------
            X += 1


        Catch ex As Exception
            ' This handler covers only the grid setup after the data has been filled.
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Double-click, the toolbar button and the menu item all go through xEditar.
    ''' </summary>
    Private Sub dgv1_DoubleClick(sender As Object, e As EventArgs) Handles dgv1.DoubleClick
        xEditar()
    End Sub

    Private Sub tsbtnEditar_Click(sender As Object, e As EventArgs) Handles tsbtnEditar.Click
        xEditar()
    End Sub

    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub

    ''' <summary>
    ''' Assigning Nothing to the Long stores 0, so the edit form receives 0 when no row is current.
    ''' </summary>
    Private Sub xEditar()
        Try
            If IsNothing(dgv1.CurrentRow) Then
                mTrBnCapId = Nothing
            Else
                ' IIf evaluates both branches before choosing, so a null id cell yields 0 and the
                ' second read of the cell is simply discarded.
                mTrBnCapId = IIf(IsDBNull(dgv1.CurrentRow.Cells("TrBnCapId").Value), 0, dgv1.CurrentRow.Cells("TrBnCapId").Value)
            End If

            With New frmTransferenciaBancaria
                .mTrBnCapId = Me.mTrBnCapId
                .ShowDialog()
            End With

            ' The grid is reloaded unconditionally because the dialog may have changed the header
            ' or its lines. The reload passes no id, so the row is reselected by the scan below.
            Call zCarregarDGV()

            If Not mTrBnCapId = 0 Then

                Dim xIndex As Integer = 0
                For Each DGVR As DataGridViewRow In dgv1.Rows
                    ' This linear scan finds the edited header's row after the reload; if the
                    ' header no longer exists, the grid's default position stays.
                    If DGVR.Cells("TrBnCapId").Value = mTrBnCapId Then
                        xIndex = DGVR.Index
                        dgv1.CurrentCell = dgv1(dgv1.Columns("TrBnCapId").Index, xIndex)
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item both go through xNou.
    ''' </summary>
    Private Sub tsbtnNou_Click(sender As Object, e As EventArgs) Handles tsbtnNou.Click
        xNou()
    End Sub

    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        xNou()
    End Sub
    ''' <summary>
    ''' CrearNouRegistre returns the new header's id, and 0 stops everything here. Otherwise the
    ''' record is loaded, its observations set to "Transf." plus its id (id 57 gives "Transf.57")
    ''' and saved. The grid is then reloaded positioned on it, so xEditar opens the new header, and
    ''' xEditar itself reloads once more after the dialog closes.
    ''' </summary>
    Private Sub xNou()
        Try

            Dim mTransferBancCap As New clsGWTransferBancCap
            Dim xCapId As Long

            With mTransferBancCap
                xCapId = .CrearNouRegistre(LaActual)
                If Not xCapId = 0 Then
                    .Carregar(LaActual, xCapId)
                    .TrBnCapObservacions = "Transf." & .TrBnCapId
                    .Desar(LaActual)
                    Call zCarregarDGV(xCapId)
                    xEditar()
                End If
            End With

            '-------------------------------

        Catch ex As Exception
            MsgBox(Me.Name & " btnNou_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    Private Sub mnuRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        Try
            ' Refresh passes the current header id so the same header stays selected after the
            ' reload; with no current row it passes 0.
            If IsNothing(dgv1.CurrentRow) Then
                mTrBnCapId = Nothing
            Else
                mTrBnCapId = IIf(IsDBNull(dgv1.CurrentRow.Cells("TrBnCapId").Value), 0, dgv1.CurrentRow.Cells("TrBnCapId").Value)
            End If

            Call zCarregarDGV(mTrBnCapId)

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Nothing happens when the grid has no current row.
    ''' </summary>
    Private Sub mnuLlistats_Click(sender As Object, e As EventArgs) Handles mnuLlistats.Click
        ' The batch in the current row, listed as its card's Llistar button lists it.
        If Not IsNothing(dgv1.CurrentRow) Then frmTransferenciaBancaria.zLlistar(Me, dgv1.CurrentRow.Cells("TrBnCapId").Value)
    End Sub
End Class
