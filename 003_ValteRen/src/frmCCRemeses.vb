' Lists the receipt remittances (ccRemCap rows) in the upper grid dgv1, and in the lower grid
' dgvDet the portfolio effects of whichever remittance is selected. Load places and translates the
' form, and the first Activated calls zCarregarDGV. zCarregarDGV opens the read-only connection
' kept in mConn, fills both binding sources and configures the columns. CellEnter then filters the
' already loaded detail rows by the current RemCapId. Editing opens frmCCRemesa modally for
' mRemCapId, and creating goes through clsGWCCRemesa; both end by reloading the grids and
' reselecting the remittance. FormClosing stores the window geometry and closes the connection.
Imports System.Data.OleDb
Imports System.Reflection

Public Class frmCCRemeses

    ''' <summary>
    ''' Set to True by Me_Load and cleared by the first Me_Activated, so the grids are loaded once
    ''' and not every time the form regains focus.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Connection opened by zCarregarDGV and left open while the form is shown. Each reload
    ''' disposes the previous one before replacing it, and FormClosing closes it.
    ''' </summary>
    Private mConn As OleDbConnection
    ''' <summary>
    ''' Id of the remittance being edited or refreshed, with 0 meaning none. xEditar hands it to
    ''' frmCCRemesa and then uses it to reselect the row after the reload; mnuRefrescar uses it the
    ''' same way.
    ''' </summary>
    Private mRemCapId As Long

#Region " Form control "
    ''' <summary>
    ''' Data loading waits for the first activation, so it runs after Load has placed and translated
    ''' the form.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False
                ' --------------
                zCarregarDGV()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Saves position and size under the form name so Load can restore them the next time the form
    ''' opens.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            ' The connection is closed and disposed only when it is open.
            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' --------------
            mPrimeraActivació = True
            ' --------------
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)
            ' -------------- Traduccions
            Me.Text = Trad(Me.Tag, Me.Text, True)
            ' --- menú
            For Each mnu As ToolStripMenuItem In MenuStrip1.Items
                If Not (IsNothing(mnu.Tag)) Then mnu.Text = Trad(mnu.Tag, mnu.Text, True)
                If mnu.HasDropDownItems Then
                    For Each menuItem In mnu.DropDownItems
                        If Not (IsNothing(menuItem.Tag)) Then menuItem.Text = Trad(menuItem.Tag, menuItem.Text, True)
                        ' menuItem is late bound, so reading HasDropDownItems on a separator would
                        ' fail. Separators are recognised only by their default name prefix, so
                        ' renaming one would break this loop.
                        If Microsoft.VisualBasic.Left(menuItem.Name, 18) <> "ToolStripSeparator" Then
                            If menuItem.HasDropDownItems Then
                                For Each mstrp As ToolStripMenuItem In menuItem.DropDownItems
                                    If Not (IsNothing(mstrp.Tag)) Then mstrp.Text = Trad(mstrp.Tag, mstrp.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            ' --- controls (ex. labels)
            For Each ctrl In Me.Controls
                ' Controls with a non-empty Tag are translated; a missing Tag compares equal to ""
                ' and is skipped. Controls whose name starts with "grp", in any case, also have
                ' their direct children translated, one level deep only.
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text, False)
                If LCase(Microsoft.VisualBasic.Left(ctrl.name, 3)) = "grp" Then
                    For Each grpCtrl In ctrl.Controls
                        If grpCtrl.tag <> "" Then grpCtrl.text = Trad(grpCtrl.tag, grpCtrl.text, False)
                    Next
                End If
            Next
            ' --------------
            tsbtnEditar.ToolTipText = mnuEditarModificar.Text
            tsbtnNou.ToolTipText = mnuEditarNou.Text
            ' --------------
            mPrimeraActivació = True

        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
#End Region

#Region " DGV Remeses "
    ''' <summary>
    ''' This runs for every cell, so the colour test below paints the whole row.
    ''' </summary>
    Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting

        ' Rows whose hidden RemCapAscIdCap is 0 are drawn yellow.
        If dgv1.Rows(e.RowIndex).Cells("RemCapAscIdCap").Value = 0 Then
            e.CellStyle.BackColor = Color.Yellow
        End If

    End Sub
    ''' <summary>
    ''' The detail grid holds the lines of all remittances, and this filter narrows it on the client
    ''' side. For example, a current RemCapId of 15 gives the filter "RemDetRemesa=15", with no
    ''' query per row change.
    ''' </summary>
    Private Sub dgv1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellEnter

        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim pRemDetRemesa As Long = dgv1.CurrentRow.Cells("RemCapId").Value
                BS_Detall.Filter = "RemDetRemesa=" & pRemDetRemesa
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Reloads both grids from the database and then selects the row whose RemCapId equals
    ''' xRemCapId. With the default 0, no specific row is targeted.
    ''' </summary>
    Private Sub zCarregarDGV(Optional ByVal xRemCapId As Long = 0)

        ' The LEFT JOINs keep remittances that have no bank or cash account; for those rows BanNom
        ' and ComDescripció come back empty.
        Dim consulta As String = "SELECT ccRemCap.*, ccBancs.BanNom, Comptes.ComDescripció FROM (ccRemCap LEFT JOIN ccBancs ON ccRemCap.RemCapBanc = ccBancs.BanCodi) LEFT JOIN Comptes ON ccRemCap.RemCapCaixa = Comptes.ComCodi Order by RemCapId"
        ' The previous connection is disposed before a new read-only one is opened, so repeated
        ' reloads do not pile up open connections.
        If Not IsNothing(mConn) Then mConn.Dispose()
        mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
        mConn.Open()
        Dim dataAdapter As New OleDbDataAdapter(consulta, mConn)
        Dim T_DataTable As New DataTable
        dataAdapter.Fill(T_DataTable)

        Try
            ' The descending view sort puts the newest remittance on top, overriding the ascending
            ' SQL order. The same sort key is also what DefaultView.Find below searches on.
            T_DataTable.DefaultView.Sort = "RemCapId DESC"
            ' --------------
            BS_DGV.DataSource = T_DataTable
            ' Clears any filter so that view positions match grid row indexes.
            BS_DGV.Filter = ""
            ' --------------
            With BN_DGV
                ' Hides the navigator's add and delete buttons. New remittances are created only
                ' through xNou, and the grid is read-only.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With
            ' --------------
            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' nOrdre counts up through the configured columns to set their left-to-right display
            ' order. Columns from ccRemCap.* that are not configured here keep their default
            ' visibility and place.
            Dim nOrdre As Integer = 0
            ' -------------- 
            With dgv1.Columns("RemCapId")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 62
                .HeaderText = "Rem.Nº"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgv1.Columns("RemCapData")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 70
                .HeaderText = Trad(8, "Data", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgv1.Columns("RemCapImport")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 75
                .HeaderText = Trad(11, "Import", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgv1.Columns("RemCapBanc")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 40
                .HeaderText = Trad(81, "Banc", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            ' BanNom and ComDescripció have blank headers and sit beside the bank and cash codes
            ' they describe.
            With dgv1.Columns("BanNom")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 250
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgv1.Columns("RemCapCaixa")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 68
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgv1.Columns("ComDescripció")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 250
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgv1.Columns("RemCapDescripció")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 250
                .HeaderText = Trad(82, "Observacions", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            dgv1.Columns("RemCapAscIdCap").Visible = False
            ' --------------
            dgv1.Visible = True
            ' --------------
            If T_DataTable.Rows.Count > 0 Then
                ' Find returns the position in the sorted view, or -1 if the id is absent. With
                ' ids 1 to 5 sorted descending, Find(3) returns 2 and the third row becomes
                ' current. When it returns -1, the current cell is left where binding placed it.
                Dim nIndice As Integer = T_DataTable.DefaultView.Find(xRemCapId)
                If Not nIndice < 0 Then dgv1.CurrentCell = dgv1(Me.dgv1.Columns("RemCapId").Index, Math.Max(0, nIndice))
            End If
            ' -------------- Remeses de rebuts al cobrament
            Dim dtA As New DataTable
            Dim adA As New OleDbDataAdapter
            ' Joins each remittance line to its portfolio effect, the effect's invoice and the
            ' client's account. The RIGHT JOIN keeps effects that have no invoice. Rows are
            ' ordered by due date, series, invoice number and effect line, and all remittances are
            ' loaded at once for CellEnter to filter.
            Dim Consulta2 As String = "SELECT ccRemDet.*, ccCartera.*, ccFactures.*, Comptes.ComDescripció FROM (ccRemDet LEFT JOIN (ccFactures RIGHT JOIN ccCartera ON ccFactures.FacId = ccCartera.CarFactura) ON ccRemDet.RemDetEfecte = ccCartera.CarId) LEFT JOIN Comptes ON ccFactures.FacClient = Comptes.ComCodi  Order by CarVenciment, FacSerie, FacNúmero, CarFacturaEfecte"
            ' Reuses the connection opened above for the second fill.
            adA = New OleDbDataAdapter(Consulta2, mConn)
            dtA = New DataTable
            adA.Fill(dtA)

            BS_Detall.DataSource = dtA
            dgvDet.DataSource = BS_Detall
            nOrdre = 0
            ' Every column is hidden first, so only the columns listed below appear, whatever
            ' extra fields the * selections return.
            For Each obj In dgvDet.Columns
                obj.Visible = False
            Next
            ' --------------
            With dgvDet.Columns("FacSerie")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 55
                .HeaderText = "Sèrie"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("FacNúmero")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 62
                .HeaderText = "Fact.Nº"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("CarFacturaEfecte")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 30
                .HeaderText = "lín"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("FacData")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 70
                .HeaderText = Trad(8, "Data", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("CarVenciment")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 70
                .HeaderText = Trad(80, "Venciment", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("CarSituació")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 25
                .HeaderText = "Sit"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("CarImport")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 75
                .HeaderText = Trad(11, "Import", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("FacClient")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 75
                ' Unlike the other headers, this one passes Trad a text key instead of a numeric
                ' one.
                .HeaderText = Trad("Client{ES}Cliente", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            ' In this grid ComDescripció is the client account description, joined on FacClient.
            With dgvDet.Columns("ComDescripció")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 200
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("CarIbanPrefix")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 38
                .HeaderText = "IBAN"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("CarCCBanc")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 130
                .HeaderText = Trad(81, "Banc", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("CarBic")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 92
                .HeaderText = "BIC"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' --------------
            nOrdre = nOrdre + 1
            With dgvDet.Columns("CarObservacions")
                .DisplayIndex = nOrdre
                .Visible = True
                .Width = 250
                .HeaderText = Trad(82, "Observacions", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            dgvDet.Visible = True

        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub
    ''' <summary>
    ''' Double-click, the toolbar button and the menu item all lead to xEditar.
    ''' </summary>
    Private Sub dgv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.DoubleClick
        xEditar()
    End Sub
    Private Sub tsbtnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnEditar.Click
        xEditar()
    End Sub
    Private Sub mnuEditarModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub
    ''' <summary>
    ''' Opens the editor for the current remittance, then reloads the grids and reselects the same
    ''' remittance so the user keeps their place.
    ''' </summary>
    Private Sub xEditar()

        Dim j As Integer

        Try
            If IsNothing(dgv1.CurrentRow) Then
                mRemCapId = 0
                Exit Sub
            End If
            ' --------------
            mRemCapId = IIf(IsDBNull(dgv1.CurrentRow.Cells("RemCapId").Value), 0, dgv1.CurrentRow.Cells("RemCapId").Value)
            ' --------------
            With New frmCCRemesa
                .mRemCapId = mRemCapId
                .ShowDialog() : .Dispose()
            End With
            ' --------------
            zCarregarDGV()
            ' --------------
            If mRemCapId <> 0 Then
                j = 0
                ' Linear scan that stops at the first row whose RemCapId matches and makes its
                ' RemCapId cell current.
                For Each objFila As DataGridViewRow In dgv1.Rows
                    If objFila.Cells("RemCapId").Value = mRemCapId Then
                        j = objFila.Index
                        dgv1.CurrentCell = dgv1(Me.dgv1.Columns("RemCapId").Index, j)
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Private Sub tsbtnNou_Click(sender As Object, e As EventArgs) Handles tsbtnNou.Click
        xNou()
    End Sub
    Private Sub mnuEditarNou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarNou.Click
        xNou()
    End Sub
    ''' <summary>
    ''' Creates, saves and immediately edits a new remittance.
    ''' </summary>
    Private Sub xNou()

        Try
            Dim objRemesa As New clsGWCCRemesa
            Dim nId As Long
            ' --------------
            With objRemesa
                ' CrearNouRegistre returns the new id; a result of 0 means nothing else is done.
                nId = .CrearNouRegistre(LaActual)
                If nId <> 0 Then
                    ' The record is loaded so that RemCapId is available for the default
                    ' description. For example, id 42 gives "Rem.42" before the record is saved.
                    .Carregar(LaActual, nId)
                    ' --------------
                    .RemCapDescripció = "Rem." & .RemCapId
                    ' --------------
                    .Desar(LaActual)
                    ' --------------
                    zCarregarDGV(nId)
                    ' zCarregarDGV(nId) must run first because xEditar reads the id from
                    ' dgv1.CurrentRow, which now points at the new remittance.
                    xEditar()
                End If
            End With

        Catch ex As Exception
            ' This message uses a fixed label instead of the method name used elsewhere.
            MsgBox(Me.Name & " btnNou_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
#End Region

#Region " Barra de botons "
    ''' <summary>
    ''' Refreshes the data while keeping the selection: the current id, or 0 when no row is
    ''' selected, is read before the reload and passed to it.
    ''' </summary>
    Private Sub mnuRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefrescar.Click
        ' --------------
        Try
            If IsNothing(dgv1.CurrentRow) Then
                mRemCapId = 0
            Else
                mRemCapId = IIf(IsDBNull(dgv1.CurrentRow.Cells("RemCapId").Value), 0, dgv1.CurrentRow.Cells("RemCapId").Value)
            End If
            zCarregarDGV(mRemCapId)
        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the remittance listing form modally and disposes it when it closes.
    ''' </summary>
    Private Sub mnuLlistats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLlistats.Click
        ' ------ Llistat de remeses de recibos al cobro
        With New frmCCLlistatRemeses
            .ShowDialog() : .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Closing raises Me_FormClosing, which stores the geometry and closes the connection.
    ''' </summary>
    Private Sub mnuSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub
#End Region
    
End Class
