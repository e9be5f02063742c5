' Partial form code that drives the chart-of-accounts browser. Selecting a tree node fills the
' detail fields from the matching mComTable row and loads that account's journal lines,
' subaccounts included, into dgvMoviments. Typing in txtBusca restarts a timer, and each tick or
' Enter key builds the mFiltreGrid clause and refills either the grid or the tree, depending on
' rbGrid. The edit, new and delete actions pass the chosen code through the shared field
' pbTriatCompteCodi, refill the active view, and then reselect that code. The opt0 to opt4 buttons
' collapse or expand the tree to a chosen depth.
Partial Public Class frmComptes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The node's Name is used as the account code, and its Tag supplies the description text for
    ''' lblCompte.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim xCom As clsGwCompte = New clsGwCompte
        Try
            Dim xCodi As String = TreeView1.SelectedNode.Name
            Dim xDescripció As String = TreeView1.SelectedNode.Tag

            ' Rows.Find needs mComTable to have a primary key. If no row matches, the sub returns
            ' and the fields keep whatever the previous selection put in them.
            Dim wRow As DataRow = mComTable.Rows.Find(xCodi)
            If IsNothing(wRow) Then
                Exit Sub
            End If
            xCom.Carregar(LaActual, xCodi, Nothing)

            With wRow
                ' Appending "" turns a DBNull field into an empty string, so the text assignment
                ' does not fail on null columns.
                txtComCodi.Text = .Item("ComCodi") & ""
                txtComDescripció.Text = .Item("ComDescripció") & ""
                lblPGC.Text = "PGC " & mPGC
                lblDescripcióPGC.Text = GwMissatges.PGCComDescripció(mPGC, .Item("ComCodi"), LaActual.Idioma)
                ' The standard PGC description is shown only when it differs from the account's
                ' own description.
                lblDescripcióPGC.Visible = (lblDescripcióPGC.Text <> txtComDescripció.Text)
                ' The PGC label also needs a code of at most four characters. For example, "4300"
                ' can show it and "43000001" never does.
                lblPGC.Visible = lblDescripcióPGC.Visible And Len(txtComCodi.Text) <= 4
                txtComNif.Text = .Item("ComNif") & ""
                ' The colour is reset to the observations box's background first, so a box that
                ' was red for a previous account is cleared. It turns red only for a non-empty NIF
                ' that NifCifBo rejects.
                txtComNif.BackColor = txtComObservacions.BackColor
                If .Item("ComNif") & "" <> "" Then
                    If NifCifBo(.Item("ComNif") & "") = False Then
                        txtComNif.BackColor = Color.Red
                    End If
                End If
                txtComObservacions.Text = .Item("ComObservacions") & ""
                ' When the code length equals the first level, Nivells(0), the costs flag comes
                ' from the row's ComCostos. For deeper codes it comes from the loaded account's
                ' ComCalCentreCost.
                chkCostos.Checked = IIf(Len(xCodi) = LaActual.Nivells(0), .Item("ComCostos"), xCom.ComCalCentreCost)

                chkCostos.Checked = IIf(Len(xCodi) = LaActual.Nivells(0), .Item("ComCostos"), xCom.ComCalCentreCost)

                txtDadFisNif.Text = .Item("DadFisNif") & ""
                ' The button for changing fiscal data is shown only when a fiscal NIF is present.
                If txtDadFisNif.Text <> "" Then
                    btnModificarDadesFiscals.Visible = True
                Else
                    btnModificarDadesFiscals.Visible = False
                End If
                txtDadFisCarrer.Text = .Item("DadFisCarrer") & ""
                txtDadFisCodiPostal.Text = .Item("DadFisCodiPostal") & ""
                txtDadFisNom.Text = .Item("DadFisNom") & ""
                txtDadFisObservacions.Text = .Item("DadFisObservacions") & ""
                txtDadFisPaís.Text = .Item("DadFisPaís") & ""
                txtDadFisPoblació.Text = .Item("DadFisPoblació") & ""

                ' The balance is ComDeure13 minus ComHaver13. For example, 1500 minus 250 shows
                ' "1,250.00".
                txtSaldo.Text = Format(.Item("ComDeure13") - .Item("ComHaver13"), "#,0.00")
                ' The label shows the code and the description separated by fCR(1).
                lblCompte.Text = xCodi & fCR(1) & xDescripció
            End With
            ' ---------------  Mostrar moviments -----------------
            Dim xSelect As String = "SELECT AscIdCap, " &
                " AscData, " &
                " Trim(AscDiari & ' ' & AscNúmero & '·' & AsdLínia) as xNúm, " &
                " AsdIdDet, " &
                " AsdDescripció, " &
                " AsdControl, " &
                " AsdDH, " &
                " AsdImport, " &
                " IIf(AsdDH='D',AsdImport,Null) as xImportDeure, " &
                " IIf(AsdDH='D',Null,AsdImport) as xImportHaver, " &
                " AsdCompte " &
                "FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " &
                "Where AsdCompte like ? " &
                "Order by AscData, AscDiari, AscNúmero, AsdLínia"

            ' The query splits AsdImport into a debit or credit column according to AsdDH, and
            ' orders the lines by date, journal, entry number and line.
            Dim xAdapter As New OleDb.OleDbDataAdapter(xSelect, mConn)
            ' OleDb binds "?" placeholders by position, so the parameter name is ignored. The
            ' trailing "%" makes the LIKE match on a prefix, so selecting "430" also lists the
            ' lines of "4300001".
            xAdapter.SelectCommand.Parameters.AddWithValue("@Compte", xCodi & "%")
            Dim xTable As New DataTable
            xAdapter.Fill(xTable)
            dgvMoviments.DataSource = xTable
            ' The key and raw amount columns are hidden because xImportDeure and xImportHaver
            ' already show the amount on its own side.
            dgvMoviments.Columns("AscIdCap").Visible = False
            dgvMoviments.Columns("AsdIdDet").Visible = False
            dgvMoviments.Columns("AsdDH").Visible = False
            dgvMoviments.Columns("AsdImport").Visible = False
            With dgvMoviments.Columns("AscData")
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .DefaultCellStyle.Format = "dd/MM/yy"
                ' Any language other than "CA" gets the Spanish header.
                .HeaderText = IIf(pbIdiomaActual <> "CA", "Fecha", "Data")
            End With
            With dgvMoviments.Columns("xNúm")
                .Width = 60
                .HeaderText = "Número"
            End With
            With dgvMoviments.Columns("AsdDescripció")
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .HeaderText = IIf(pbIdiomaActual <> "CA", "Descripción", "Descripció")
            End With
            With dgvMoviments.Columns("AsdControl")
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .HeaderText = "Control"
            End With
            With dgvMoviments.Columns("xImportDeure")
                .Width = 70
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = IIf(pbIdiomaActual <> "CA", "Debe", "Deure")
            End With
            With dgvMoviments.Columns("xImportHaver")
                .Width = 70
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = IIf(pbIdiomaActual <> "CA", "Haber", "Haver")
            End With
            With dgvMoviments.Columns("AsdCompte")
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .HeaderText = IIf(pbIdiomaActual <> "CA", "Cuenta", "Compte")
            End With

        Catch ex As Exception
            ' The message names the form and the failing method ahead of the exception text.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub txtBusca_TextChanged(sender As Object, e As EventArgs) Handles txtBusca.TextChanged
        ' Stopping and restarting the timer on each keystroke delays filtering until typing
        ' pauses.
        timer1.Stop()
        timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles timer1.Tick
        ' The timer is stopped after the tick, so each pause filters once.
        filtrarGridAndTree()
        timer1.Stop()
    End Sub
    Private Sub filtrarGridAndTree()
        If txtBusca.Text = "" Then
            ' An empty search box clears the filter, so the refill shows every account.
            mFiltreGrid = ""
        Else
            ' Single quotes are doubled so that a quote in the search text stays inside the SQL
            ' string literal.
            Dim xBusca As String = Replace(txtBusca.Text, "'", "''")
            ' Code and NIF searches match on a prefix, and description searches match anywhere in
            ' the text. If none of the three options is checked, mFiltreGrid keeps its previous
            ' value.
            If optC.Checked Then mFiltreGrid = "WHERE ComCodi like '" & xBusca & "%'"
            If optD.Checked Then mFiltreGrid = "WHERE ComDescripció like '%" & xBusca & "%'"
            If optN.Checked Then mFiltreGrid = "WHERE ComNif like '" & xBusca & "%'"
        End If

        If rbGrid.Checked Then
            zOmplirGrid()
        Else
            zTreeViewOmplir()
        End If
    End Sub
    Private Sub txtBusca_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBusca.KeyPress
        ' The Enter key filters at once, without waiting for the timer.
        If Asc(e.KeyChar) = 13 Then
            filtrarGridAndTree()
        End If
        ' When the box is empty, the first key chooses the search mode. A digit selects code
        ' search, and any other key selects description search unless NIF search is already
        ' chosen.
        If txtBusca.Text = "" Then
            If e.KeyChar >= "0" And e.KeyChar <= "9" Then
                optC.Checked = True
            Else
                If Not optN.Checked Then optD.Checked = True
            End If
        End If
    End Sub
    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub
    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        zModificar()
    End Sub
    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        zNou()
    End Sub
    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar.Click
        zEliminar()
    End Sub
    Private Sub mnuRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        ' The refresh refills only the view that rbGrid currently selects.
        If rbGrid.Checked Then
            zOmplirGrid()
        Else
            zTreeViewOmplir()
        End If
    End Sub

    Private Sub opt0_CheckedChanged(sender As Object, e As EventArgs) Handles opt0.CheckedChanged
        If opt0.Checked Then
            ' The selected code is trimmed to the length of the first level. For example, if
            ' Nivells(0) is 3, node "4300001" gives "430", and zTreeViewExpand works from that
            ' code.
            If Not IsNothing(TreeView1.SelectedNode) Then pbTriatCompteCodi = Strings.Left(TreeView1.SelectedNode.Name, LaActual.Nivells(0))
            zTreeViewExpand()
        End If
    End Sub
    Private Sub opt1_CheckedChanged(sender As Object, e As EventArgs) Handles opt1.CheckedChanged
        If opt1.Checked Then
            If Not IsNothing(TreeView1.SelectedNode) Then pbTriatCompteCodi = Strings.Left(TreeView1.SelectedNode.Name, LaActual.Nivells(1))
            zTreeViewExpand()
        End If
    End Sub
    Private Sub opt2_CheckedChanged(sender As Object, e As EventArgs) Handles opt2.CheckedChanged
        If opt2.Checked Then
            If Not IsNothing(TreeView1.SelectedNode) Then pbTriatCompteCodi = Strings.Left(TreeView1.SelectedNode.Name, LaActual.Nivells(2))
            zTreeViewExpand()
        End If
    End Sub
    Private Sub opt3_CheckedChanged(sender As Object, e As EventArgs) Handles opt3.CheckedChanged
        If opt3.Checked Then
            If Not IsNothing(TreeView1.SelectedNode) Then pbTriatCompteCodi = Strings.Left(TreeView1.SelectedNode.Name, LaActual.Nivells(3))
            zTreeViewExpand()
        End If
    End Sub
    Private Sub opt4_CheckedChanged(sender As Object, e As EventArgs) Handles opt4.CheckedChanged
        If opt4.Checked Then
            If Not IsNothing(TreeView1.SelectedNode) Then pbTriatCompteCodi = Strings.Left(TreeView1.SelectedNode.Name, LaActual.Nivells(4))
            zTreeViewExpand()
        End If
    End Sub
    ''' <summary>
    ''' Deletion is offered only when the account has no journal entries. Otherwise the count is
    ''' reported and nothing is removed.
    ''' </summary>
    Private Sub zEliminar()
        Dim xC As New clsGwCompte
        Dim xMissatge As String
        Dim xQuants As Long = 0
        Try
            ' The current code is stored first, so it stays the chosen code if the user declines
            ' or an error occurs.
            pbTriatCompteCodi = txtComCodi.Text
            xC.Carregar(LaActual, txtComCodi.Text, Nothing)
            xMissatge = xC.ComCodi & " - " & xC.ComDescripció
            xQuants = xC.ComptarAssentaments(True)
            If xQuants = 0 Then
                xMissatge = xMissatge & fCR(2) & Trad(3000.005, "Segur que voleu esborrar aquest compte ?", False)
                If xC.ComQuantsSubcomptes > 0 Then
                    ' The confirmation adds the number of subaccounts that will be deleted along
                    ' with the account.
                    xMissatge = xMissatge & fCR(2) & Trad(3000.007, "S'esborraran també els seus subcomptes", False) & ": " & "( " & xC.ComQuantsSubcomptes & " )"
                End If
                ' DefaultButton2 makes No the default, so pressing Enter does not delete.
                If MsgBox(xMissatge, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Trad(3000.006, "Esborrar un compte", False)) = MsgBoxResult.Yes Then
                    xC.Eliminar()
                    ' After deletion, the choice moves to the parent prefix. For example, if
                    ' QuinNivellÉs gives 2 and Nivells(1) is 3, "4300001" becomes "430". A
                    ' top-level account leaves no choice.
                    If LaActual.QuinNivellÉs(xC.ComCodi) > 0 Then
                        pbTriatCompteCodi = Strings.Left(xC.ComCodi, LaActual.Nivells(LaActual.QuinNivellÉs(xC.ComCodi) - 1))
                    Else
                        pbTriatCompteCodi = ""
                    End If
                    If rbGrid.Checked Then
                        zOmplirGrid()
                    Else
                        zTreeViewOmplir()
                    End If
                End If
            Else
                xMissatge = xMissatge & fCR(2) & Trad(3000.008, "Aquest compte no es pot esborrar. Té assentaments", False) & " :" & fCR(2) & CStr(xQuants)
                MsgBox(xMissatge)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub zModificar()
        Dim xFrm As frmCompte
        Dim xCodi As String
        Try
            ' The edit form reads mpComCodi. After the dialog closes, a non-empty
            ' pbTriatCompteCodi is treated as the code to refill and reselect.
            pbTriatCompteCodi = txtComCodi.Text
            xFrm = New frmCompte
            xCodi = ""
            xFrm.mpComCodi = txtComCodi.Text
            xFrm.ShowDialog()
            xFrm.Dispose()
            If pbTriatCompteCodi <> "" Then
                ' The code is copied before refilling. On the tree path it is written back after
                ' zTreeViewOmplir, so the reselection uses the saved code whatever the refill left
                ' in the field.
                xCodi = pbTriatCompteCodi
                If rbGrid.Checked Then
                    zOmplirGrid()
                    zDGVSituarSeleccionat(xCodi)
                Else
                    zTreeViewOmplir()
                    pbTriatCompteCodi = xCodi
                    zTreeViewSituaSeleccionat()
                End If
            Else
                ' When the dialog leaves no code, the shared field is restored to the displayed
                ' account and the views are not refilled.
                pbTriatCompteCodi = txtComCodi.Text
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub zNou()
        Dim xNouComCodi As String

        ' After NouCompte returns True, the new account's code is read from pbTriatCompteCodi and
        ' reselected in the active view.
        If NouCompte() Then
            xNouComCodi = pbTriatCompteCodi
            If rbGrid.Checked Then
                zOmplirGrid()
                zDGVSituarSeleccionat(xNouComCodi)
            Else
                zTreeViewOmplir()
                pbTriatCompteCodi = xNouComCodi
                zTreeViewSituaSeleccionat()
            End If
        End If
    End Sub

    Private Sub zDGVSituarSeleccionat(xTriat As String)
        For xFila As Integer = 0 To dgv1.Rows.Count - 1
            ' The search matches column 0 against the code and selects the first matching row. If
            ' no row matches, the current selection is left unchanged.
            If dgv1.Rows(xFila).Cells(0).Value = xTriat Then
                dgv1.CurrentCell = dgv1.Item(0, xFila)
                dgv1.Rows(xFila).Selected = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each root node is collapsed and then expanded to the depth of the checked option. opt0
    ''' leaves roots collapsed, opt1 expands roots, and each higher option opens one more level,
    ''' down to four levels with opt4.
    ''' </summary>
    Private Sub zTreeViewExpand()
        Dim xNode, xNode1, xNode2, xNode3 As TreeNode
        Dim xTrobat As Boolean = False
        Try
            For Each xNode In TreeView1.Nodes
                xTrobat = True
                xNode.Collapse()
                If opt1.Checked Or
                    opt2.Checked Or
                    opt3.Checked Or
                    opt4.Checked Then
                    xNode.Expand()
                    If opt2.Checked Or opt3.Checked Or opt4.Checked Then
                        For Each xNode1 In xNode.Nodes
                            xNode1.Expand()
                            If opt3.Checked Or opt4.Checked Then
                                For Each xNode2 In xNode1.Nodes
                                    xNode2.Expand()
                                    If opt4.Checked Then
                                        For Each xNode3 In xNode2.Nodes
                                            xNode3.Expand()
                                        Next xNode3
                                    End If
                                Next xNode2
                            End If
                        Next xNode1
                    End If
                End If
            Next xNode
            ' The selection is restored only when the tree has at least one root node.
            If xTrobat Then zTreeViewSituaSeleccionat()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
