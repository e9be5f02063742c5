' Shows the header records of ccDescCap in dgv1 and, below them, the detail lines of whichever
' header holds the current cell in dgvDet. zCarregarDGV reads both tables on one read-only OleDb
' connection. It binds the headers through BS_DGV and the detail lines through BS_Detall. Moving
' between header cells then filters the detail lines locally. Load translates captions and
' restores the saved size and position, the first Activated fills the grids, and FormClosing saves
' the geometry and closes the connection. Editing opens frmCCDescompte modally and then reloads,
' creating goes through clsGwCCDescompte before editing, and two menu items open a Crystal Reports
' listing.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmCCDescomptes
    ''' <summary>
    ''' Set in Load and cleared on the first Activated, so the grids are filled once and not each
    ''' time the form regains focus.
    ''' </summary>
    Dim mPrimeraActivació As Boolean 'Utilitzo per a que només es dispari un sol cop el Activated()
    ''' <summary>
    ''' Opened by zCarregarDGV and left open for the form's lifetime, because both data adapters use
    ''' it. Each reload disposes the previous one, and FormClosing closes it if it is still open.
    ''' </summary>
    Dim mConn As OleDb.OleDbConnection
    ''' <summary>
    ''' DescCapId of the header being edited or refreshed. It is set to 0 when dgv1 has no current
    ''' row.
    ''' </summary>
    Dim mDescCapId As Long

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False
                ' Passing 0 asks for no particular header, so dgv1 keeps the current row the
                ' binding gives it.
                zCarregarDGV(0)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & "_Activated" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            'Salvem els paràmetres de FORM (del registre de W98/XP o del .XML de Linux)
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            ' The connection from the last zCarregarDGV call is still open at this point and is
            ' only released here.
            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            mPrimeraActivació = True    'Ho utilitzo, a l'Activated, per a carregar el BindingSource (només el 1r cop)

            'INICIALITZACIÓ DEL FORM
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            'Controls del Formulari i els menús
            Me.Text = Trad(Me.Tag, Me.Text, True)
            ' Walks the menu three levels deep: top items, their drop-down items, and the
            ' drop-downs of those. Only items whose Tag is set are translated.
            Dim mnu As ToolStripMenuItem
            For Each mnu In MenuStrip1.Items
                If Not IsNothing(mnu.Tag) Then mnu.Text = Trad(mnu.Tag, mnu.Text, True)
                If mnu.HasDropDownItems Then
                    ' Typed as Object and late-bound because DropDownItems mixes menu items and
                    ' separators. Separators are recognised by their name prefix and are never
                    ' asked for sub-items.
                    Dim item As Object
                    For Each item In mnu.DropDownItems
                        If Not IsNothing(item.Tag) Then item.Text = Trad(item.Tag, item.Text, True)
                        If Strings.Left(item.Name, 18) <> "ToolStripSeparator" Then
                            If item.HasDropDownItems Then
                                Dim subItem As ToolStripMenuItem
                                For Each subItem In item.DropDownItems
                                    If Not IsNothing(subItem.Tag) Then subItem.Text = Trad(subItem.Tag, subItem.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            ' Only top-level controls, and the children of controls whose name starts with "grp"
            ' in any case, are translated. Controls nested elsewhere keep their designer text.
            For Each oControl In Me.Controls
                If oControl.tag <> "" Then oControl.text = Trad(oControl.tag, oControl.text, False)
                If LCase(Microsoft.VisualBasic.Left(oControl.name, 3)) = "grp" Then
                    For Each oControl2 In oControl.Controls
                        If oControl2.tag <> "" Then oControl2.text = Trad(oControl2.tag, oControl2.text, False)
                    Next
                End If
            Next

            'botons relacionats
            tsbtnEditar.ToolTipText = mnuEditarModificar.Text
            tsbtnNou.ToolTipText = mnuEditarNou.Text

            mPrimeraActivació = True    'Ho utilitzo, a l'Activated, per a carregar el BindingSource (només el 1r cop)
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The test reads the hidden DescCapAscIdCap column of the row being painted, not of the cell.
    ''' Every cell of such a row therefore turns yellow.
    ''' </summary>
    Private Sub dgv1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        ' Remittances whose DescCapAscIdCap is 0 are painted yellow.
        If dgv1.Rows(e.RowIndex).Cells("DescCapAscIdCap").Value = 0 Then
            e.CellStyle.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' The detail table already holds every detail line, so changing header only changes the filter
    ''' and never queries the database. For example, entering a row whose DescCapId is 42 sets the
    ''' filter to "DescDetRemesa=42".
    ''' </summary>
    Private Sub dgv1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellEnter
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                ' xFactId receives the header's DescCapId.
                Dim xFactId As Long = dgv1.CurrentRow.Cells("DescCapId").Value
                BS_Detall.Filter = "DescDetRemesa=" & xFactId
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " DGV1_CellEnter" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both grids from scratch: a new connection, the header query, column layout,
    ''' selection of xDescCapId if present, then the full detail query. The Fill below runs outside
    ''' the Try, so a query failure reaches the caller's own handler.
    ''' </summary>
    Private Sub zCarregarDGV(Optional xDescCapId As Long = 0)

        Dim mSqlStr As String = "SELECT ccDescCap.*, ccBancs.BanNom, Comptes.ComDescripció, Comptes_1.ComDescripció as xDescripcióDte " &
                "FROM ((ccDescCap LEFT JOIN ccBancs ON ccDescCap.DescCapBanc = ccBancs.BanCodi) LEFT JOIN Comptes ON ccDescCap.DescCapCaixa = Comptes.ComCodi) LEFT JOIN Comptes AS Comptes_1 ON ccDescCap.DescCapDescompte = Comptes_1.ComCodi " &
                "Order by DescCapId"

        ' Disposing before replacing keeps repeated refreshes from leaving earlier connections
        ' behind.
        If mConn IsNot Nothing Then mConn.Dispose()
        mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
        mConn.Open()
        Dim DataAdapterDGV As New OleDb.OleDbDataAdapter(mSqlStr, mConn)
        Dim DataTableDGV As New DataTable
        DataAdapterDGV.Fill(DataTableDGV)

        Try
            'configurem DataGridView
            DataTableDGV.DefaultView.Sort = "DescCapId DESC" 'Important per a que ens pugui desar bé l'última línia d'una factura nova d'una sola línia
            BS_DGV.DataSource = DataTableDGV
            ' Clears any filter left from an earlier load, so every header is shown.
            BS_DGV.Filter = ""
            With BN_DGV
                ' Adding and deleting from the navigator are hidden because the grid is read-only.
                ' Headers are created by xNou and changed in frmCCDescompte.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' i gives consecutive display positions, so visible columns appear in the order they
            ' are configured here.
            Dim i As Integer = 0

            'columnes visibles
            With dgv1.Columns("DescCapId") : .DisplayIndex = i : .Visible = True : .Width = 62 : .HeaderText = "Rem.Nº" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With
            i += 1
            With dgv1.Columns("DescCapData") : .DisplayIndex = i : .Visible = True : .Width = 70 : .HeaderText = Trad(8, "Data", True) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1

            With dgv1.Columns("DescCapBanc") : .DisplayIndex = i : .Visible = True : .Width = 40 : .HeaderText = Trad(81, "Banc", True) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1
            ' BanNom comes from the ccBancs join and shows the bank name beside the DescCapBanc
            ' code, so it has no header text.
            With dgv1.Columns("BanNom") : .DisplayIndex = i : .Visible = True : .Width = 250 : .HeaderText = "" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1
            ' "#,0.00" adds group separators and two decimals. For example, 1234.5 shows as
            ' 1,234.50 with the current culture's separators.
            With dgv1.Columns("DescCapImport") : .DisplayIndex = i : .Visible = True : .Width = 75 : .HeaderText = Trad(11, "Import", True) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "#,0.00" : End With
            i += 1
            With dgv1.Columns("DescCapDescripció") : .DisplayIndex = i : .Visible = True : .Width = 250 : .HeaderText = Trad(82, "Observacions", True) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With

            'columnes no Visibles:
            dgv1.Columns("DescCapCaixa").Visible = False
            ' These joined and key columns stay in the bound table but are hidden. DescCapAscIdCap
            ' is still read by dgv1_CellFormatting.
            dgv1.Columns("ComDescripció").Visible = False
            dgv1.Columns("DescCapDescompte").Visible = False
            dgv1.Columns("xDescripcióDte").Visible = False '(Descripció del descompte)
            dgv1.Columns("DescCapAscIdCap").Visible = False
            dgv1.Visible = True

            If DataTableDGV.Rows.Count > 0 Then
                ' Find searches the view's sort column, DescCapId descending, and returns the
                ' row's index in that order, or -1 if absent. With ids 9, 7 and 3, Find(7) returns
                ' 1. That index matches the grid row because the grid shows the same unfiltered
                ' view.
                Dim position As Integer = DataTableDGV.DefaultView.Find(xDescCapId) ' Include findValue in your Sorted Column
                If position >= 0 Then
                    ' And the position of the row you are looking for if exists were it is in the sorted data table
                    Me.dgv1.CurrentCell = Me.dgv1(Me.dgv1.Columns("DescCapId").Index, Math.Max(0, position))
                End If
            End If

            ' *** *** *** Detall Factura *** *** ***
            Dim table As New DataTable
            Dim dataAdapter As New OleDb.OleDbDataAdapter

            ' ccCartera is right-joined to ccFactures, so portfolio rows without an invoice still
            ' appear. Each is then tied to its detail line by DescDetEfecte = CarId. The client's
            ' name comes from Comptes. The result is loaded unfiltered and ordered by due date,
            ' series, invoice number and line.
            mSqlStr = "SELECT ccDescDet.*, ccCartera.*, ccFactures.*, Comptes.ComDescripció " &
            "FROM (ccDescDet LEFT JOIN (ccFactures RIGHT JOIN ccCartera ON ccFactures.FacId = ccCartera.CarFactura) ON ccDescDet.DescDetEfecte = ccCartera.CarId) LEFT JOIN Comptes ON ccFactures.FacClient = Comptes.ComCodi  " &
            "Order by CarVenciment, FacSerie, FacNúmero, CarFacturaEfecte"

            dataAdapter = New OleDb.OleDbDataAdapter(mSqlStr, mConn)
            table = New DataTable
            dataAdapter.Fill(table)
            BS_Detall.DataSource = table
            dgvDet.DataSource = BS_Detall

            'Creem les columnes del dgvDetall
            i = 0

            'Fem invisibles totes les columnes de Detall
            For Each Column In dgvDet.Columns
                Column.Visible = False
            Next

            'Fem les columnes visibles
            With dgvDet.Columns("FacSerie") : .DisplayIndex = i : .Visible = True : .Width = 55 : .HeaderText = "Sèrie" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1
            With dgvDet.Columns("FacNúmero") : .DisplayIndex = i : .Visible = True : .Width = 62 : .HeaderText = "Fact.Nº" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With
            i += 1
            With dgvDet.Columns("CarFacturaEfecte") : .DisplayIndex = i : .Visible = True : .Width = 30 : .HeaderText = "lín" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With
            i += 1
            With dgvDet.Columns("FacData") : .DisplayIndex = i : .Visible = True : .Width = 70 : .HeaderText = Trad(8, "Data", True) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1
            With dgvDet.Columns("CarVenciment") : .DisplayIndex = i : .Visible = True : .Width = 70 : .HeaderText = Trad(80, "Venciment", True) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1
            With dgvDet.Columns("CarSituació") : .DisplayIndex = i : .Visible = True : .Width = 25 : .HeaderText = "Sit" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : End With
            i += 1
            With dgvDet.Columns("CarImport") : .DisplayIndex = i : .Visible = True : .Width = 75 : .HeaderText = Trad(11, "Import", True) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "#,0.00" : End With
            i += 1
            With dgvDet.Columns("FacClient") : .DisplayIndex = i : .Visible = True : .Width = 75 : .HeaderText = Trad("Client{ES}Cliente", "", False) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1
            ' In this grid ComDescripció is the name of the invoice's client account, not the
            ' header's cash account.
            With dgvDet.Columns("ComDescripció") : .DisplayIndex = i : .Visible = True : .Width = 200 : .HeaderText = "" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1
            With dgvDet.Columns("CarIbanPrefix") : .DisplayIndex = i : .Visible = True : .Width = 38 : .HeaderText = "IBAN" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1
            With dgvDet.Columns("CarCCBanc") : .DisplayIndex = i : .Visible = True : .Width = 130 : .HeaderText = Trad(81, "Banc", True) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1
            With dgvDet.Columns("CarBic") : .DisplayIndex = i : .Visible = True : .Width = 92 : .HeaderText = "BIC" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            i += 1
            With dgvDet.Columns("CarObservacions") : .DisplayIndex = i : .Visible = True : .Width = 250 : .HeaderText = Trad(82, "Observacions", True) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With

            'Fem visible el Detall de factures
            dgvDet.Visible = True

        Catch ex As Exception
            MsgBox(Me.Name & " zCarregarDGV" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Double-click, the toolbar button and the menu item all go through xEditar.
    ''' </summary>
    Private Sub dgv1_DoubleClick(sender As Object, e As EventArgs) Handles dgv1.DoubleClick
        Call xEditar()
    End Sub
    Private Sub tsbtnEditar_Click(sender As Object, e As EventArgs) Handles tsbtnEditar.Click
        Call xEditar()
    End Sub

    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        Call xEditar()
    End Sub
    ''' <summary>
    ''' Opens frmCCDescompte modally for the current header, then reloads both grids. It then makes
    ''' the same header current again by scanning dgv1's rows for its id. If the header no longer
    ''' exists, nothing matches and the default row stays current.
    ''' </summary>
    Private Sub xEditar()
        Try
            If IsNothing(dgv1.CurrentRow) Then
                mDescCapId = 0
                Exit Sub
            End If
            ' NullToZero turns a missing DescCapId into 0, which disables the reselection below.
            mDescCapId = NullToZero(dgv1.CurrentRow.Cells("DescCapId").Value)
            With New frmCCDescompte
                .mDescCapId = mDescCapId
                .ShowDialog()
            End With
            ' The reload discards the grid rows, so the current row is lost and must be found
            ' again.
            zCarregarDGV(0)

            If mDescCapId <> 0 Then
                Dim mCurrentRow As Integer = 0
                For Each mDGVRow As DataGridViewRow In dgv1.Rows
                    If mDGVRow.Cells("DescCapId").Value = mDescCapId Then
                        mCurrentRow = mDGVRow.Index
                        dgv1.CurrentCell = Me.dgv1(Me.dgv1.Columns("DescCapId").Index, mCurrentRow)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(Me.Name & ".xEditar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub tsbtnNou_Click(sender As Object, e As EventArgs) Handles tsbtnNou.Click
        Call xNou()
    End Sub
    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        Call xNou()
    End Sub

    Private Sub xNou()
        Try

            ' CrearNouRegistre returns the new id, or 0, in which case nothing else happens. The
            ' record is then loaded, described and saved. For example, id 57 gets the description
            ' "Rem.Desc.57".
            Dim mRem As New clsGwCCDescompte
            With mRem
                Dim xId As Long = .CrearNouRegistre(LaActual)
                If xId <> 0 Then
                    .Carregar(LaActual, xId)
                    .DescCapDescripció = "Rem.Desc." & .DescCapId
                    .Desar(LaActual)
                    ' Reloading with xId must make the new row current before xEditar runs,
                    ' because xEditar edits whatever dgv1.CurrentRow is.
                    zCarregarDGV(xId) 'refresquem el DGV
                    Call xEditar() 'obrim el registre recent creat
                End If
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " btnNou_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        Try
            ' Remembers the current header so the reload can reselect it through DefaultView.Find.
            If IsNothing(dgv1.CurrentRow) Then
                mDescCapId = 0
            Else
                mDescCapId = NullToZero(dgv1.CurrentRow.Cells("DescCapId").Value)
            End If
            zCarregarDGV(mDescCapId)

        Catch ex As Exception
            MsgBox(Me.Name & ".xEditar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuResumRiscosBanc_Click(sender As Object, e As EventArgs) Handles mnuResumRiscosBanc.Click
        Call zLlistatRiscosBanc(False)
    End Sub
    Private Sub mnuLlistatDetallatRiscosBanc_Click(sender As Object, e As EventArgs) Handles mnuLlistatDetallatRiscosBanc.Click
        Call zLlistatRiscosBanc(True)
    End Sub
    ''' <summary>
    ''' Loads ccRiscDescBanc.rpt from the application's startup folder and points every report table
    ''' at LaActual.Camí with LaActual.PasswordMDB. It then passes the language, LaActual.Nom and
    ''' the detail flag, and shows the viewer. The wait cursor is reset on both the normal and the
    ''' failure path.
    ''' </summary>
    Private Sub zLlistatRiscosBanc(xDetallat As Boolean)
        Dim myCrViewer As New frmCrViewer

        Dim myCRCI As New TableLogOnInfos
        Dim myCRLI As New TableLogOnInfo
        Dim myCRConnectionI As New ConnectionInfo
        Cursor = Cursors.WaitCursor

        Try
            With myCRConnectionI
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            myCrViewer.mCryRpt.Load(Application.StartupPath & "\ccRiscDescBanc.rpt")

            Dim myTs As Tables = myCrViewer.mCryRpt.Database.Tables
            ' Each table's logon info is replaced with the same connection info, so the report
            ' reads the database named by LaActual.Camí.
            For Each oTable In myTs
                myCRLI = oTable.LogOnInfo
                myCRLI.ConnectionInfo = myCRConnectionI
                oTable.ApplyLogOnInfo(myCRLI)
            Next

            PasParamCR(myCrViewer.mCryRpt, "pIdioma", pbIdiomaActual)
            PasParamCR(myCrViewer.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' The detailed listing menu passes True and the summary menu passes False.
            PasParamCR(myCrViewer.mCryRpt, "pDetallat", xDetallat)

            With myCrViewer.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = myCrViewer.mCryRpt
                .Refresh()
            End With
            With myCrViewer
                .Text &= ":  " & Me.Text
                ' Shown modelessly, so the viewer stays open while the user goes on working in
                ' this form.
                .Show()
            End With
            Cursor = Cursors.Arrow
        Catch ex As Exception
            Cursor = Cursors.Arrow
            MsgBox(Me.Name & ".zLlistatRiscosBanc" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
