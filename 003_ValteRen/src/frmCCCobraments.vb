' Shows a grid of ccCobrCap header rows, joined to Comptes for the client description, above a
' grid of the detail lines for whichever header is selected. Load restores the saved size and
' position and translates texts through Trad. The first Activated event fills both grids through
' zCarregarDGV, which opens a new read-only OleDb connection that mConn holds until the next
' reload or until the form closes. Every detail row is loaded at once, and selecting a header only
' changes the BS_Detall filter. New, edit and delete go through clsGwCCCobrament or the
' frmCCCobrament dialog, then reload and reselect the affected id.
Imports System.Data.OleDb
Public Class frmCCCobraments
    ''' <summary>
    ''' Set in Load and cleared on the first Activated event, so the grids are filled only once and
    ''' not each time the form regains focus, for example when a modal dialog closes.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Replaced on each zCarregarDGV call and closed in FormClosing; both adapters fill from it.
    ''' </summary>
    Private mConn As OleDbConnection
    ''' <summary>
    ''' Id taken from the current row by xEditar and the Refresh menu and passed back to
    ''' zCarregarDGV to reselect that row; CellEnter and xEliminar declare locals of the same name,
    ''' so they leave this field unchanged.
    ''' </summary>
    Private mCobrCapId As Long

    Private Sub Me_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False

                ' Called without an id, so no particular row is reselected on the first load.
                zCarregarDGV()

            End If
        Catch ex As System.Exception
            MsgBox(Me.Name & "_Activated" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Stores position and size under the form name; the FormSetting calls in Load read
            ' them back on the next opening.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            ' Close and Dispose both sit inside the single-line If, so the connection is disposed
            ' only when it is still open.
            If mConn.State = ConnectionState.Open Then mConn.Close() : mConn.Dispose()

        Catch ex As System.Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivació = True

            ''   Recuperar mida i posició del formulari
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            ' Each FormSetting call gets the form name plus three numbers, and the largest two are
            ' fractions of pbXmax/pbYmax or the full values, so stored positions and sizes are
            ' kept within screen bounds when restored.
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 700, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 600, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, True)

            '''   Traduir menús
            For Each tsmi As ToolStripMenuItem In MenuStrip1.Items
                ' Menu translation goes three levels deep: top-level items, their drop-down items,
                ' and the drop-downs of those items; deeper submenus are not translated.
                If Not IsNothing(tsmi.Tag) Then tsmi.Text = Trad(tsmi.Tag, tsmi.Text, True)
                If tsmi.HasDropDownItems Then
                    For Each item In tsmi.DropDownItems
                        If Not IsNothing(item.Tag) Then item.Text = Trad(item.Tag, item.Text, True)
                        ' Separators are skipped by name prefix before HasDropDownItems is read,
                        ' because item is late-bound and a ToolStripSeparator has no such member.
                        If Not Microsoft.VisualBasic.Left(item.Name, 18) = "ToolStripSeparator" Then
                            If item.HasDropDownItems Then
                                For Each tsmi1 As ToolStripMenuItem In item.DropDownItems
                                    If Not IsNothing(tsmi1.Tag) Then tsmi1.Text = Trad(tsmi1.Tag, tsmi1.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            '   Traduir controls
            For Each ctl In Me.Controls
                ' Only direct child controls are translated, plus one level inside containers
                ' whose name starts with "grp" in any letter case; controls nested deeper keep
                ' their designer text.
                If ctl.tag <> String.Empty Then ctl.text = Trad(ctl.tag, ctl.text, False)
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                    For Each ctl1 In ctl.Controls
                        If ctl1.tag <> String.Empty Then ctl1.text = Trad(ctl1.tag, ctl1.text, False)
                    Next
                End If
            Next

            ' Toolbar tooltips copy the menu texts, so this must run after the menu loop above to
            ' pick up the translated wording.
            tsbtnEditar.ToolTipText = mnuEditarModificar.Text
            tsbtnEliminar.ToolTipText = mnuEditarEliminar.Text
            tsbtnNou.ToolTipText = mnuEditarNou.Text

            mPrimeraActivació = True


        Catch ex As System.Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#Region "dgv"

    Private Sub dgv1_BorderStyleChanged(sender As Object, e As EventArgs) Handles dgv1.BorderStyleChanged

    End Sub

    Private Sub dgv1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        ' CobrCapAscIdCap is hidden at load but still drives this colour. Rows where it is 0 are
        ' painted yellow.
        If dgv1.Rows(e.RowIndex).Cells("CobrCapAscIdCap").Value = 0 Then
            ' CellFormatting fires for every cell, so every cell of a row whose CobrCapAscIdCap is
            ' 0 turns yellow and the whole row looks highlighted.
            e.CellStyle.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub dgv1_DoubleClick(sender As Object, e As EventArgs) Handles dgv1.DoubleClick
        ' Double-clicking opens the same edit dialog as the Modify menu item and toolbar button.
        xEditar()
    End Sub

    Private Sub dgv1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellEnter
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                ' For header id 125 the filter becomes "CobrDetCobrament=125", so dgvDet shows
                ' only that header's detail rows out of all those loaded by zCarregarDGV.
                Dim mCobrCapId As Long = dgv1.CurrentRow.Cells("CobrCapId").Value
                BS_Detall.Filter = "CobrDetCobrament=" & mCobrCapId
            End If
        Catch ex As System.Exception
            MsgBox(Me.Name & " DGV1_CellEnter" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds both grids from the database and, when xCobrCapId matches a loaded header, makes
    ''' that row current; the default 0 normally matches nothing, which leaves the grid's default
    ''' current row.
    ''' </summary>
    Private Sub zCarregarDGV(Optional ByVal xCobrCapId As Long = 0)
        Dim sSQL As String
        Dim dt As DataTable
        Dim da As OleDbDataAdapter
        Dim i As Integer    '  Index
        Dim Rel As Integer  ' index registre (Relation)

        sSQL = "SELECT ccCobrCap.*, Comptes.ComDescripció " &
               "FROM ccCobrCap LEFT JOIN Comptes ON ccCobrCap.CobrCapClient = Comptes.ComCodi " &
               "Order By CobrCapId DESC"

        ' The previous connection is closed and replaced, so each reload reads current data
        ' through a new read-only connection.
        If Not IsNothing(mConn) Then mConn.Close() : mConn.Dispose()
        mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
        ' Opening and the first Fill sit outside the Try below, so their exceptions reach the
        ' caller's own handler (Activated, xEditar, xNou, xEliminar or Refresh).
        mConn.Open()
        da = New OleDbDataAdapter(sSQL, mConn)
        dt = New DataTable()
        ' Fill the DataTable.
        da.Fill(dt)
        Try
            ' The view must be sorted on CobrCapId for DefaultView.Find below to search by that
            ' column; the SQL already returns the same descending order.
            dt.DefaultView.Sort = "CobrCapId DESC"
            BS_DGV.DataSource = dt
            ' Clears any filter left on BS_DGV so every header row is shown after a reload.
            BS_DGV.Filter = ""

            With BN_DGV        '   Barra de desplaçament 
                ' Hides the navigator's add and delete buttons, so rows are added or removed only
                ' through the New and Delete actions.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            With dgv1
                ' The grid is read-only; changes happen only through the dialog or
                ' clsGwCCCobrament.
                .ReadOnly = True
                .DataSource = BS_DGV

                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' i is the running display position: each configured column takes the next
                ' DisplayIndex, so the on-screen order follows the order of the blocks below.
                i = 0
                With .Columns("CobrCapId")
                    .DisplayIndex = i
                    .Visible = True
                    .Width = 62
                    .HeaderText = "Cobr.Nº"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                i += 1
                With .Columns("CobrCapData")
                    .DisplayIndex = i
                    .Visible = True
                    .Width = 70
                    .HeaderText = Trad(8, "Data", True)     'Data
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                i += 1
                With .Columns("CobrCapClient")
                    .DisplayIndex = i
                    .Visible = True
                    .Width = 68
                    .HeaderText = Trad(42, "Client", True)     'Client 
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                i += 1
                With .Columns("ComDescripció")
                    .DisplayIndex = i
                    .Visible = True
                    .Width = 250
                    .HeaderText = ""
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                i += 1
                With .Columns("CobrCapImport")
                    .DisplayIndex = i
                    .Visible = True
                    .Width = 75
                    .HeaderText = Trad(11, "Import", True)     'Import 
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                End With
                i += 1
                With .Columns("CobrCapCaixa")
                    .DisplayIndex = i
                    .Visible = True
                    .Width = 68
                    .HeaderText = Trad("Caixa{ES}Caja", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                i += 1
                With .Columns("CobrCapTip")
                    .DisplayIndex = i
                    .Visible = True
                    .Width = 25
                    .HeaderText = "Tip"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
                i += 1
                With .Columns("CobrCapXec")
                    .DisplayIndex = i
                    .Width = 70
                    .HeaderText = Trad("Xec/Pag.{ES}Cheqe/Pag.", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' The cheque and currency columns appear only when LaActual.OpcióDivisa is
                    ' set; the same flag controls the currency columns of dgvDet.
                    .Visible = LaActual.OpcióDivisa
                End With
                i += 1
                With .Columns("CobrCapImportDivisa")
                    .DisplayIndex = i
                    .Width = 78
                    .HeaderText = Trad(16, "Import Div.", True)     'Import Div.
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                    .Visible = LaActual.OpcióDivisa
                End With
                i += 1
                With .Columns("CobrCapDivisa")
                    .DisplayIndex = i
                    .Width = 35
                    .HeaderText = Trad(15, "Div.", True)     'Div.
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Visible = LaActual.OpcióDivisa
                End With
                i += 1
                With .Columns("CobrCapDescripció")
                    .DisplayIndex = i
                    .Visible = True
                    .Width = 300
                    .HeaderText = Trad(82, "Observacions", True)     'Observacions
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                ' Hidden, but still read by dgv1_CellFormatting to colour rows.
                .Columns("CobrCapAscIdCap").Visible = False


                .Visible = True
                If dt.Rows.Count > 0 Then
                    ' Find gives the row index within the sorted view the grid is bound to; with
                    ' ids 130, 129, 128 loaded, Find(129) is 1, so the second row becomes current,
                    ' and a missing id gives -1 and no change.
                    Rel = dt.DefaultView.Find(xCobrCapId)
                    If Rel >= 0 Then
                        .CurrentCell = .Item(.Columns("CobrCapId").Index, Math.Max(0, Rel))
                    End If

                End If
            End With

            '''   Carregar detalls
            Dim dtDet As New DataTable
            Dim daDet As New OleDbDataAdapter
            ' Loads every ccCobrDet row for all headers, each with its ccCartera row and invoice
            ' where they exist; the outer joins keep detail rows that have no match, ordered by
            ' header, then invoice series, number and cartera line.
            sSQL = "SELECT ccCobrDet.*, ccCartera.*, ccFactures.* FROM ccFactures RIGHT JOIN (ccCobrDet LEFT JOIN ccCartera ON ccCobrDet.CobrDetEfecte = ccCartera.CarId) ON ccFactures.FacId = ccCartera.CarFactura Order by CobrDetCobrament, FacSerie, FacNúmero, CarFacturaEfecte"
            daDet = New OleDbDataAdapter(sSQL, mConn)
            dtDet = New DataTable()
            ' Fill the DataTable.
            daDet.Fill(dtDet)
            ' All detail rows stay in memory; dgv1_CellEnter narrows them by setting
            ' BS_Detall.Filter to the selected header.
            BS_Detall.DataSource = dtDet

            dgvDet.DataSource = BS_Detall
            i = 0
            ' The SELECT * over three tables returns many columns, so all are hidden first and
            ' only the ones configured below are shown.
            For Each dgc In dgvDet.Columns
                dgc.Visible = False
            Next
            With dgvDet.Columns("FacSerie")
                .DisplayIndex = i
                .Visible = True
                .Width = 55
                .HeaderText = "Sèrie"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i += 1
            With dgvDet.Columns("FacNúmero")
                .DisplayIndex = i
                .Visible = True
                .Width = 62
                .HeaderText = "Fact.Nº"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            i += 1
            With dgvDet.Columns("CarFacturaEfecte")
                .DisplayIndex = i
                .Visible = True
                .Width = 30
                .HeaderText = "lín"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            i += 1
            With dgvDet.Columns("FacData")
                .DisplayIndex = i
                .Visible = True
                .Width = 70
                .HeaderText = Trad(8, "Data", True)     'Data
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i += 1
            With dgvDet.Columns("CarVenciment")
                .DisplayIndex = i
                .Visible = True
                .Width = 70
                .HeaderText = Trad(80, "Venciment", True)     'Venciment
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i += 1
            With dgvDet.Columns("CarSituació")
                .DisplayIndex = i
                .Visible = True
                .Width = 25
                .HeaderText = "Sit"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            i += 1
            With dgvDet.Columns("CarFormaPaga")
                .DisplayIndex = i
                .Visible = True
                .Width = 25
                .HeaderText = "FP"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            i += 1
            With dgvDet.Columns("CarImport")   '   Import 
                .DisplayIndex = i
                .Visible = True
                .Width = 75
                .HeaderText = Trad(11, "Import", True)     'Import
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With
            i += 1
            With dgvDet.Columns("CarImportDivisa")    'Import Divisa
                .DisplayIndex = i
                .Width = 78
                .HeaderText = Trad(16, "Import Div.", True)     'Import Div.
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                ' Like the header grid, the detail currency columns depend on
                ' LaActual.OpcióDivisa.
                .Visible = LaActual.OpcióDivisa
            End With
            i += 1
            With dgvDet.Columns("FacDivisa")
                .DisplayIndex = i
                .Width = 35
                .HeaderText = Trad(15, "Div.", True)     'Div.
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Visible = LaActual.OpcióDivisa
            End With
            i += 1
            With dgvDet.Columns("CarObservacions")
                .DisplayIndex = i
                .Visible = True
                .Width = 250
                .HeaderText = Trad(82, "Observacions", True)     'Observacions
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i += 1
            With dgvDet.Columns("CarIbanPrefix")
                .DisplayIndex = i
                .Visible = True
                .Width = 38
                .HeaderText = "IBAN"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i += 1
            With dgvDet.Columns("CarCCBanc")
                .DisplayIndex = i
                .Visible = True
                .Width = 130
                .HeaderText = Trad(81, "Banc", True)     'Banc
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i += 1
            With dgvDet.Columns("CarBic")
                .DisplayIndex = i
                .Visible = True
                .Width = 92
                .HeaderText = "BIC"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            dgvDet.Visible = True

        Catch ex As System.Exception
            MsgBox(Me.Name & " zCarregarDGV" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    '''   Sub Editar ''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub xEditar()
        Dim sForm As frmCCCobrament

        Try
            If IsNothing(dgv1.CurrentRow) Then
                mCobrCapId = 0
            Else
                ' A DBNull id becomes 0, and so does having no current row, so the dialog then
                ' receives 0.
                mCobrCapId = IIf(IsDBNull(dgv1.CurrentRow.Cells("CobrCapId").Value), 0, dgv1.CurrentRow.Cells("CobrCapId").Value)
            End If
            ' The dialog gets the id through its mCobrCapId member before ShowDialog.
            sForm = New frmCCCobrament
            With sForm
                .mCobrCapId = mCobrCapId
                ' ShowDialog is modal, so the reload below runs only after the dialog closes,
                ' showing its changes and reselecting the same header.
                .ShowDialog()
            End With

            zCarregarDGV(mCobrCapId)

        Catch ex As System.Exception
            MsgBox("frmCCCobraments.xEditar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub

    Private Sub tsbtnEditar_Click(sender As Object, e As EventArgs) Handles tsbtnEditar.Click
        xEditar()
    End Sub
    '''   Sub Nou '''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub xNou()
        Try
            Dim oNou As New clsGwCCCobrament
            Dim lCobrCapId As Long
            With oNou
                ' CrearNouRegistre returns the new header id; 0 means no record was created and
                ' nothing else happens.
                lCobrCapId = .CrearNouRegistre(LaActual)
                If lCobrCapId <> 0 Then
                    ' Reloading with the new id makes it the current row first, which is what
                    ' xEditar then reads to open the dialog on the new record.
                    zCarregarDGV(lCobrCapId)
                    xEditar()

                End If
            End With

        Catch ex As System.Exception
            MsgBox(Me.Name & " btnNou_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub tsbtnNou_Click(sender As Object, e As EventArgs) Handles tsbtnNou.Click
        xNou()
    End Sub

    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        xNou()
    End Sub


    '''   Sub Eliminar '''''''''''''''''''''''''''''''''''''''''''''
    Private Sub xEliminar()
        Try
            Dim mCobrCapId As Long
            Dim s As String

            If Not IsNothing(dgv1.CurrentRow) Then
                ' This local shadows the form field, so deleting does not change the id that Edit
                ' or Refresh last used.
                mCobrCapId = dgv1.CurrentRow.Cells("CobrCapId").Value
                '''   Carregar instància
                Dim oCCCob As New clsGwCCCobrament
                With oCCCob
                    ' The header is reread from the database rather than trusted from the grid; a
                    ' CobrCapId of 0 after Carregar means it was not found, and no question is
                    ' asked.
                    .Carregar(LaActual, mCobrCapId)
                    If .CobrCapId <> 0 Then
                        s = Trad("Segur que voleu eliminar TOT aquest cobrament ?{ES}Seguro que desea eliminar TODO este cobro ?", "", False) & fCR(1)
                        ' The prompt adds the number, date, client code and description, and
                        ' amount with LaActual's currency symbol so the user can see what will go.
                        s = s & "Num. " & .CobrCapId & fCR(1) & .CobrCapData & fCR(1) & .CobrCapClient & " " & .xComDescripcióClient & fCR(1) & Format(.CobrCapImport, "#,0.00") & " " & LaActual.SímbolMoneda
                        ' DefaultButton2 makes No the default answer, so pressing Enter does not
                        ' delete.
                        If MsgBox(s, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            If .Eliminar(LaActual) Then
                                ' Reloads only when Eliminar reports success, with no id, so the
                                ' deleted row's selection is not sought.
                                zCarregarDGV()
                            End If
                        End If
                    End If
                End With
            End If
        Catch ex As System.Exception
            MsgBox(Me.Name & " btnEliminar_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub tsbtnEliminar_Click(sender As Object, e As EventArgs) Handles tsbtnEliminar.Click
        xEliminar()
    End Sub


    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar.Click
        xEliminar()
    End Sub


    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    Private Sub mnuRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        Try
            If IsNothing(dgv1.CurrentRow) Then
                mCobrCapId = 0
            Else
                ' Same rule as xEditar: DBNull or no current row gives 0, and the reload reselects
                ' the current header when it still exists.
                mCobrCapId = IIf(IsDBNull(dgv1.CurrentRow.Cells("CobrCapId").Value), 0, dgv1.CurrentRow.Cells("CobrCapId").Value)
            End If
            zCarregarDGV(mCobrCapId)
        Catch ex As System.Exception
            MsgBox("frmCCCobraments.xEditar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
