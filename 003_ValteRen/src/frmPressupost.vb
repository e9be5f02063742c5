Imports System.Data.OleDb
Imports System.Reflection

''' <summary>
''' Lists the Pressupost budgets with their partida totals and posted amounts, filters them by text
''' and by end date, and opens the detail, partides and cost-centre forms. pbConexió, pbAdapt and
''' pbTable are replaced on every zOmplirGrid call, and the delete code uses them as left by the
''' last one.
''' </summary>
Public Class frmPressupost
    '--- Dades Públiques ---
    Public mPreId As String                         'Id de la pressupost sel·leccionat en el Form Browse
    Public mPosicioDgv As String                    'Column i fila que està enfocat en el Form Browse Pressupostos
    Private mClsFrmPressupost As New clsGwPressupost     'Classe amb mètodes de la taula
    Private mSelect As String                       'Sentència select sobre la qual treballa el contorl
    Private mFiltre As String = ""                  'Filtro introducido en la búsqueda
    Private mFiltreCombo As String = ""             'Filtro seleccionado en el combobox Tots/Actius/Inactius
    Private mTriaId As String                       'Id del registre tiat al Bin.nav o DataGridView
    Private mPrimeraActivació As Boolean            'Controla quan es fa la primera activació del Form
    Private mCentre As String                       'Tria de la base de dades de la Contasol
    Public mFilaGrid As Integer
    Public pbConexió As OleDb.OleDbConnection
    Public pbTable As DataTable
    Public pbAdapt As OleDb.OleDbDataAdapter
    Public pbRow As DataRow
    Public pbCommandBuilder As OleDb.OleDbCommandBuilder

    Private Sub btnRefrescar_Click(sender As Object, e As EventArgs) Handles btnRefrescar.Click
        zOmplirGrid()
    End Sub

    Private Sub frmPressupost_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Simulem que és la primera activació del Form
            mPrimeraActivació = True

            '--- Dades pantalla
            Me.Top = FormSettingTop(Me.Name, 150, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 300, 0, pbXmax * 0.75)
            ' A stored size is kept between the form's minimum size and the main window's size.
            Me.Width = Math.Min(FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax), pbfrmlogo.Width)
            Me.Height = Math.Min(FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax), pbfrmlogo.Height)

            'Traducció del formulari al idioma triat
            Me.Text = Trad("Pressuposts{ES}Presupuestos", "", False)

            'Buscar idioma del menu
            For Each mnu As ToolStripMenuItem In MenuStrip1.Items
                If IsNothing(mnu.Tag) = False Then mnu.Text = Trad(mnu.Tag, mnu.Text, True)

                'Buscar idioma dels submenus
                If mnu.HasDropDownItems Then
                    For Each mnuI As Object In mnu.DropDownItems
                        If IsNothing(mnuI.Tag) = False Then mnuI.Text = Trad(mnuI.Tag, mnuI.Text, True)

                        'Buscar idioma dels submenus
                        If Not Strings.Left(mnuI.Name, 18) = "ToolStripSeparator" Then
                            If mnuI.HasDropDownItems Then
                                For Each smnuI As ToolStripMenuItem In mnuI.DropDownItems
                                    If IsNothing(smnuI.Tag) = False Then smnuI.Text = Trad(smnuI.Tag, smnuI.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            'Traducció dels txtLabels i Groupbox
            For Each mCtl As Object In Me.Controls
                ' Tags hold two texts split by {ES} for Trad. A control with no Tag compares equal
                ' to "" and keeps its text. Only controls whose name starts with grp are searched
                ' one level down.
                If mCtl.tag <> "" Then mCtl.text = Trad(mCtl.tag, mCtl.text, False)
                'Segon nivell 
                If LCase(Strings.Left(mCtl.name, 3)) = "grp" Then
                    For Each mCtl2 As Object In mCtl.Controls
                        If mCtl2.tag <> "" Then mCtl2.text = Trad(mCtl2.tag, mCtl2.text, False)
                    Next
                End If
            Next

            ' The designer items are replaced by translated ones. The filter code uses
            ' SelectedIndex (0 all, 1 active, 2 inactive), so this order must stay.
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add(Trad("Tots{ES}Todos", "Tots", False))
            ComboBox1.Items.Add(Trad("Actius{ES}Activos", "Actius", False))
            ComboBox1.Items.Add(Trad("Inactius{ES}Inactivos", "Inactius", False))
            ComboBox1.Text = ComboBox1.Items(0)

            mClsFrmPressupost.traduccions()

            txtBusca.Text = ""

            'Cridem al procediment per que omplir amb dades
            'el datagrid de pressupost
            zOmplirGrid()

            '-- Configuracio DGV1
            If pbTable.Rows.Count > 0 Then
                ' The layout is only applied when the first load returned rows. With an empty
                ' result the grid keeps its default columns.
                With dgv1
                    .ReadOnly = True
                    .AllowUserToAddRows = False 'eliminem la ultima fila del datagrid
                    .AllowUserToDeleteRows = False
                    .RowHeadersWidth = 25
                    .EnableHeadersVisualStyles = False
                    .ColumnHeadersVisible = True
                    .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
                End With

                Dim columna As Integer = -1

                ' Columns are found by the names and aliases in zOmplirGrid's SELECT, so renaming
                ' one there breaks this block. columna gives display positions 0 to 8 in the order
                ' of the blocks.
                With dgv1.Columns("PreCodi")
                    columna += 1
                    .DisplayIndex = columna
                    .Width = 100
                    .HeaderText = Trad("Codi{ES}Código Presupuesto", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                With dgv1.Columns("PreDesc")
                    columna += 1
                    .DisplayIndex = columna
                    .Width = 190
                    .HeaderText = Trad("Descripció{ES}Descripción", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                With dgv1.Columns("PreDataInici")
                    columna += 1
                    .DisplayIndex = columna
                    .Width = 110
                    .HeaderText = Trad("Data Inici{ES}Fecha Incio", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                With dgv1.Columns("PreDataFi")
                    columna += 1
                    .DisplayIndex = columna
                    .Width = 110
                    .HeaderText = Trad("Data Fi{ES}Fecha Fin", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
                With dgv1.Columns("imports")
                    columna += 1
                    .DisplayIndex = columna
                    .Width = 90
                    .HeaderText = Trad("Volum Partides{ES}Volumen Partidas", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                End With
                With dgv1.Columns("sum_assentaments")
                    columna += 1
                    .DisplayIndex = columna
                    .Width = 90
                    .HeaderText = Trad("Import Assentaments{ES}Importe Asentamientos", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                End With

                With dgv1.Columns("diferencia")
                    columna += 1
                    .DisplayIndex = columna
                    .Width = 90
                    .HeaderText = "Diferencia"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                End With

                With dgv1.Columns("PreBaixa")
                    columna += 1
                    .DisplayIndex = columna
                    .Width = 40
                    .HeaderText = Trad("Baixa{ES}Baja", "", False)
                End With

                With dgv1.Columns("PreId")
                    columna += 1
                    .DisplayIndex = columna
                    .Width = 20
                    .HeaderText = "ID"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DefaultCellStyle.BackColor = Color.Gray
                    .Resizable = DataGridViewTriState.NotSet
                    Me.Anchor = AnchorStyles.Right
                    .Visible = False
                End With

                'En aquest bloc Selecciona el registre afectat en la taula classe per quan es guarda el form de detall
                'el regisener més recent és el tiat
                'AIXÒ FUNCIONARÁ SI SÓN PRIMERES ACTIVACIÓ
                If mPosicioDgv <> "" Then
                    'El datarow triat per aquesta opció de ubicacio la inserció / modificació
                    pbRow = pbTable.Rows.Find(Me.mPosicioDgv)

                    'Cerquem el registre amb filtre dgv i established la columna 1
                    For Each mRow As DataGridViewRow In dgv1.Rows
                        ' mPosicioDgv is matched against PreCodi here, while Rows.Find above looks
                        ' it up as the PreId key.
                        If mRow.Cells("PreCodi").Value.ToString = mPosicioDgv Then
                            mRow.Selected = True
                            dgv1.CurrentCell = mRow.Cells(0)
                            Exit For
                        End If
                    Next

                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    'Descripció: Recorre la Taula de Pressupost de la Contasol i insereix els registres al Datagridview
    '----------------------------------------------------------------------------------
    Sub zOmplirGrid(Optional xId As String = "")
        ' xFiltre picks " Where" or " and" by looking for "Where" in mFiltre. So mFiltre must be
        ' cleared here and rebuilt before xFiltre runs below.
        mFiltre = ""
        ' sum_assentaments counts debits ('D') as positive and every other entry as negative. It
        ' leaves out account '7' and entries whose PrePParId is NULL or 0, and IIF turns a NULL
        ' sum into 0. imports has no such IIF, so it stays NULL for a budget with no partides,
        ' while diferencia treats both sides as 0. Example: partides of 1,000 and 500 with entries
        ' D 400 and H 100 give imports 1,500, sum_assentaments 300 and diferencia 1,200.
        Try
            'Sentència SELECT
            mSelect = "SELECT 
                        p.PreCodi, 
                        p.PreDesc, 
                        p.PreDataInici, 
                        p.PreDataFi, 
                        p.PreBaixa,
                        p.PreId, 
                        (
                            SELECT SUM(pa.PrePImport) 
                            FROM PressupostPartides AS pa 
                            WHERE pa.PrePPreId = p.PreId
                        ) AS imports, 
                        (
                            SELECT IIF(
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) IS NULL, 
                                0, 
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1))
                            ) 
                            FROM AssentDet AS ad 
                            WHERE ad.PreId = p.PreId 
                            AND ad.AsdCompte <> '7' 
                            AND ad.PrePParId IS NOT NULL 
                            AND ad.PrePParId <> 0
                        ) AS sum_assentaments, 
                        (
                            SELECT IIF(
                                SUM(pa.PrePImport) IS NULL, 
                                0, 
                                SUM(pa.PrePImport)
                            ) 
                            FROM PressupostPartides AS pa 
                            WHERE pa.PrePPreId = p.PreId
                        ) - (
                            SELECT IIF(
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) IS NULL, 
                                0, 
                                SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1))
                            ) 
                            FROM AssentDet AS ad 
                            WHERE ad.PreId = p.PreId 
                            AND ad.AsdCompte <> '7' 
                            AND ad.PrePParId IS NOT NULL 
                            AND ad.PrePParId <> 0
                        ) AS diferencia 
                    FROM 
                        Pressupost AS p"

            'Sentència WHERE que es refereix al text que es cerca
            If txtBusca.Text <> "" Then
                ' OLE DB placeholders are positional. The four ? marks are filled in the order the
                ' parameters are added below, and their names are ignored. The date fields are
                ' matched with LIKE as text.
                mFiltre = " Where (PreDesc like ? " _
                    & "   Or PreCodi like ? " _
                    & "   Or PreDataInici like ? " _
                    & "   Or PreDataFi like ?)"
            End If
            mSelect &= mFiltre

            '-- Finalment el filtre de vigencia activa / inactiva
            If ComboBox1.SelectedIndex <> 0 Then
                ' The status filter is appended after the text filter. Index 0 adds nothing, so a
                ' value left in mFiltreCombo by an earlier choice is not used.
                xFiltre()
                If mFiltreCombo <> "" Then
                    mSelect &= mFiltreCombo
                End If
            End If

            '-- Driver Drivers OLDEDB
            pbConexió = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            pbConexió.Open()

            '--Passem el select al dataAdapter
            pbAdapt = New OleDb.OleDbDataAdapter(mSelect, pbConexió)

            '--Valors del text que es cerca
            If mFiltre <> "" Then
                ' Exactly four values, one per ? in mFiltre. The text is wrapped in % so it
                ' matches anywhere in the field, e.g. "201" finds both "2019" and "A201".
                For mParam As Integer = 1 To 4
                    pbAdapt.SelectCommand.Parameters.AddWithValue("@busca" & mParam, "%" & txtBusca.Text & "%")
                Next
            End If

            '--Creem la taula pel què rebi les dades
            pbTable = New DataTable

            '--Omplim el DataAdapter amb les dades de la taula
            pbAdapt.Fill(pbTable)

            '--Designem que camp és primary key
            Dim PrimaryKeys(0) As DataColumn
            ' PreId as primary key lets Rows.Find locate rows by id, and it gives the command
            ' builder the key for the DELETE sent by pbAdapt.Update. The sort on PreId is what
            ' DefaultView.Find searches in mnuEditarNou_Click. Because BS_DGV shows the default
            ' view, a view position is also a grid row index.
            PrimaryKeys(0) = pbTable.Columns("PreId")

            '-- Primary Key de la taula activa
            pbTable.PrimaryKey = PrimaryKeys

            '--Sort de la taula activa
            pbTable.DefaultView.Sort = "PreId"

            '-- CommandBuilder que comprova RowState de la taula
            pbCommandBuilder = New OleDb.OleDbCommandBuilder(pbAdapt)

            'Omplim el BindingSource amb les dades de la taula
            BS_DGV.DataSource = pbTable
            BS_DGV.Filter = ""

            '-- Configurem el Bin Nav
            With BN_DGV
                ' Add and delete are hidden, so rows are only removed through
                ' mnuEditarEliminar_Click, which first checks AssentDet.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV

            If xId <> "" Then
                Dim mFila As Integer = pbTable.DefaultView.Find(xId)
                If mFila >= 0 Then dgv1.CurrentCell = dgv1.Item(0, mFila)
            End If

        Catch ex As Exception : MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If pbConexió IsNot Nothing Then pbConexió.Close()
        End Try
    End Sub


    Private Sub frmPressupost_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mPrimeraActivació Then mPrimeraActivació = False

    End Sub

    Private Sub btnCalendarData_Click(sender As Object, e As EventArgs) Handles btnCalendarData.Click
        xTxtTriaData(txtBusca)
    End Sub

    Private Sub dgv1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        xEditar()
    End Sub

    Private Sub btnSeleccionaPartida_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSeleccionaPartida.Click
        xSeleccionaPartida()
    End Sub

    '-------------------------------------------------------------------------
    '-- Abre el formulario que permite modificar pressupostpartides
    '-------------------------------------------------------------------------
    Private Sub xSeleccionaPartida()
        Try
            ' With no current row CurrentRow is Nothing, and the exception ends in the message
            ' box.
            Dim selID As String = dgv1.CurrentRow.Cells("PreId").Value
            Dim frmA As frmPressupostPartides = New frmPressupostPartides
            Dim clsA As clsGwPressupostPartides = New clsGwPressupostPartides

            clsA.selId = selID
            frmA.selId = selID

            frmA.ShowDialog()
            frmA.Dispose()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    '-------------------------------------------------------------------------
    '-- Abre el formulario que permite modificar pressupostcentre
    '-------------------------------------------------------------------------
    Private Sub xSeleccionaCentre()
        Dim strId As String
        Dim frmA As frmPressupostCentre = New frmPressupostCentre
        Dim clsA As clsGwPressupostCentre = New clsGwPressupostCentre

        Try

            'Validem si hi ha dades a la grid
            strId = dgv1.CurrentRow.Cells("PreId").Value

            frmA.selId = strId

            frmA.ShowDialog()
            frmA.Dispose()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnSeleccionaCentreCost_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSeleccionaCentreCost.Click
        xSeleccionaCentre()
    End Sub

    Private Sub tsbtnNou_Click(sender As Object, e As EventArgs) Handles tsbtnNou.Click
        mnuEditarNou_Click(sender, e)
    End Sub

    Private Sub tsbtnEditar_Click(sender As Object, e As EventArgs) Handles tsbtnEditar.Click
        mnuEditarModificar_Click(sender, e)
    End Sub

    Private Sub tsbtnEliminar_Click(sender As Object, e As EventArgs) Handles tsbtnEliminar.Click
        mnuEditarEliminar_Click(sender, e)
    End Sub

    Private Sub mnuRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        zOmplirGrid()
    End Sub

    '-------------------------------------------------------------------------
    '-- Obre el formulario de Pressupostos
    '-------------------------------------------------------------------------
    Private Sub xEditar()
        Try
            ' Double-clicking an empty grid has no row to open.
            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            'Validem si hi ha dades a la grid
            Dim strId As String = dgv1.CurrentRow.Cells("PreId").Value
            Dim frmA As frmPressupostFitxa = New frmPressupostFitxa

            'Passem el valor del regsitre triat a la variable del codi entrar
            frmA.mPreId = strId

            'Text del título del formulario de detalle
            With frmA
                .lblAvís.Text = Trad("Pressupost{ES}Presupuesto", "", True)
            End With

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            ' The grid is then reloaded so it shows what the detail form saved.
            frmA.ShowDialog()
            frmA.Dispose()

            zOmplirGrid(strId)

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar.Click
        Dim mSQL As String
        Dim mScalar As String

        'Driver Drivers OLDEDB
        pbConexió = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
        pbConexió.Open()

        Try
            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            mTriaId = dgv1.CurrentRow.Cells("PreId").Value

            If MsgBox(Trad("Segur que voleu eliminar aquest registre ?{ES}Seguro que desea eliminar este registro ?", "", True) & fCR(2) & mTriaId & fCR(1) & dgv1.CurrentRow.Cells("PreDesc").Value & "", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                'El datarow triat per aquesta opció de ubicacio la inserció / modificació
                pbRow = pbTable.Rows.Find(mTriaId)

                'Validem que el Pressupost no estigui feta servir a tabla Assentament
                mSQL = "Select count(PreId) FROM AssentDet Where PreId = ?"
                Dim ExecuteSql As OleDb.OleDbCommand = New OleDb.OleDbCommand(mSQL, pbConexió)
                ExecuteSql.Parameters.AddWithValue("@PreId", dgv1.CurrentRow.Cells("PreId").Value)
                mScalar = ExecuteSql.ExecuteScalar()

                ' The count covers every AssentDet row of the budget, whatever its account or
                ' PrePParId. Only a count of 0 lets the row go through Delete, Update and
                ' AcceptChanges, in that order. AcceptChanges before Update would discard the
                ' pending delete, and nothing would reach the database.
                If mScalar <> 0 Then
                    MsgBox(Trad("El Pressupost no es pot eliminar perquè conte un Assentament assignat.{ES}La Partida no se puede eliminar porque contiene un Presupuesto asignado.", "", False), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                'Indiquem que la files s'elimina de la DB activa
                pbRow.Delete()

                'Finalment actializem la DB amb un sentència SQL
                pbAdapt.Update(pbTable)

                'I actualitzem els canvis fets a la Taula activa.
                pbTable.AcceptChanges()
                pbConexió.Close()
                pbConexió.Dispose()

                'Actualitzem la Grid
                zOmplirGrid()

                '-- Actualitem el DataSet actiu
                mClsFrmPressupost.Carregar(LaActual, mPreId, Nothing)

            End If


        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            pbConexió.Close()
        End Try
    End Sub

    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    '-------------------------------------------------------------------------
    '-- Crea un nou pressupost
    '-------------------------------------------------------------------------
    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        Dim clsA As clsGwPressupost = New clsGwPressupost

        Try
            With clsA
                .Buidar()
                ' CrearNouRegistre returning 0 means no record was created. Only a non-zero id
                ' goes on to be dated, saved and shown.
                .PreId = .CrearNouRegistre(LaActual)

                'Si el registres está duplicat o ha instert OK desem registre i introduim el registre a la grid
                If .PreId <> 0 Then
                    ' A new budget starts and ends on today's date until the detail form changes
                    ' it.
                    .PreDataInici = Today
                    .PreDataFi = Today
                    .Desar(LaActual, Nothing)

                    mTriaId = .PreId

                    zOmplirGrid(mTriaId)

                    If IsNothing(dgv1.CurrentRow) Then Exit Sub

                    'Ens asguarem que retornem a la última fila visitada
                    'si introduim un nou registre després de l'última fila
                    'introduim l=automàticament al Datagrid
                    If Not dgv1.CurrentRow.Cells(0).Value = mTriaId Then
                        'Localitza la fila on es troba el registre tiat
                        mFilaGrid = pbTable.DefaultView.Find(.PreId)
                        ' Find returns the position in the view sorted by PreId, which matches the
                        ' grid row. If the text or status filter leaves the new record out, Find
                        ' gives -1 and this line throws, ending in the message box.
                        dgv1.CurrentCell = dgv1.Item(0, mFilaGrid)

                        'Ara obrirem el formulari de detall
                        xEditar()

                        'Si malgrat tot no s'ha desat res al formulari hi ha files buides a la BD
                        'les eliminem
                        If dgv1.CurrentRow.Cells("PreCodi").Value = "" Then
                            mTriaId = dgv1.CurrentRow.Cells("PreId").Value
                            'El datarow triat per aquesta opció de ubicacio la inserció / modificació
                            pbRow = pbTable.Rows.Find(mTriaId)

                            'Indiquem que la files s'elimina de la DB activa
                            pbRow.Delete()

                            'Finalment actializem la DB amb un sentència SQL
                            pbAdapt.Update(pbTable)

                            'I actualitzem els canvis fets a la Taula activa.
                            pbTable.AcceptChanges()
                            pbConexió.Close()
                            pbConexió.Dispose()

                            'Actualitzem la Grid
                            zOmplirGrid()

                            '-- Actualitem el DataSet actiu
                            mClsFrmPressupost.Carregar(LaActual, mPreId, Nothing)
                        End If

                    End If

                End If
            End With

        Catch ex As Exception : MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarModificar_Click(sender As Object, e As EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub

    Private Sub xTxtTriaData(ByVal xControl As TextBox)
        Dim xData As Date = Today.Date

        ' Text that is not a date starts the calendar at today. A Date set to Nothing is its
        ' minimum value, so the text is only replaced when Calendari returns another date.
        If IsDate(xControl.Text) Then xData = xControl.Text      'Busquem la data que hi és, sinó agafa la de avui
        xData = Calendari(xData)                                 'Ens menem al calendari
        If xData <> Nothing Then xControl.Text = xData           ' o si acceptem , passem la data sel·leccionada true
    End Sub

    Private Sub dgv1_CellFormatting(sender As Object,
    e As DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        Try

            ' Null cells are left as they are, since comparing DBNull with a date or a number
            ' would throw.
            If IsDBNull(e.Value) Then Exit Sub

            Select Case dgv1.Columns(e.ColumnIndex).Name
                Case "PreDataFi"    'Quan una partida ja no es pot imputar en assentaments per haver passat el període
                    ' Only a date before today is coloured. A PreDataFi equal to today stays
                    ' uncoloured, because Today has no time part.
                    If e.Value < Today Then
                        e.CellStyle.BackColor = Color.LightCoral
                    End If

                Case "imports"
                    ' Colours the allocated amount when the posted amount exceeds it, e.g. imports
                    ' 1,000 against sum_assentaments 1,200. DBNull gives "" from ToString, so a
                    ' budget with no partides is not coloured.
                    If e.RowIndex <> -1 AndAlso (dgv1.Rows(e.RowIndex).Cells("sum_assentaments").Value.ToString <> "" And dgv1.Rows(e.RowIndex).Cells("imports").Value.ToString <> "") Then
                        If e.RowIndex <> -1 Then
                            Dim precioTexto As String = dgv1.Rows(e.RowIndex).Cells("imports").Value.ToString()
                            Dim cantidadTexto As String = dgv1.Rows(e.RowIndex).Cells("sum_assentaments").Value.ToString()

                            Dim precio As Double = CDbl(precioTexto)
                            Dim cantidad As Double = CDbl(cantidadTexto)

                            If precio < cantidad Then
                                e.CellStyle.BackColor = Color.LightCoral
                            End If
                        End If
                    End If


            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Private Sub txtBusca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBusca.KeyPress
        'Si premem ENTER fara un TAB
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Handled stops Enter from reaching the box, so it does not beep. Focus moves on, and
            ' the filter still only runs from the Filtrar button or the combo.
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            'Desem els valors de Width i Height que l'usuari a modificat
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception : MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub comboFiltreImmob_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedValueChanged
        ' mSelect stays empty until the first zOmplirGrid run, so a change raised while the form
        ' loads skips xFiltre. zOmplirGrid calls xFiltre itself whenever an option other than the
        ' first is chosen.
        If mSelect <> "" Then xFiltre()
        zOmplirGrid()
    End Sub

    ''' <summary>
    ''' Only indexes 1 and 2 set mFiltreCombo. NOW() carries the time of day, so a PreDataFi of
    ''' today with no time part already counts as inactive.
    ''' </summary>
    Private Sub xFiltre()
        Dim mReg As Integer = 0

        Try
            'En funció de l'opió triada inserim els registres fent servir la sentència SQL
            If Not mFiltre.Contains("Where") Then
                'Vigencia Activas
                If ComboBox1.SelectedIndex = 1 Then mFiltreCombo = " Where PreDataFi >= NOW()"

                'Vigencia inactives
                If ComboBox1.SelectedIndex = 2 Then mFiltreCombo = " Where PreDataFi < NOW()"

            Else
                'Vigencia Activas
                If ComboBox1.SelectedIndex = 1 Then mFiltreCombo = " and PreDataFi >= NOW()"

                'Vigencia inactives
                If ComboBox1.SelectedIndex = 2 Then mFiltreCombo = " and PreDataFi < NOW()"

            End If

        Catch ex As Exception : MsgBox(Me.Name & " xFiltre" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub dgv1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellEnter
        'introducimos esta condicion para evitar errores en la barra de columnas mientras no hay registros
        If dgv1.CurrentRow.Index >= 0 And dgv1.CurrentRow.Index < pbTable.Rows.Count Then
            ' A budget marked PreBaixa cannot open its partides or cost centres. The colours
            ' restored in the Else branch must match those set in the designer.
            If dgv1.CurrentRow.Cells("PreBaixa").Value = True Then
                btnSeleccionaCentreCost.Enabled = False
                btnSeleccionaPartida.Enabled = False
                btnSeleccionaPartida.BackColor = Color.Gray
                btnSeleccionaCentreCost.BackColor = Color.Gray
            Else
                btnSeleccionaCentreCost.Enabled = True
                btnSeleccionaPartida.Enabled = True
                btnSeleccionaPartida.BackColor = Color.YellowGreen
                btnSeleccionaCentreCost.BackColor = Color.DarkTurquoise
            End If
        End If
    End Sub

End Class
