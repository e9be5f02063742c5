''' <summary>
''' Lets the user pick another accounting database (.mdb) and copy chosen accounts from its chart of
''' accounts into the current accounting. zRefrescar builds a merged list in the temporary
''' database's ImportacióComptes table and binds it to DGV1 for ticking. That list holds one row per
''' account code, with the annex's code and description in the A columns and the current
''' accounting's in the B columns. btnImportar writes the ticks back to that table and lets
''' zComprovarComptesSuperiors add missing parent accounts. It then creates absent accounts, or
''' updates the descriptions of existing ones, through clsGwCompte. A code is importable only when
''' its length equals a non-zero entry of LaActual.Nivells, and the shared fields mNiv and mIndex
''' carry that test's intermediate values.
''' </summary>
Public Class frmComptesImportacióAnexa

    Private mPrimeraActivació As Boolean
    Private mRefrescant As Boolean
    ''' <summary>
    ''' Set by zOmplirComptesAnexa when an annex code has a length matching no level; zRefrescar
    ''' uses it to show or hide the yellow legend labels.
    ''' </summary>
    Private mNoImportables As Boolean = False
    ''' <summary>
    ''' Connection, adapter and table for the annex accounts (the A side); the connection is
    ''' disposed and recreated on each load.
    ''' </summary>
    Private mConnA As New OleDb.OleDbConnection
    Private mComptesAAdapt As New OleDb.OleDbDataAdapter
    Private mComptesATable As New DataTable
    ''' <summary>
    ''' Connection, adapter and table for the current accounts (the B side); opened read-only while
    ''' refreshing and writable while importing.
    ''' </summary>
    Private mConnB As New OleDb.OleDbConnection
    Private mComptesBAdapt As New OleDb.OleDbDataAdapter
    Private mComptesBTable As New DataTable
    ''' <summary>
    ''' Scratch values of the level test shared by several methods: mNiv is a code's length and
    ''' mIndex its position in LaActual.Nivells, -1 when no level matches.
    ''' </summary>
    Private mNiv As Integer
    Private mIndex As Integer

    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Saves the form geometry, then closes both account connections and the temporary
            ' database connection.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            If mConnB.State <> ConnectionState.Closed Then mConnB.Close() : mConnB.Dispose()
            If mConnA.State <> ConnectionState.Closed Then mConnA.Close() : mConnA.Dispose()
            LaTemporal.TancarConnexió()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ob As Object
        Dim ob2 As Object
        Try
            mPrimeraActivació = True
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)
            ' Translation runs only for languages other than CA; controls with a Tag get their
            ' text through Trad, and nested controls are visited one level deep, only inside
            ' controls whose name starts with grp.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
                For Each ob In Me.Controls
                    If ob.tag <> "" Then ob.text = Trad(ob.tag, ob.text)
                    If LCase(Strings.Left(ob.name, 3)) = "grp" Then
                        For Each ob2 In ob.Controls
                            If ob2.tag <> "" Then ob2.text = Trad(ob2.tag, ob2.text)
                        Next
                    End If
                Next
            End If
            ' The #1 placeholder in the legend text is replaced by LaActual.NivellsText.
            lblNoImportableText.Text = Replace(lblNoImportableText.Text, "#1", LaActual.NivellsText, 1, -1)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' The legend stays hidden until zRefrescar has loaded an annex containing unimportable
            ' codes.
            lblNoImportableColor.Visible = False
            lblNoImportableText.Visible = False
            DGV1.Focus()
            ' Puts the cursor on the tick column of the first row, if the grid already has rows.
            If DGV1.Rows.Count > 0 Then DGV1.CurrentCell = DGV1.Rows(0).Cells("IC_Selec")
            mPrimeraActivació = False
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaCarpeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCarpeta.Click
        Dim xPath As String = ""
        Try
            ' zExplorar returns an empty string when the dialog is cancelled; the text box is then
            ' cleared and the grid is not rebuilt.
            xPath = zExplorar(LaActual.Camí)
            txtAnexa.Text = xPath
            txtAnexa.Refresh()
            If xPath <> "" Then
                zRefrescar()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCap.Click
        Dim ro As DataGridViewRow
        For Each ro In DGV1.Rows
            ro.Cells("IC_Selec").Value = False
        Next
        DGV1.Focus()
    End Sub

    Private Sub btnTots_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTots.Click
        Dim ro As DataGridViewRow
        For Each ro In DGV1.Rows
            ' Ticks only rows whose annex code length matches a non-zero level; an empty IC_CodiA
            ' has length 0 and never matches, so current-only accounts stay unticked. Example:
            ' with levels 3 and 7, code 4300001 (7 chars) is ticked, 43000 (5 chars) is not.
            mNiv = Len(ro.Cells("IC_CodiA").Value)
            mIndex = Array.FindIndex(LaActual.Nivells, Function(x As Integer) x = mNiv And x <> 0)
            If mIndex >= 0 Then
                ro.Cells("IC_Selec").Value = True
            End If
        Next
        DGV1.Focus()
    End Sub

    Private Sub btnImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportar.Click
        Dim Sql As String
        Dim cms As OleDb.OleDbCommand
        Dim NRows As Integer = 0
        Dim NRowsImportats As Integer = 0
        Dim NRowsExistents As Integer = 0
        Dim Avis As String
        Dim row As DataGridViewRow
        Dim Resp As String
        Dim rw As DataRow
        Dim NouCompte As clsGwCompte
        Dim Selec As Boolean = False

        Try
            DGV1.Focus()
            ' The button stays disabled for the whole run and is re-enabled on every exit path,
            ' the error handler included.
            btnImportar.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            ' First pass: counts ticked rows, unticks any whose code length is not a level, and
            ' notes whether a ticked account already exists in the current chart (IC_CodiB
            ' filled).
            For Each row In Me.DGV1.Rows
                If CBool(row.Cells("IC_Selec").Value) Then
                    mNiv = Len(row.Cells("IC_CodiA").Value)
                    mIndex = Array.FindIndex(LaActual.Nivells, Function(x As Integer) x = mNiv And x <> 0)
                    If mIndex = -1 Then
                        row.Cells("IC_Selec").Value = False
                        GoTo FiBucle
                    End If
                    NRows += 1
                    If row.Cells("IC_CodiB").Value <> "" Then Selec = True
                End If
FiBucle:
            Next

            ' Nothing valid is ticked: warn and stop before touching the temporary database.
            If NRows = 0 Then
                Me.Cursor = Cursors.Default
                MsgBox(Trad(3050.413, "No hi ha cap compte a importar"), MsgBoxStyle.Exclamation)
                btnImportar.Enabled = True
                Exit Sub
            End If

            Me.Cursor = Cursors.Default
            If Selec = True Then
                ' The notice carries both language texts joined by the {ES} marker and is handed
                ' to Trad whole.
                Avis = "Alguns dels comptes seleccionats ja existeixen al vostre pla de comptes. La seva descripció serà actualitzada amb la del pla de comptes oficial de referència." & "{ES}" + "Algunas de las cuentas seleccionadas ya existen en su plan de cuentas. Su descripción será actualizada con la del plan de cuentas oficial de referencia."
                Avis = Trad(Avis, "") & fCR(2) & Trad(202.001, "Voleu continuar ?")
                If MsgBox(Avis, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    btnImportar.Enabled = True
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            ' This connection stays open through zComprovarComptesSuperiors; it is closed on
            ' cancel, by the later zRefrescar, or when the form closes.
            LaTemporal.ObrirConnexió()

            ' Writes every row's tick, ticked or not, to ImportacióComptes keyed by IC_Codi, so
            ' the parent check below reads the user's current selection from the database.
            For Each row In Me.DGV1.Rows
                Sql = "Update ImportacióComptes Set IC_Selec = " & aSqlBoolean(row.Cells("IC_Selec").Value) & " Where IC_Codi = " & aSqlString(row.Cells("IC_Codi").Value)
                cms = New OleDb.OleDbCommand(Sql, LaTemporal.Connexió)
                NRows = cms.ExecuteNonQuery()
            Next

            Avis = Trad(3050.414, "Voleu incorporar a la comptabilitat els comptes seleccionats ?")
            ' The default button is No, so pressing Enter skips the import and only the grid is
            ' rebuilt.
            If MsgBox(Avis, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

' zComprovarComptesSuperiors returns Repetir after the user agrees to add one parent, so control
' loops back here until it returns OK, or Cancelar, which aborts the import.
CompSuperiors:
                Resp = zComprovarComptesSuperiors()
                If Resp = "Cancelar" Then
                    LaTemporal.TancarConnexió()
                    Me.Cursor = Cursors.Default
                    btnImportar.Enabled = True
                    Exit Sub
                ElseIf Resp <> "OK" Then
                    GoTo CompSuperiors
                End If

                ' Reloads the table from the database so that parents ticked by the check above
                ' take part in the import loop.
                LaTemporal.ImportacióComptes_Refrescar()
                DGV1.DataSource = LaTemporal.ImportacióComptesTable
                DGV1.Focus()

                Sql = "Select ComCodi, ComDescripció from Comptes Order by ComCodi"
                ' zOmplirComptesLaActual left this connection read-only; it is recreated with the
                ' writable connection string because accounts are created and updated through it.
                mConnB.Dispose()
                mConnB = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                mConnB.Open()
                mComptesBAdapt = New OleDb.OleDbDataAdapter(Sql, mConnB)
                mComptesBAdapt.Fill(mComptesBTable)

                ' One clsGwCompte instance is reused; Carregar runs for each ticked row, and an
                ' empty ComCodi afterwards is taken as account not found.
                NouCompte = New clsGwCompte
                For Each rw In LaTemporal.ImportacióComptesTable.Rows
                    If CBool(rw("IC_Selec")) Then
                        lblProcésEnCurs.Text = rw("IC_CodiA") & "   " & rw("IC_DescA")
                        lblProcésEnCurs.Refresh()
                        NouCompte.Carregar(LaActual, rw("IC_CodiA"), mConnB)
                        With NouCompte
                            ' New account: created with the annex code and description. Existing
                            ' account: only its description is replaced through
                            ' Desar_Descripció_i_Nif, and it counts as modified. Both paths cut
                            ' the description to 40 characters.
                            If .ComCodi = "" Then
                                NRowsImportats += 1
                                .ComCodi = rw("IC_CodiA")
                                .ComDescripció = Strings.Left(rw("IC_DescA"), 40)
                                .Crear(mConnB)
                            Else
                                NRowsExistents += 1
                                .ComDescripció = Strings.Left(rw("IC_DescA"), 40)
                                .Desar_Descripció_i_Nif(.ComCodi, mConnB)
                            End If
                        End With
                    End If
                Next
            End If
            lblProcésEnCurs.Text = ""
            lblProcésEnCurs.Refresh()
            ' New and modified counts are reported separately; pbCanvisPendents is raised only
            ' when at least one account changed.
            If NRowsImportats = 0 And NRowsExistents = 0 Then
                MsgBox(Trad(3050.415, "No s'ha importat ni modificat cap compte."), MsgBoxStyle.OkOnly)
            Else
                Avis = ""
                If NRowsImportats <> 0 Then Avis = NRowsImportats & " " & Trad(3050.416, "comptes nous importats.") & fCR(1)
                If NRowsExistents <> 0 Then Avis &= NRowsExistents & " " & Trad(3050.417, "comptes existents modificats.")
                MsgBox(Avis, MsgBoxStyle.OkOnly)
                pbCanvisPendents = True
            End If
            ' Rebuilds the merged list so the grid shows the created accounts on the current side.
            zRefrescar()
            DGV1.Focus()
            Me.Cursor = Cursors.Default
            btnImportar.Enabled = True

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            btnImportar.Enabled = True
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub DGV1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV1.CellFormatting
        Try
            If DGV1.Columns(e.ColumnIndex).Name = "IC_CodiA" Then
                ' el comptes que no tenen codis a la importació estan posats a blanc
                mNiv = Len(e.Value)
                If mNiv > 0 Then
                    mIndex = Array.FindIndex(LaActual.Nivells, Function(x As Integer) x = mNiv And x <> 0)
                    ' A non-empty code whose length is not a level is painted yellow, matching the
                    ' legend, and its tick is cleared each time the cell is formatted, so manual
                    ' ticks on it do not survive.
                    If mIndex = -1 Then
                        e.CellStyle.BackColor = Color.Yellow
                        If CBool(DGV1.Rows(e.RowIndex).Cells("IC_Selec").Value) Then
                            DGV1.Rows(e.RowIndex).Cells("IC_Selec").Value = False
                        End If
                    End If
                End If
            End If
            ' Ticked rows get a green tick cell.
            If DGV1.Columns(e.ColumnIndex).Name = "IC_Selec" Then
                If CBool(e.Value) Then
                    e.CellStyle.BackColor = Color.Green
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Function zExplorar(ByVal xCamí As String) As String
        Dim xFNa As String = ""
        Try
            With OpenFileDialog1
                ' Starts from the current accounting path; when that is empty, the dialog opens in
                ' LaActual.CarpetaUbicació instead.
                .FileName = xCamí
                .DefaultExt = "mdb"
                If xCamí = "" Then .InitialDirectory = LaActual.CarpetaUbicació
                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    xFNa = .FileName
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & "Obrir .MDB" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' Returns the chosen path, or an empty string on cancel or error.
        Return xFNa
    End Function

    ''' <summary>
    ''' Rebuilds the merged list from scratch. The current chart is loaded first, then the annex
    ''' chart either fills the A columns of a matching row or adds an A-only row. The order matters
    ''' because the annex pass looks up codes added by the current pass.
    ''' </summary>
    Private Sub zRefrescar()
        Try
            mRefrescant = True
            DGV1.Visible = False
            Me.Cursor = Cursors.WaitCursor

            ' If the temporary database cannot be created, the grid is shown again unchanged and
            ' nothing is loaded.
            If LaTemporal.CreaDbTemporal = False Then
                DGV1.Visible = True
                Me.Cursor = Cursors.Default
                mRefrescant = False
                Exit Sub
            End If
            ' Empties ImportacióComptes before filling it, so each refresh starts from the two
            ' charts alone and earlier ticks are lost.
            LaTemporal.ImportacióComptes_BuidariObrir()
            zOmplirComptesLaActual()
            zOmplirComptesAnexa()
            lblNoImportableColor.Visible = mNoImportables
            lblNoImportableColor.Refresh()
            lblNoImportableText.Visible = mNoImportables
            lblNoImportableText.Refresh()
            ' The table is reloaded and the temporary connection closed before binding;
            ' btnImportar reopens it when needed.
            LaTemporal.ImportacióComptes_Refrescar()
            LaTemporal.TancarConnexió()
            DGV1.DataSource = LaTemporal.ImportacióComptesTable
            ' Columns are configured after binding because zConfigurarDGV addresses them by the
            ' table's column names.
            zConfigurarDGV()
            DGV1.Visible = True
            Me.Cursor = Cursors.Default
            mRefrescant = False

        Catch ex As Exception
            mRefrescant = False
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zOmplirComptesLaActual()
        Dim Sql As String
        Dim r As DataRow
        Dim rLT As clsGwWork
        Try
            Sql = "Select ComCodi, ComDescripció from Comptes Order by ComCodi"
            mConnB.Dispose()
            ' Reads the current chart through a read-only connection.
            mConnB = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConnB.Open()
            mComptesBAdapt = New OleDb.OleDbDataAdapter(Sql, mConnB)
            mComptesBAdapt.Fill(mComptesBTable)
            rLT = LaTemporal
            For Each r In mComptesBTable.Rows
                lblProcésEnCurs.Text = "Actual: " & r("ComCodi")
                lblProcésEnCurs.Refresh()
                ' Rows.Find searches the table's primary key with the account code; an absent code
                ' adds a row with code and description in the current-side positions, a present
                ' one gets IC_CodiB and IC_DescB filled and saved.
                rLT.ImportacióComptesRow = rLT.ImportacióComptesTable.Rows.Find(r("ComCodi"))
                If rLT.ImportacióComptesRow Is Nothing Then
                    rLT.ImportacióComptes_AddRecord(r("ComCodi"), False, "", "", "", "", r("ComCodi"), r("ComDescripció"), "", "")
                Else
                    rLT.ImportacióComptesRow("IC_CodiB") = r("ComCodi") & ""
                    rLT.ImportacióComptesRow("IC_DescB") = r("ComDescripció") & ""
                    rLT.ImportacióComptesAdapter.Update(rLT.ImportacióComptesTable)
                End If
            Next
            lblProcésEnCurs.Text = "--"
            lblProcésEnCurs.Refresh()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zOmplirComptesAnexa()
        Dim Sql As String
        Dim r As DataRow
        Dim rLT As clsGwWork
        Try
            Sql = "Select ComCodi, ComDescripció from Comptes Order by ComCodi"
            ' Carregar opens the annex file named in txtAnexa; if it fails, no annex rows are
            ' added and mNoImportables keeps its previous value.
            If LaAnexa.Carregar(txtAnexa.Text, True, False, True, "") Then
                mConnA.Dispose()
                mConnA = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
                mConnA.Open()
                mComptesAAdapt = New OleDb.OleDbDataAdapter(Sql, mConnA)
                ' The A table is cleared before filling so a second refresh keeps no rows from an
                ' earlier annex.
                mComptesATable.Clear()
                mComptesAAdapt.Fill(mComptesATable)
                rLT = LaTemporal
                mNoImportables = False
                For Each r In mComptesATable.Rows
                    mNiv = Len(r("ComCodi") & "")
                    ' Empty annex codes are skipped entirely; a code whose length is not a level
                    ' is still listed but raises mNoImportables, which shows the legend.
                    If mNiv > 0 Then
                        mIndex = Array.FindIndex(LaActual.Nivells, Function(x As Integer) x = mNiv And x <> 0)
                        If mIndex = -1 Then mNoImportables = True
                        lblProcésEnCurs.Text = "Anexa: " & r("ComCodi")
                        lblProcésEnCurs.Refresh()
                        ' When the current chart has the same code, the annex data lands on that
                        ' row, so both sides of one account share a row. Example: annex 5720001
                        ' with current 5720001 gives one row with both descriptions; annex-only
                        ' 5730001 gives a row with empty IC_CodiB.
                        rLT.ImportacióComptesRow = rLT.ImportacióComptesTable.Rows.Find(r("ComCodi"))
                        If rLT.ImportacióComptesRow Is Nothing Then
                            rLT.ImportacióComptes_AddRecord(r("ComCodi"), False, r("ComCodi"), r("ComDescripció"), "", "", "", "", "", "")
                        Else
                            rLT.ImportacióComptesRow("IC_CodiA") = r("ComCodi") & ""
                            rLT.ImportacióComptesRow("IC_DescA") = r("ComDescripció") & ""
                            rLT.ImportacióComptesAdapter.Update(rLT.ImportacióComptesTable)
                            ' AcceptChanges marks the row unchanged once the adapter has saved it.
                            rLT.ImportacióComptesTable.AcceptChanges()
                        End If
                    End If
                Next
            End If
            lblProcésEnCurs.Text = "--"
            lblProcésEnCurs.Refresh()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Only IC_Selec is editable and no column sorts. Every column is hidden, then five are shown
    ''' in this order: annex code, annex description, tick, current code, current description, with
    ''' nc supplying display positions 0 to 4.
    ''' </summary>
    Private Sub zConfigurarDGV()
        Dim col As DataGridViewColumn
        Dim nc As Integer
        Try
            DGV1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.RowHeadersVisible = False
            For Each col In DGV1.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
                col.ReadOnly = (col.Name <> "IC_Selec")
            Next
            nc = 0
            For Each col In DGV1.Columns
                col.Visible = False
            Next
            With DGV1.Columns("IC_CodiA")
                .Width = 60
                .HeaderText = Trad(9, "Codi")
                .Visible = True
                .DisplayIndex = nc : nc += 1
            End With
            With DGV1.Columns("IC_DescA")
                .Width = 300
                ' The header puts the annex accounting's name above the description label; the
                ' current side uses LaActual.Nom.
                .HeaderText = LaAnexa.Nom & fCR(1) & Trad(10, "Descripció")
                .Visible = True
                .DisplayIndex = nc : nc += 1
            End With
            With DGV1.Columns("IC_Selec")
                .Width = 40
                .HeaderText = "Selec."
                .Visible = True
                .DisplayIndex = nc : nc += 1
            End With
            With DGV1.Columns("IC_CodiB")
                .Width = 60
                .HeaderText = Trad(9, "Codi")
                .Visible = True
                .DisplayIndex = nc : nc += 1
            End With
            With DGV1.Columns("IC_DescB")
                .Width = 300
                .HeaderText = LaActual.Nom & fCR(1) & Trad(10, "Descripció")
                .Visible = True
                .DisplayIndex = nc : nc += 1
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Finds ticked accounts whose parent account (a prefix of the code) is unticked yet present in
    ''' the annex, and asks whether to tick it too. Returns OK when nothing is missing, Repetir
    ''' after ticking one parent in the database, and Cancelar when the user refuses. The temporary
    ''' connection must be open.
    ''' </summary>
    Private Function zComprovarComptesSuperiors() As String

        Dim rw As DataRow
        Dim AdT As New OleDb.OleDbDataAdapter
        Dim Dts As New DataTable
        Dim Sql As String
        Dim Avis As String
        Dim cms As OleDb.OleDbCommand
        Dim NRows As Integer
        Dim ComCodiPare As String
        Dim mNivComPare As Integer
        Dim Resposta As String = "OK"

        ' Levels are scanned from the longest length down to 1; lengths absent from
        ' LaActual.Nivells are skipped.
        For mNivComPare = LaActual.NivellMaxLong To 1 Step -1
            mIndex = Array.FindIndex(LaActual.Nivells, Function(x As Integer) x = mNivComPare)
            If mIndex < 0 Then
                GoTo NextComPare
            End If
            ' Loads from the database the rows whose code has exactly this length, keyed on
            ' IC_Codi for Rows.Find; these are the candidate parents.
            Sql = "Select * from ImportacióComptes Where len(IC_Codi) = " & mNivComPare & " Order by IC_Codi"
            AdT = New OleDb.OleDbDataAdapter(Sql, LaTemporal.Connexió)
            AdT.Fill(Dts)
            Dim PrimaryKey(0) As DataColumn
            PrimaryKey(0) = Dts.Columns("IC_Codi")
            Dts.PrimaryKey = PrimaryKey
            ComCodiPare = ""
            cms = New OleDb.OleDbCommand
            ' Child ticks come from the in-memory ImportacióComptesTable, while the parent's tick
            ' is read from Dts, the database copy.
            For Each rw In LaTemporal.ImportacióComptesTable.Rows
                If Resposta <> "OK" Then GoTo NextRw
                If Not CBool(rw("IC_Selec")) Then GoTo NextRw
                ' Only codes longer than the level can have a parent at it. Example: at level 3,
                ' ticked 4300001 gives parent 430, which prompts only if 430 is listed, unticked
                ' and has an annex code.
                If Len(rw("IC_Codi")) <= mNivComPare Then GoTo NextRw
                ComCodiPare = Strings.Left(rw("IC_Codi"), mNivComPare)
                Dim w As DataRow = Dts.Rows.Find(ComCodiPare)
                If w Is Nothing Then GoTo NextRw
                If CBool(w("IC_Selec")) Then GoTo NextRw
                ' A parent absent from the annex cannot be imported, so it is not proposed.
                If w("IC_CodiA") & "" = "" Then GoTo NextRw
                Avis = Trad(111, "ATENCIÓ!!") & fCR(2) & Trad(3050.418, "La importació del compte") & "  " & rw("IC_Codi") & "  " & Trad(3050.419, "requereix la importació també del compte superior") & "  " & ComCodiPare & fCR(2) & Trad(3050.421, "Voleu incorporar-lo a la importació ?")
                ' Either answer sets mNivComPare to 1; Next then takes it to 0 and the outer loop
                ' ends, and the Resposta test skips the remaining rows, so at most one question is
                ' asked per call.
                If MsgBox(Avis, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Sql = "Update ImportacióComptes Set IC_Selec = True Where IC_Codi = ?"
                    cms = New OleDb.OleDbCommand(Sql, LaTemporal.Connexió)
                    cms.Parameters.AddWithValue("@IC_Codi", ComCodiPare)
                    NRows = cms.ExecuteNonQuery()
                    Resposta = "Repetir"
                    mNivComPare = 1
                Else
                    Resposta = "Cancelar"
                    mNivComPare = 1
                End If
NextRw:
            Next
            AdT.Dispose()
            Dts.Dispose()
NextComPare:
        Next
        ' OK only if every level passed without a question.
        Return Resposta
    End Function

End Class
