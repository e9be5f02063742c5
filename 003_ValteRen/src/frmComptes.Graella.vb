' Shows the chart of accounts either as a tree or as a read-only grid, and opens the dialogs that
' add, recode and import accounts or edit fiscal data. Each dialog reports back through a shared
' variable: the handler clears it before ShowDialog, and if the dialog set it, the handler
' rebuilds the tree with zTreeViewOmplir. zComprovarNIF finds account NIFs that fail validation,
' repairs the ones it can, and writes each repaired value to the fiscal, VAT, withholding and
' account tables over one OleDb connection. zOmplirGrid loads accounts left-joined with fiscal
' data into dgv1. The two radio buttons swap which view is visible, and picking a grid row copies
' its code and description into pbTriatCompteCodi and pbTriatDescripció.
Partial Public Class frmComptes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the tree selection to the account whose node key equals pbTriatCompteCodi, or to the
    ''' first root node when no code is chosen; an empty tree with no code leaves the selection
    ''' unchanged.
    ''' </summary>
    Private Sub zTreeViewSituaSeleccionat()
        Try
            TreeView1.Focus()
            If pbTriatCompteCodi <> "" Then
                ' The True argument searches every level of the tree, not only root nodes. When no
                ' node matches, the array is empty, trobats(0) throws, and the Catch shows the
                ' sought code in its message.
                Dim trobats As TreeNode() = TreeView1.Nodes.Find(pbTriatCompteCodi, True)
                TreeView1.SelectedNode = trobats(0)
            Else
                If TreeView1.Nodes.Count > 0 Then
                    TreeView1.SelectedNode = TreeView1.Nodes(0)
                End If
            End If
            TreeView1.Refresh()
        Catch ex As Exception
            ' The message includes pbTriatCompteCodi so the user can see which code could not be
            ' located.
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & pbTriatCompteCodi & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuAfegirComptes2DígitsPGC_Click(sender As Object, e As System.EventArgs) Handles mnuAfegirComptes2DígitsPGC.Click
        Try
            ' Cleared first so that a value left over from an earlier run cannot trigger the
            ' reaccumulation branch below; only the dialog can set it now.
            pbIniciarProcés = ""
            ' Stops before opening the dialog when zAvísFormularisOberts returns True, given this
            ' form's name and False as arguments.
            If zAvísFormularisOberts(False, "frmComptes") Then Exit Sub
            Dim myForm As frmComptesAfegirNivell2
            myForm = New frmComptesAfegirNivell2
            myForm.ShowDialog()
            myForm.Dispose()
            ' When the dialog requests reaccumulation of entries, this form closes before the
            ' reaccumulation dialog opens, so the tree is not refreshed; any other outcome just
            ' refreshes the view.
            If pbIniciarProcés = "ReacumularAssentaments" Then
                Me.Close()
                frmReacumulació.ShowDialog()
            Else
                mnuRefrescar_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuCanviarCodi1CompteSubcomptes_Click(sender As Object, e As System.EventArgs) Handles mnuCanviarCodi1CompteSubcomptes.Click
        Try
            With New frmComptesCanviCodi
                ' Reset before the dialog so that only a change made in this session rebuilds the
                ' tree; the global keeps its value after Dispose, so it is read afterwards.
                pbTriatBoolean = False
                .ShowDialog()
                .Dispose()
                If pbTriatBoolean Then
                    zTreeViewOmplir()
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnModificarDadesFiscals_Click(sender As Object, e As System.EventArgs) Handles btnModificarDadesFiscals.Click
        ' Does nothing while the NIF box is empty. Otherwise the NIF is passed to the fiscal-data
        ' dialog, and the tree is rebuilt afterwards whether or not anything was saved.
        If txtDadFisNif.Text <> "" Then
            With New frmDadesFiscalsFitxa
                .mDadFisNif = txtDadFisNif.Text
                .ShowDialog()
                .Dispose()
            End With
            zTreeViewOmplir()
        End If
    End Sub

    Private Sub ModeClassicToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub mnuImportarComptesPGC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportarComptesPGC.Click
        Try
            With New frmComptesImportarDePGC
                ' Same protocol as the other import: clear the flag, let the dialog set it when it
                ' changes data, rebuild on True, then clear it again so later checks start from
                ' False.
                pbCanvisPendents = False
                .ShowDialog()
                .Dispose()
                If pbCanvisPendents Then
                    zTreeViewOmplir()
                    pbCanvisPendents = False
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuImportarComptesAnexa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportarComptesAnexa.Click
        Try
            With New frmComptesImportacióAnexa
                ' Cleared before and after the dialog, so a True value only ever reflects this
                ' import.
                pbCanvisPendents = False
                .ShowDialog()
                .Dispose()
                If pbCanvisPendents Then
                    zTreeViewOmplir()
                    pbCanvisPendents = False
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuComprovacióNIF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuComprovacióNIF.Click
        ' The tree is rebuilt after the check so that repaired NIFs appear in it.
        zComprovarNIF()
        zTreeViewOmplir()
    End Sub

    Private Sub mnuLlistatDelPlaDeComptes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLlistatDelPlaDeComptes.Click
        With New frmComptesLlistat
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    'Controla els NIFs que no tenen possibilitat de que es pugui interpretar com vàlids.
    Private Sub zComprovarNIF()
        ' For each account NIF that fails NifCifBo, the method tries NifReparar. If the repaired
        ' value passes, it is written to DadesFiscals, to IvaRep and IvaSup (only with
        ' LaActual.OpcióIva), to RetenIRPF (only with LaActual.OpcióIrpf), and last to Comptes, so
        ' every table still matches on the old value while it is updated. Counts of affected rows
        ' go into the summary message.
        Dim mConn As OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection
        Dim mCom As String
        Dim mNifReparat As String
        Dim mComAdapt As OleDb.OleDbDataAdapter
        Dim mComTable As DataTable
        Dim mCodiNoValido As String
        Dim mNifNoValido As Long
        Dim mNifReparats As Long
        Dim mNifCanviatsDadesFiscals As Long
        Dim mNifCanviatsIvaSopRep As Long
        Dim mNifCanviatsIvaSup As Long
        Dim mNifCanviatsIrpf As Long
        Dim mNifCanviatsComptes As Long
        Dim mCom_1 As OleDb.OleDbCommand
        Dim mMissatge As String
        Try
            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()
            ' In this SQL, concatenating with an empty string turns Null into empty text, so both
            ' Null and blank NIFs are left out. Ordering by ComNif keeps accounts that share a NIF
            ' next to each other.
            mCom = "Select ComCodi, ComNif From Comptes Where ComNif & '' <> '' Order by ComNif"
            mComAdapt = New OleDb.OleDbDataAdapter(mCom, mConn)
            mComTable = New DataTable
            mComAdapt.Fill(mComTable)
            mCom_1 = New System.Data.OleDb.OleDbCommand
            ' An empty result skips both the loop and the message, and the method goes straight to
            ' cleanup.
            If mComTable.Rows.Count > 0 Then
                mNifNoValido = 0
                mNifReparats = 0
                mNifCanviatsDadesFiscals = 0
                mNifCanviatsIvaSopRep = 0
                mNifCanviatsIvaSup = 0
                mNifCanviatsIrpf = 0
                mNifCanviatsComptes = 0
                For Each mComRow As DataRow In mComTable.Rows
                    If Not NifCifBo(mComRow.Item("ComNif")) Then
                        ' The row still holds the NIF as it was loaded. Each row is checked once,
                        ' before any updates run.
                        mNifReparat = NifReparar(mComRow.Item("ComNif")) 'Provem si el podem reparar.
                        If NifCifBo(mNifReparat) Then
                            'NIF Reparat
                            'Dades fiscals
                            mCom = "Update DadesFiscals Set DadFisNif = ? Where DadFisNif & '' = ?"
                            ' Parameters are positional: the first ? gets the repaired NIF and the
                            ' second gets the old one. Changing the order of the AddWithValue
                            ' calls would swap them.
                            mCom_1 = New OleDb.OleDbCommand(mCom, mConn)
                            mCom_1.Parameters.AddWithValue("@NifReparat", mNifReparat)
                            mCom_1.Parameters.AddWithValue("@NifAntic", mComRow.Item("ComNif"))
                            ' ExecuteNonQuery returns the number of rows changed, so each counter
                            ' is a total of records changed, not of distinct NIFs.
                            mNifCanviatsDadesFiscals = mNifCanviatsDadesFiscals + mCom_1.ExecuteNonQuery
                            If LaActual.OpcióIva Then
                                mCom = "Update IvaRep Set IvRNif = ? Where IvRNif & '' = ?"
                                mCom_1 = New OleDb.OleDbCommand(mCom, mConn)
                                mCom_1.Parameters.AddWithValue("@NifReparat", mNifReparat)
                                mCom_1.Parameters.AddWithValue("@NifAntic", mComRow.Item("ComNif"))
                                mNifCanviatsIvaSopRep = mNifCanviatsIvaSopRep + mCom_1.ExecuteNonQuery
                                mCom = "Update IvaSup Set IvSNif = ? Where IvSNif & '' = ?"
                                mCom_1 = New OleDb.OleDbCommand(mCom, mConn)
                                mCom_1.Parameters.AddWithValue("@NifReparat", mNifReparat)
                                mCom_1.Parameters.AddWithValue("@NifAntic", mComRow.Item("ComNif"))
                                mNifCanviatsIvaSup = mNifCanviatsIvaSup + mCom_1.ExecuteNonQuery
                            End If
                            If LaActual.OpcióIrpf Then
                                mCom = "Update RetenIRPF Set RetNif = ? Where RetNif & '' = ?"
                                mCom_1 = New OleDb.OleDbCommand(mCom, mConn)
                                mCom_1.Parameters.AddWithValue("@NifReparat", mNifReparat)
                                mCom_1.Parameters.AddWithValue("@NifAntic", mComRow.Item("ComNif"))
                                mNifCanviatsIrpf = mNifCanviatsIrpf + mCom_1.ExecuteNonQuery
                            End If
                            mCom = "Update Comptes Set ComNif = ? Where ComNif & '' = ?"
                            mCom_1 = New OleDb.OleDbCommand(mCom, mConn)
                            mCom_1.Parameters.AddWithValue("@NifReparat", mNifReparat)
                            mCom_1.Parameters.AddWithValue("@NifAntic", mComRow.Item("ComNif"))
                            ' When two accounts share the same bad NIF, the first pass already
                            ' changes both in Comptes. The second pass then updates zero rows, yet
                            ' mNifReparats still rises by one, because it counts loaded rows.
                            mNifCanviatsComptes = mNifCanviatsComptes + mCom_1.ExecuteNonQuery
                            mNifReparats = mNifReparats + 1
                        Else
                            'NIF no Reparat
                            mNifNoValido = mNifNoValido + 1
                            ' Holds only the code of the last account that could not be repaired.
                            mCodiNoValido = mComRow.Item("ComCodi")
                        End If
                    End If
                Next
                ' The message appears only when at least one NIF was repaired or left invalid.
                ' Example: 3 repaired and 1 invalid gives "3 corrected" followed by "1 still
                ' invalid".
                If mNifNoValido > 0 Or mNifReparats > 0 Then
                    mMissatge = Replace(Trad(3050.202, "S'han corregit # registres del Pla de Comptes."), "#", mNifReparats) & fCR(1)
                    If mNifNoValido > 0 Then
                        mMissatge = mMissatge & fCR(1) & Replace(Trad(3050.203, "Queden encara # registres que no s'han pogut validar."), "#", mNifNoValido)
                        ' The per-table breakdown is nested inside the invalid branch, so it
                        ' appears only when some NIFs remain invalid. It leaves out the Comptes
                        ' counter.
                        If mNifCanviatsDadesFiscals + mNifCanviatsIvaSopRep + mNifCanviatsIvaSup + mNifCanviatsIrpf <> 0 Then
                            mMissatge = mMissatge & fCR(2) & Trad(3050.205, "Altres registres corregits") & fCR(1)
                            If mNifCanviatsDadesFiscals <> 0 Then mMissatge = mMissatge & Trad(1023, "Dades d'identificació fiscal") & ": " & mNifCanviatsDadesFiscals & fCR(1)
                            If mNifCanviatsIvaSopRep <> 0 Then mMissatge = mMissatge & Trad(1600, "Registre d'Iva Repercutit") & ": " & mNifCanviatsIvaSopRep & fCR(1)
                            If mNifCanviatsIvaSup <> 0 Then mMissatge = mMissatge & Trad(1700, "Registre d'Iva Suportat") & ": " & mNifCanviatsIvaSup & fCR(1)
                            If mNifCanviatsIrpf <> 0 Then mMissatge = mMissatge & Trad(1310.016, "Registres de retencions IRPF") & ": " & mNifCanviatsIrpf & fCR(1)
                        End If
                    End If
                    MsgBox(mMissatge, MsgBoxStyle.OkOnly)
                End If

            End If
            mComTable.Dispose()
            mComAdapt.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' ConnectionState.Closed is zero, so any non-zero state is treated as True and the
            ' connection is closed. That keeps the connection from staying open when an update
            ' fails partway through.
            If mConn.State Then
                mConn.Close()
                mConn.Dispose()
            End If
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Function zOmplirGrid()
        ' The left join keeps accounts that have no fiscal record; their DadesFiscals columns come
        ' back Null. mFiltreGrid is inserted as raw SQL between the FROM clause and ORDER BY.
        mSelect = "SELECT ComCodi, ComDescripció, ComNif, ROUND(ComDeure13, 2) AS ComDeure13, ROUND(ComHaver13,2) AS ComHaver13, ComObservacions, ComCostos, DadesFiscals.* FROM Comptes LEFT JOIN DadesFiscals ON Comptes.ComNif = DadesFiscals.DadFisNif "
        mSelect += mFiltreGrid
        mSelect += " ORDER BY ComCodi"
        mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
        mConn.Open()
        mComAdapt = New OleDb.OleDbDataAdapter(mSelect, mConn)
        mComTable = New DataTable 'Ens cal un dataTable per carregar les dades obtingudes amb el dataAdapter
        mComAdapt.Fill(mComTable)
        mConn.Close()
        ' Making ComCodi the primary key lets rows be looked up by account code and makes
        ' duplicate codes in the result raise an error during the assignment.
        Dim PrimaryKeyColumns(0) As System.Data.DataColumn
        PrimaryKeyColumns(0) = mComTable.Columns("ComCodi")
        mComTable.PrimaryKey = PrimaryKeyColumns
        mComTable.DefaultView.Sort = "ComCodi"
        With dgv1
            .ReadOnly = True 'Estableix si es pot modificar o no les diferents cel·les de la graella.
            .AllowUserToAddRows = False ' True permet que els usuaris afegeixin noves files.
            .AllowUserToDeleteRows = False
            .DataSource = mComTable 'Vincula la Grid amb el DataSource.
            .RowHeadersWidth = 25 'Amplada de la columna indicadora de llegenda (files esquerra). Ha de ser igual o més gran que 25 per que es vegi alguna cosa.
            .EnableHeadersVisualStyles = False 'Estil propiet ari del disseny pels títols de les columnes. Si ho posem a true surt el que determina la font actual.
            .ColumnHeadersVisible = True
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
        End With

        'Propietats de l'aspecte columnes 
        Dim i As Integer
        ' i starts at -1 so the first column gets display index 0. Each block below adds one, so
        ' the blocks' order sets the column order from left to right.
        i = -1
        With dgv1.Columns("ComCodi")
            i = i + 1
            .DisplayIndex = i
            .MinimumWidth = 90
            ' Trad gets a string holding a Catalan and a Spanish text split by {ES}, unlike the
            ' numeric-key calls used elsewhere.
            .HeaderText = Trad("Codi{ES}Código")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        With dgv1.Columns("ComDescripció")
            i = i + 1
            .DisplayIndex = i
            .MinimumWidth = 300
            .HeaderText = Trad("Descripció{ES}Descripción")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        With dgv1.Columns("ComNif")
            i = i + 1
            .DisplayIndex = i
            .MinimumWidth = 60
            .HeaderText = "NIF"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        With dgv1.Columns("ComDeure13")
            i = i + 1
            .DisplayIndex = i
            .MinimumWidth = 50
            ' The debit and credit totals are rounded to two decimals in the SELECT and aligned
            ' right so the figures line up.
            .HeaderText = "D"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With dgv1.Columns("ComHaver13")
            i = i + 1
            .DisplayIndex = i
            .MinimumWidth = 50
            .HeaderText = "H"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        ' The columns below are loaded but hidden. They still take display positions after the
        ' visible ones, so they stay available to code that reads the row.
        With dgv1.Columns("ComObservacions")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With

        With dgv1.Columns("ComCostos")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With

        With dgv1.Columns("DadFisNif")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With

        With dgv1.Columns("DadFisNom")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With

        With dgv1.Columns("DadFisCarrer")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With

        With dgv1.Columns("DadFisPoblació")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With

        With dgv1.Columns("DadFisCodiPostal")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With

        With dgv1.Columns("DadFisPaís")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With

        With dgv1.Columns("DadFisObservacions")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With

        With dgv1.Columns("DadFisClave")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With

        With dgv1.Columns("DadFisTipusId")
            i = i + 1
            .DisplayIndex = i
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = False
        End With
        ' The highlight handler is attached here, after the DataSource is set. Each call to
        ' zOmplirGrid adds it once more.
        AddHandler dgv1.DataBindingComplete, AddressOf dgv1_DataBindingComplete
    End Function

    ''' <summary>
    ''' Goes through every grid row and colours the ones whose code is shorter than three
    ''' characters. For example, "57" turns light yellow and "572" does not. Rows whose code cell is
    ''' Nothing are skipped.
    ''' </summary>
    Private Sub dgv1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        'Destacar en groc quan el codi ja no té 3 digits (ja no és de nivell 2).
        For Each oFila As DataGridViewRow In Me.dgv1.Rows
            If Not (IsNothing(oFila.Cells("ComCodi").Value)) Then
                If oFila.Cells("ComCodi").Value.ToString.Length < 3 Then
                    oFila.DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Both buttons fire CheckedChanged when the choice changes, so this handler acts only when the
    ''' grid button has become checked. It saves the search group's original X, slides the group
    ''' into the space left by the hidden expand group, and shows the grid instead of the tree.
    ''' </summary>
    Private Sub rbTree_CheckedChanged(sender As Object, e As EventArgs) Handles rbTree.CheckedChanged
        If Me.rbGrid.Checked = True Then
            mLocalitzacioOriginalGrpBusca = Me.grpBusca.Location.X
            Me.grpExpand.Visible = False
            Me.grpBusca.Left = Me.grpExpand.Location.X
            Me.TreeView1.Visible = False
            Me.dgv1.Visible = True
            Me.txtBusca.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the tree button is checked. It moves the search group back to the X saved
    ''' when the grid view was chosen; before the first switch to the grid that value has not been
    ''' set.
    ''' </summary>
    Private Sub rbGrid_CheckedChanged(sender As Object, e As EventArgs) Handles rbGrid.CheckedChanged
        If Me.rbTree.Checked = True Then
            Me.grpBusca.Left = mLocalitzacioOriginalGrpBusca
            Me.grpExpand.Visible = True
            Me.dgv1.Visible = False
            Me.TreeView1.Visible = True
            Me.txtBusca.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current grid row's code and description into the shared selection variables. When
    ''' there is no current row, nothing changes.
    ''' </summary>
    Private Sub xAcceptar()
        Dim myForm As frmPressupostPartides = New frmPressupostPartides
        ' Assignem els valors que ens demanin (si s'escau) 
        Try
            If IsNothing(Me.dgv1.CurrentRow) Then Exit Sub
            pbTriatCompteCodi = dgv1.CurrentRow.Cells("ComCodi").Value
            pbTriatDescripció = dgv1.CurrentRow.Cells("ComDescripció").Value
        Catch ex As Exception
            MsgBox("xAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        ' Double-clicking a column header gives row index -1, which is ignored so that only data
        ' rows are accepted.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        xAcceptar()
    End Sub

    Private Sub dgv1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    ''' <summary>
    ''' Clicks and key presses in either view send focus back to txtBusca, so the user can keep
    ''' typing a search without clicking the search box again.
    ''' </summary>
    Private Sub dgv1_Click(sender As Object, e As EventArgs) Handles dgv1.Click
        Me.txtBusca.Focus()
    End Sub

    Private Sub dgv1_KeyPress(sender As Object, e As EventArgs) Handles dgv1.KeyPress
        Me.txtBusca.Focus()
    End Sub

    Private Sub TreeView1_Click(sender As Object, e As EventArgs) Handles TreeView1.Click
        Me.txtBusca.Focus()
    End Sub

    ''' <summary>
    ''' A new tree selection also returns focus to the search box, including a selection set from
    ''' code such as zTreeViewSituaSeleccionat.
    ''' </summary>
    Private Sub TreeView1_AfterSelectTxtFocus(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Me.txtBusca.Focus()
    End Sub
End Class
