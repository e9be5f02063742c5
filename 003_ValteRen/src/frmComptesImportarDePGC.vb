' Lets the user pick accounts from a reference chart of accounts and copy them into the current
' accounting database, either creating them or updating their descriptions. zRefrescar rebuilds a
' temporary ImportacióComptes table in this order: first the current company's accounts (B
' columns), then the chosen chart's accounts (A columns), merged on IC_Codi and limited to codes
' no longer than the depth chosen in comboNivellsZ. The grid shows that table, and the user ticks
' IC_Selec. The import writes the ticks back to the temporary database and runs
' zComprovarComptesSuperiors until parent accounts are consistent. It then creates or updates each
' ticked account through clsGwCompte. The fields mNiv and mIndex are shared scratch values used by
' several handlers for the level test against LaActual.Nivells.
#Region "Option"
Option Explicit On
'Explicit On : obliga a declarar les variables abans d'utilitzar-les

#End Region
#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Security
#End Region
''' <summary>
''' Any code is importable only if its length equals a nonzero entry of LaActual.Nivells. For
''' example, if Nivells holds 1, 2, 3 and 5, a four-character code is rejected: it is shaded yellow,
''' unticked and skipped on import.
''' </summary>
Public Class frmComptesImportarDePGC
#Region "Declaracions"

    ''' <summary>
    ''' True from Load until the end of Shown. It stops the two combo change handlers from
    ''' refreshing while Shown fills the combos, so the grid is built only once, by Shown's own
    ''' call.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Raised for the duration of zRefrescar and lowered on every exit path, including the error
    ''' path.
    ''' </summary>
    Private mRefrescant As Boolean
    ''' <summary>
    ''' Set by zOmplirComptesPGC when any reference account falls on a length that is not a
    ''' configured level. zRefrescar uses it to show or hide the explanatory label pair.
    ''' </summary>
    Private mNoImportables As Boolean = False
    ''' <summary>
    ''' Connection to the current accounting database. It is replaced (not reused) each time:
    ''' read-only while listing, writable while importing.
    ''' </summary>
    Private mConnB As OleDbConnection = New OleDbConnection
    Private mComptesBAdapt As OleDbDataAdapter = New OleDbDataAdapter
    Private mComptesBTable As DataTable = New DataTable
    Private mComptesAAdapt As OleDbDataAdapter = New OleDbDataAdapter
    Private mComptesATable As DataTable = New DataTable

    ''' <summary>
    ''' Code length under test, read by the FindIndex lambdas in several methods; because it is a
    ''' field, each caller must set it right before calling FindIndex.
    ''' </summary>
    Private mNiv As Integer
    ''' <summary>
    ''' Result of the last Array.FindIndex over LaActual.Nivells; -1 means the length is not a
    ''' configured level.
    ''' </summary>
    Private mIndex As Integer

#End Region
#Region "Rutines d'Acció de Finestra"

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            'Les dimensions i posició del formulari es guarden
            modFuncions.FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            ' ConnectionState converts to Boolean here; Closed is 0, so only a non-closed
            ' connection is closed and disposed.
            If mConnB.State Then
                mConnB.Close()
                mConnB.Dispose()
            End If
            ' The temporary database connection is closed as well, since import and refresh may
            ' leave it open.
            LaTemporal.TancarConnexió()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mObjecte As Object

        Try
            mPrimeraActivació = True

            ' Stored geometry is restored with defaults and limits: position between 0 and three
            ' quarters of the screen extent, size between the minimum size and the full screen.
            Me.Top = modFuncions.FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)

            Me.Left = modFuncions.FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)

            Me.Width = modFuncions.FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbXmax)

            Me.Height = modFuncions.FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbYmax)

            ' Catalan is the base language of the captions, so translation is only done for other
            ' languages, using each control's Tag as the key and its current text as fallback.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then
                    Me.Text = Trad(Me.Tag, Me.Text)
                End If

                'Per a formularis amb petit nombre de controls de text, és més ràpid traduir-los a ma
                'que no pas amb les rutines del MODUL_MULTIIDIOMA'

                For Each mObjecte In Me.Controls
                    If mObjecte.tag <> "" Then
                        mObjecte.text = Trad(mObjecte.tag, mObjecte.text)
                    End If

                    ' Controls whose name starts with "grp" are containers; their children are
                    ' translated one level deep. Deeper nesting is not visited.
                    If LCase(Strings.Left(CType(mObjecte.name, String), 3)) = "grp" Then
                        For Each mControlGroup As Object In mObjecte.Controls
                            If mControlGroup.tag <> "" Then
                                mControlGroup.text = Trad(mControlGroup.tag, mControlGroup.text)
                            End If
                        Next
                    End If
                Next
            End If

            ' The "#1" placeholder in the warning label is filled with the textual list of the
            ' company's levels.
            lblNoImportableText.Text = Replace(lblNoImportableText.Text, "#1", LaActual.NivellsText)

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            lblNoImportableColor.Visible = False
            lblNoImportableText.Visible = False

            ' The chart combo lists every available reference model and starts on the chart the
            ' current company uses.
            comboPGC.Items.Clear()
            For Each mPlaGeneral As String In pbPlaGenCompModels
                comboPGC.Items.Add(mPlaGeneral)
            Next
            comboPGC.Text = LaActual.PGC

            comboNivellsZ.Items.Add("1")
            comboNivellsZ.Items.Add("2")
            comboNivellsZ.Items.Add("3")
            comboNivellsZ.Items.Add("4")
            ' The default depth is 4 when the company has a four-character level, otherwise 3;
            ' this also limits which codes the refresh loads.
            mIndex = Array.FindIndex(LaActual.Nivells, _
                 Function(x) (x = 4) _
                 )
            If mIndex <> -1 Then
                comboNivellsZ.Text = "4"
            Else
                comboNivellsZ.Text = "3"
            End If

            ' The first refresh runs here, after both combos have values, because zRefrescar reads
            ' both of them.
            zRefrescar()

            DGV1.Focus()
            If DGV1.Rows.Count > 0 Then
                ' The cursor starts on the first row's selection box, the only editable column.
                DGV1.CurrentCell = DGV1.Rows(0).Cells("IC_Selec")
            End If

            mPrimeraActivació = False

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    Private Sub comboPGC_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comboPGC.SelectedIndexChanged
        ' After Shown, changing the chart or the depth rebuilds the whole temporary table, which
        ' drops any ticks already made.
        If Not mPrimeraActivació Then
            zRefrescar()
            DGV1.Focus()
        End If
    End Sub

    Private Sub btnCap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCap.Click
        ' Unticks every row in the grid; nothing is written to the temporary database until
        ' Importar is pressed.
        For Each mRow As DataGridViewRow In DGV1.Rows
            mRow.Cells("IC_Selec").Value = False
        Next
        DGV1.Focus()
    End Sub

    Private Sub btnTots_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTots.Click
        For Each mRow As DataGridViewRow In DGV1.Rows
            ' Only rows whose reference code length is a configured level are ticked; others are
            ' left as they are. A row with an empty IC_CodiA (an account that exists only in the
            ' current company) has length 0, which the (x <> 0) test rejects.
            mNiv = Len(mRow.Cells("IC_CodiA").Value)
            mIndex = Array.FindIndex(LaActual.Nivells, _
                 Function(x) (x = mNiv) And (x <> 0) _
                 )
            If mIndex >= 0 Then
                mRow.Cells("IC_Selec").Value = True
            End If
        Next
        DGV1.Focus()
    End Sub

    Private Sub btnImportar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportar.Click

        Dim mCmdsql As String
        Dim mComandSql As OleDbCommand
        Dim mTotals As Integer = 0
        Dim mDisponibles As Integer = 0
        Dim mNoDisponibles As Integer = 0
        Dim mMissatge As String
        Dim mInfComptesSuperiors As Boolean = False

        Try
            'VALIDACIONS
            'En cas de no superar les validacions sortirà d'aquesta rutina mitjançant un _Exit Sub_'

            DGV1.Focus()
            btnImportar.Enabled = False

            'Es recomptin els comptes seleccionats
            Cursor = Cursors.WaitCursor
            ' First pass: ticked rows at non-level lengths are unticked, and the rest are counted.
            ' A non-empty IC_CodiB on a counted row means the account already exists and its
            ' description will be overwritten.
            For Each mRow As DataGridViewRow In DGV1.Rows
                If CBool(mRow.Cells("IC_Selec").Value) Then
                    mNiv = Len(mRow.Cells("IC_CodiA").Value)
                    mIndex = Array.FindIndex(LaActual.Nivells, _
                             Function(x) (x = mNiv) And (x <> 0) _
                             )
                    If mIndex = -1 Then
                        mRow.Cells("IC_Selec").Value = False
                    Else
                        mTotals = mTotals + 1
                        If mRow.Cells("IC_CodiB").Value <> "" Then mInfComptesSuperiors = True
                    End If
                End If
            Next

            ' With nothing valid selected, the routine stops before any database work and
            ' re-enables the button.
            If mTotals = 0 Then
                Cursor = Cursors.Default
                MsgBox(Trad(3050.413, "No hi ha cap compte a importar"), _
                      MsgBoxStyle.Exclamation)
                btnImportar.Enabled = True
                Exit Sub
            End If

            Cursor = Cursors.Default
            ' Confirmation is only requested when at least one existing account would be changed;
            ' declining leaves everything untouched.
            If mInfComptesSuperiors Then
                mMissatge = "Alguns dels comptes seleccionats ja existeixen al vostre pla de comptes. La seva descripció serà actualitzada amb la del pla de comptes oficial de referència.{ES}Algunas de las cuentas seleccionadas ya existen en su plan de cuentas. Su descripción será actualizada con la del plan de cuentas oficial de referencia."
                mMissatge = Trad(mMissatge, "") & fCR(2) & Trad(202.001, "Voleu continuar ?")
                If MsgBox(mMissatge, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    btnImportar.Enabled = True
                    Exit Sub
                End If
            End If


            'Es carreguen els comptes a importar a la DB actual
            Cursor = Cursors.WaitCursor
            ' The temporary database stays open from here until the refresh at the end, or until
            ' the parent check is cancelled.
            LaTemporal.ObrirConnexió()

            ' The grid's ticks are copied row by row into ImportacióComptes, because
            ' zComprovarComptesSuperiors queries the table on that connection rather than the
            ' grid.
            For Each mRow As DataGridViewRow In DGV1.Rows
                With LaTemporal
                    mCmdsql = "Update ImportacióComptes Set IC_Selec = " _
                            & aSqlBoolean(mRow.Cells("IC_Selec").Value) _
                            & " Where IC_Codi = " _
                            & aSqlString(CType(mRow.Cells("IC_Codi").Value, String))
                    mComandSql = New OleDbCommand(mCmdsql, LaTemporal.Connexió)
                    mTotals = mComandSql.ExecuteNonQuery()
                End With
            Next

            mMissatge = Trad(3050.414, "Voleu incorporar a la comptabilitat els comptes seleccionats ?")
            ' No is the default button. Answering No skips creation, so both counters stay 0 and
            ' the "nothing imported" message follows.
            If MsgBox(mMissatge, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

                ' zComprovarComptesSuperiors returns "Repetir" after adding one parent account, so
                ' the check is repeated from the deepest level until it returns "OK". "Cancelar"
                ' abandons the whole import.
                Do
                    Dim mCheckComptesSuperiors As String = zComprovarComptesSuperiors()
                    Select Case mCheckComptesSuperiors
                        Case "OK"
                            Exit Do
                        Case "Cancelar"
                            LaTemporal.TancarConnexió()
                            Cursor = Cursors.Default
                            btnImportar.Enabled = True
                            Exit Sub
                        Case "Repetir"
                    End Select
                Loop

                ' The in-memory table is reloaded so the creation loop below also sees parents
                ' ticked during the check.
                LaTemporal.ImportacióComptes_Refrescar()
                DGV1.DataSource = LaTemporal.ImportacióComptesTable
                DGV1.Focus()

                'Es creen els comptes un a un a la DB Actual'
                mCmdsql = "Select ComCodi, ComDescripció from Comptes Order by ComCodi"
                If mConnB.State <> ConnectionState.Closed Then mConnB.Close()
                ' A writable connection string is used here, unlike the read-only one used for
                ' listing, because accounts are created and updated.
                mConnB = New OleDbConnection(LaActual.CadenaConnexió)
                mConnB.Open()

                mComptesBAdapt = New OleDbDataAdapter(mCmdsql, mConnB)
                mComptesBAdapt.Fill(mComptesBTable)

                ' One clsGwCompte instance is reused; Carregar reloads it for each code, and an
                ' empty ComCodi after loading means the account does not exist yet.
                Dim mComptesB As clsGwCompte = New clsGwCompte
                For Each mRow As DataRow In LaTemporal.ImportacióComptesTable.Rows
                    If CBool(mRow("IC_Selec")) Then
                        lblProcésEnCurs.Text = mRow("IC_CodiA") & "   " & mRow("IC_DescA")
                        lblProcésEnCurs.Refresh()
                        mComptesB.Carregar(LaActual, CType(mRow("IC_CodiA"), String), mConnB)
                        If mComptesB.ComCodi = "" Then
                            mNoDisponibles = mNoDisponibles + 1
                            With mComptesB
                                .ComCodi = CType(mRow("IC_CodiA"), String)
                                ' Descriptions are cut to 40 characters, so a 55-character
                                ' reference description keeps only its first 40.
                                .ComDescripció = Strings.Left(CType(mRow("IC_DescA"), String), 40)
                                .Crear(mConnB)
                            End With
                        Else
                            mDisponibles = mDisponibles + 1
                            With mComptesB
                                .ComDescripció = Strings.Left(CType(mRow("IC_DescA"), String), 40)
                                ' For an existing account only the description is replaced,
                                ' through the routine that saves description and tax id together,
                                ' keyed on the loaded code.
                                .Desar_Descripció_i_Nif(.ComCodi, mConnB)
                            End With
                        End If
                    End If
                Next
            End If

            lblProcésEnCurs.Text = ""
            lblProcésEnCurs.Refresh()
            ' Existing accounts count as modified and missing ones as imported. For example, 3 new
            ' and 2 existing give two lines: "3 comptes nous importats." and "2 comptes existents
            ' modificats."
            If mNoDisponibles = 0 And mDisponibles = 0 Then
                MsgBox(Trad(3050.415, "No s'ha importat ni modificat cap compte."), MsgBoxStyle.OkOnly)
            Else
                mMissatge = ""
                If mNoDisponibles <> 0 Then mMissatge = CStr(mNoDisponibles) & " " & Trad(3050.416, "comptes nous importats.") & fCR(1)
                If mDisponibles <> 0 Then mMissatge = mMissatge & CStr(mDisponibles) & " " _
                                & Trad(3050.417, "comptes existents modificats.")
                MsgBox(mMissatge, MsgBoxStyle.OkOnly)

                'Marquem els canvis
                pbCanvisPendents = CStr(True)
            End If

            'Es refresca el datagrid
            zRefrescar()
            DGV1.Focus()

            Cursor = Cursors.Default
            btnImportar.Enabled = True

        Catch ex As Exception
            ' On any error the cursor and the button are restored so the form stays usable.
            Cursor = Cursors.Default
            btnImportar.Enabled = True
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    Private Sub comboNivellsZ_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comboNivellsZ.SelectedIndexChanged
        If Not mPrimeraActivació Then
            zRefrescar()
            DGV1.Focus()
        End If
    End Sub

    Private Sub DGV1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
                                            Handles DGV1.CellFormatting
        Try
            ' The level test runs again while formatting each code cell. Non-level rows are shaded
            ' yellow and a tick on them is removed, so a non-level account cannot stay selected in
            ' the grid.
            If DGV1.Columns(e.ColumnIndex).Name = "IC_CodiA" Then
                mNiv = Len(e.Value)
                If mNiv > 0 Then
                    mIndex = Array.FindIndex(LaActual.Nivells, _
                         Function(x) (x = mNiv) And (x <> 0) _
                         )
                    If mIndex = -1 Then
                        e.CellStyle.BackColor = Color.Yellow
                        If CBool(DGV1.Rows(e.RowIndex).Cells("IC_Selec").Value) Then
                            DGV1.Rows(e.RowIndex).Cells("IC_Selec").Value = False
                        End If
                    End If
                End If
            End If
            ' Ticked selection cells are shaded green.
            If DGV1.Columns(e.ColumnIndex).Name = "IC_Selec" Then
                If CBool(e.Value) Then
                    e.CellStyle.BackColor = Color.Green
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zRefrescar()
        Try
            mRefrescant = True
            mNoImportables = False

            DGV1.Visible = False
            Cursor = Cursors.WaitCursor

            ' If the temporary database cannot be prepared, the grid is shown again unchanged and
            ' nothing is reloaded.
            If Not LaTemporal.CreaDbTemporal() Then
                DGV1.Visible = True
                Cursor = Cursors.Default
                mRefrescant = False
                Exit Sub
            End If

            'Es buiden la taula i el grid, els que s'han de reomplir
            LaTemporal.ImportacióComptes_BuidariObrir()

            'S'omplen i es refresquen la tables ImportacióComptes()'
            zOmplirComptesLaActual()
            zOmplirComptesPGC()

            ' The warning labels only reflect the flag set by the reference fill, the second of
            ' the two fill steps.
            lblNoImportableColor.Visible = mNoImportables
            lblNoImportableColor.Refresh()

            lblNoImportableText.Visible = mNoImportables
            lblNoImportableText.Refresh()

            LaTemporal.ImportacióComptes_Refrescar()
            LaTemporal.TancarConnexió()

            ' The grid is bound only after the table has been refreshed and the connection closed;
            ' zConfigurarDGV must run after binding because it addresses the bound columns by
            ' name.
            DGV1.DataSource = LaTemporal.ImportacióComptesTable
            zConfigurarDGV()

            DGV1.Visible = True
            Cursor = Cursors.Default
            mRefrescant = False

        Catch ex As Exception
            mRefrescant = False
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub


    ''' <summary>
    ''' Copies the current company's accounts up to the chosen depth into the temporary table.
    ''' </summary>
    Private Sub zOmplirComptesLaActual()
        Dim mOrdreSql As String

        Try
            'S'obre una connexió amb la comptabilitat actual
            mOrdreSql = "Select ComCodi, ComDescripció from Comptes Order by ComCodi"
            If mConnB.State <> ConnectionState.Closed Then mConnB.Close()
            mConnB = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConnB.Open()

            'S'obra l'adaptador i es carreguen els comptes
            mComptesBAdapt = New OleDbDataAdapter(mOrdreSql, mConnB)
            mComptesBAdapt.Fill(mComptesBTable)

            'Es transvassen els comptes a la taula d'importació
            With LaTemporal
                For Each mRow As DataRow In mComptesBTable.Rows
                    ' Codes longer than the chosen depth are skipped; with depth 3, "4300" is left
                    ' out but "430" is kept.
                    If Len(mRow("ComCodi")) <= CType(comboNivellsZ.Text, Integer) Then
                        .ImportacióComptesRow = .ImportacióComptesTable.Rows.Find(mRow("ComCodi"))
                        If .ImportacióComptesRow Is Nothing Then
                            ' A new row gets the code as its key, no tick, empty reference fields
                            ' and the current account's code and description.
                            .ImportacióComptes_AddRecord(CType(mRow("ComCodi"), String), False, _
                                                    "", "", "", "", CType(mRow("ComCodi"), String), _
                                                    CType(mRow("ComDescripció"), String), "", "")
                        Else
                            ' If the code already has a row, only its current-company columns are
                            ' refreshed and saved through the adapter.
                            .ImportacióComptesRow("IC_CodiB") = mRow("ComCodi") & ""
                            .ImportacióComptesRow("IC_DescB") = mRow("ComDescripció") & ""
                            .ImportacióComptesAdapter.Update(.ImportacióComptesTable)
                        End If
                    End If
                Next
            End With


        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Loads the reference chart's accounts from the message/reference database and merges them
    ''' into the temporary table.
    ''' </summary>
    Private Sub zOmplirComptesPGC()
        Dim mOrdreSql As String

        Try
            'Es consulten els comptes del PGC seleccionat
            If LaActual.Idioma = "CA" Or LaActual.Idioma = "AN" Then
                mOrdreSql = "Select ComCodi, ComDescripcióCA as ComDescripció"
            Else
                mOrdreSql = "Select ComCodi, ComDescripcióES as ComDescripció"
            End If

            mOrdreSql = mOrdreSql & " from Comptes Where ComPGC = ?"

            mComptesAAdapt = New OleDbDataAdapter(mOrdreSql, GwMissatges.Conexió)
            ' The chart name is passed as a positional OleDb parameter matching the "?"
            ' placeholder.
            mComptesAAdapt.SelectCommand.Parameters.AddWithValue("@ComPGC", comboPGC.Text)
            mComptesATable.Clear()
            mComptesAAdapt.Fill(mComptesATable)

            'Es transvassen els comptes a la taula d'importació
            With LaTemporal

                ' The flag is reset before scanning; any reference code up to the chosen depth
                ' whose length is not a configured level raises it.
                mNoImportables = False
                For Each mRow As DataRow In mComptesATable.Rows
                    If Len(mRow("ComCodi")) <= CType(comboNivellsZ.Text, Integer) Then
                        mNiv = Len(mRow("ComCodi"))
                        mIndex = Array.FindIndex(LaActual.Nivells, _
                             Function(x) (x = mNiv) And (x <> 0) _
                             )
                        If mIndex = -1 Then mNoImportables = True

                        .ImportacióComptesRow = .ImportacióComptesTable.Rows.Find(mRow("ComCodi"))
                        If .ImportacióComptesRow Is Nothing Then
                            ' A code missing from the current company becomes a new row with only
                            ' the reference columns filled.
                            .ImportacióComptes_AddRecord(CType(mRow("ComCodi"), String), False, _
                                                    CType(mRow("ComCodi"), String), _
                                                    CType(mRow("ComDescripció"), String), "", _
                                                    "", "", "", "", "")
                        Else
                            ' For a code the current company already has, the reference columns
                            ' are added to its row. The row is saved through the adapter and the
                            ' in-memory changes are then accepted.
                            .ImportacióComptesRow("IC_CodiA") = mRow("ComCodi") & ""
                            .ImportacióComptesRow("IC_DescA") = mRow("ComDescripció") & ""
                            .ImportacióComptesAdapter.Update(.ImportacióComptesTable)
                            .ImportacióComptesTable.AcceptChanges()
                        End If
                    End If
                Next
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Sets up the grid after each rebind.
    ''' </summary>
    Private Sub zConfigurarDGV()
        Dim mOrdre As Integer
        Try
            DGV1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.RowHeadersVisible = False

            ' Sorting is disabled on every column, and every column except IC_Selec is read-only.
            For Each mColumn As DataGridViewColumn In DGV1.Columns
                mColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                mColumn.ReadOnly = (mColumn.Name <> "IC_Selec")
            Next

            mOrdre = 0
            ' All bound columns are hidden first; only the five configured below are shown, in a
            ' fixed order: reference code, reference description, tick, current code, current
            ' description.
            For Each mColumn As DataGridViewColumn In DGV1.Columns
                mColumn.Visible = False
            Next

            With DGV1.Columns("IC_CodiA")
                .Width = 60
                .HeaderText = Trad(9, "Codi")
                .Visible = True
                .DisplayIndex = mOrdre
                mOrdre = mOrdre + 1
            End With

            With DGV1.Columns("IC_DescA")
                .Width = 300
                ' The reference description header names the chart currently chosen, and the
                ' current-company header uses the company's name.
                .HeaderText = lblPlaGeneralComptable.Text & " " & comboPGC.Text & _
                                                        fCR(1) & Trad(10, "Descripció")
                .Visible = True
                .DisplayIndex = mOrdre
                mOrdre = mOrdre + 1
            End With

            With DGV1.Columns("IC_Selec")
                .Width = 40
                .HeaderText = "Selec."
                .Visible = True
                .DisplayIndex = mOrdre
                mOrdre = mOrdre + 1
            End With

            With DGV1.Columns("IC_CodiB")
                .Width = 60
                .HeaderText = Trad(9, "Codi")
                .Visible = True
                .DisplayIndex = mOrdre
                mOrdre = mOrdre + 1
            End With

            With DGV1.Columns("IC_DescB")
                .Width = 300
                .HeaderText = LaActual.Nom & fCR(1) & Trad(10, "Descripció")
                .Visible = True
                .DisplayIndex = mOrdre
                mOrdre = mOrdre + 1
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Returns "OK" when every ticked account's parent codes at configured levels are ticked too.
    ''' It returns "Repetir" after ticking one missing parent at the user's request, and "Cancelar"
    ''' if the user refuses.
    ''' </summary>
    Private Function zComprovarComptesSuperiors() As String
        'Es comproven que els comptes superiors dels que s'han de importar ja existeixen a
        'l'empresa activa. Sino apareixen avisant i oferint al'usuari la incorporació suggerida

        Dim mOrdreSql As String
        Dim mComptesAdapt As OleDbDataAdapter = New OleDbDataAdapter
        Dim mComptesTable As DataTable = New DataTable
        Dim mPKs(0) As DataColumn
        Dim mMissatge As String
        Dim mRowNivellSuperior As DataRow
        Dim mCodiNivellSuperior As String
        Dim mCmdSql As OleDbCommand
        Dim mQuants As Integer
        Dim mRetorn As String = "OK"

        ' Levels are scanned from the chosen depth down to 1, skipping lengths that are not
        ' configured levels.
        For mNivell As Integer = CType(comboNivellsZ.Text, Integer) To 1 Step -1
            mIndex = Array.FindIndex(LaActual.Nivells, _
                 Function(x) (x = mNivell) _
                 )
            If mIndex < 0 Then GoTo nivellseguent

            'S'obté la taula amb els comptes del nivell mNivell
            mOrdreSql = "Select * from ImportacióComptes Where len(IC_Codi) = " _
                            & CStr(mNivell) & " Order by IC_Codi"
            mComptesAdapt = New OleDbDataAdapter(mOrdreSql, LaTemporal.Connexió)
            mComptesAdapt.Fill(mComptesTable)
            mPKs(0) = mComptesTable.Columns("IC_Codi")
            mComptesTable.PrimaryKey = mPKs

            'Es volen localitzar comptes no Selec cuyo nivell Y = NivellSup del compte Y que sí està Selec
            mCodiNivellSuperior = ""
            mCmdSql = New OleDbCommand()

            For Each mRow As DataRow In LaTemporal.ImportacióComptesTable.Rows
                If mRetorn = "OK" Then
                    If CType(mRow("IC_Selec"), Boolean) Then
                        ' A parent code is the first mNivell characters of a longer ticked code.
                        ' For example, ticked "4300" checked at level 3 gives parent "430", which
                        ' must also be ticked.
                        If Len(mRow("IC_Codi")) > mNivell Then 'De manera que el mCodiSuperior és la Rootfamily del mRow
                            mCodiNivellSuperior = Strings.Left(CType(mRow("IC_Codi"), String), mNivell)
                            mRowNivellSuperior = mComptesTable.Rows.Find(mCodiNivellSuperior)
                            If Not CType(mRowNivellSuperior("IC_Selec"), Boolean) Then
                                mMissatge = Trad(111, "ATENCIÓ!!") & fCR(2) _
                                                & Trad(3050.418, "La importació del compte") & "  " _
                                                & mRow("IC_Codi") & "  " _
                                                & Trad(3050.419, "requereix la importació també del compte superior") _
                                                & "  " & mCodiNivellSuperior & fCR(2) _
                                                & Trad(3050.421, "Voleu incorporar-lo a la importació ?")
                                If MsgBox(mMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    mOrdreSql = "Update ImportacióComptes Set IC_Selec = True" _
                                            & " Where IC_Codi = ?"
                                    mCmdSql = New OleDbCommand(mOrdreSql, LaTemporal.Connexió)
                                    mCmdSql.Parameters.AddWithValue("@IC_Codi", mCodiNivellSuperior)
                                    mQuants = mCmdSql.ExecuteNonQuery()
                                    ' Setting the loop variable to 1 makes Next step it to 0, so
                                    ' the level loop ends after this pass. The remaining rows are
                                    ' skipped because mRetorn is no longer "OK".
                                    mRetorn = "Repetir"
                                    mNivell = 1 'Es força la sortida, per tornar a escombrar els comptes per Nivell
                                Else
                                    ' Refusing one parent ends the check with "Cancelar", and the
                                    ' caller abandons the import.
                                    mRetorn = "Cancelar"
                                    mNivell = 1 'El mateix
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            mComptesAdapt.Dispose()
            mComptesTable.Dispose()

nivellseguent:
        Next mNivell

        Return mRetorn

    End Function

#End Region
End Class
