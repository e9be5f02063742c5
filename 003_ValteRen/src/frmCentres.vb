' Shows the cost centres of the current accounting, LaActual, as a tree whose depth follows the
' code length configured for each level, and lets the user add, edit, delete, list and print them.
' zTreeViewOmplir rebuilds the whole tree from the Centres table, either from every row or from a
' text-filtered subset padded with grey ancestor nodes. The radio buttons opt0 to opt3 then
' collapse and re-expand the tree to a chosen depth through zTreeViewExpand. The shared field
' pbTriatCentreCodi carries the code to reselect across rebuilds: the option handlers, zEliminar,
' zModificar and zNou set it before zTreeViewSituaSeleccionat looks that code up in the tree.
' Button, menu and double-click handlers only forward to these private routines.
Imports vb = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Zip
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports MySql.Data.MySqlClient

Public Class frmCentres
    ''' <summary>
    ''' Connection that zEliminar opens for its budget count. Its Finally closes it, and that also
    ''' covers the early exit taken when budgets exist.
    ''' </summary>
    Public pbConexió As OleDbConnection

    ''' <summary>
    ''' Stores the form's position and size under its Name so that Me_Load can restore them the next
    ''' time the form opens.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            modFuncions.FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            ' Errors are reported and not rethrown, as the form name, the method name, the line
            ' breaks from fCR(2) and then the exception text. Every other routine in the form uses
            ' the same pattern.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vb.MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the geometry, translates the captions, sets up the level options and only then
    ''' fills the tree. The order matters because the option handlers fire while the tree is still
    ''' empty.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim ctlControl As Object
        Dim ctlControl2 As Object

        Try
            ' The position calls get 10, 0 and three quarters of pbYmax or pbXmax. The size calls
            ' get the designer size, MinimumSize and the full pbYmax or pbXmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            ' Catalan is the base language of the captions. For any other language, each control
            ' whose Tag is set gets its Text from Trad, keyed by that Tag, with the current text
            ' passed as the second argument.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each ctlControl In Me.Controls
                    If ctlControl.tag <> "" Then ctlControl.text = Trad(ctlControl.tag, ctlControl.text, False)
                    ' Only controls whose name starts with groupbox, in any case, have their own
                    ' children translated, and only one level deep. Controls nested further inside
                    ' keep their design-time text.
                    Select Case LCase(vb.Left(ctlControl.name, 8))
                        Case Is = "groupbox"
                            For Each ctlControl2 In ctlControl.Controls
                                If ctlControl2.tag <> "" Then ctlControl2.text = Trad(ctlControl2.tag, ctlControl2.text, False)
                            Next
                    End Select
                Next
            End If

            'Le asigno el primer nivel de costos a esta variable ya que refrescará con el primer nodo
            pbTriatCentreCodi = ""

            ' Each level option shows its code length followed by that many x characters, so a
            ' level of length 4 reads "4 xxxx". All four options start hidden, and the Select
            ' below reveals those that apply.
            With LaActual
                opt0.Text = .NivellsCostosCentres(0) & " " & StrDup(.NivellsCostosCentres(0), "x")
                opt0.Visible = False
                opt1.Text = .NivellsCostosCentres(1) & " " & StrDup(.NivellsCostosCentres(1), "x")
                opt1.Visible = False
                opt2.Text = .NivellsCostosCentres(2) & " " & StrDup(.NivellsCostosCentres(2), "x")
                opt2.Visible = False
                opt3.Text = .NivellsCostosCentres(3) & " " & StrDup(.NivellsCostosCentres(3), "x")
                opt3.Visible = False

                ' With n levels configured, the first n options (at most four) are shown and the
                ' deepest visible one is checked, which fires its CheckedChanged handler. With 5
                ' levels all four options are shown but none is checked here. The tree is still
                ' empty at this point, so the handler finds no selected node and zTreeViewExpand
                ' walks no nodes.
                Select Case .NivellsCostosCentresQuants
                    Case 1
                        opt0.Visible = True
                        opt0.Checked = True
                    Case 2
                        opt0.Visible = True
                        opt1.Visible = True
                        opt1.Checked = True
                    Case 3
                        opt0.Visible = True
                        opt1.Visible = True
                        opt2.Visible = True
                        opt2.Checked = True
                    Case 4
                        opt0.Visible = True
                        opt1.Visible = True
                        opt2.Visible = True
                        opt3.Visible = True
                        opt3.Checked = True
                    Case 5
                        opt0.Visible = True
                        opt1.Visible = True
                        opt2.Visible = True
                        opt3.Visible = True
                End Select
            End With

            ' The tree is built only after the options are set. zTreeViewOmplir expands every
            ' node, so the depth of the checked option is not applied until an option changes.
            zTreeViewOmplir()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vb.MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The button and the menu share zEliminar, so both get the same budget and accounting-entry
    ''' checks.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        zEliminar()
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ' Delegates to the menu handler, so the button, the menu and a double-click all reach
        ' zModificar through one path.
        mnuEditarModificar_Click(sender, e)
    End Sub

    Private Sub btnNou_Click(sender As Object, e As EventArgs) Handles btnNou.Click
        zNou()
    End Sub

    ''' <summary>
    ''' A manual rebuild rereads the table and applies the current txtBusca filter.
    ''' </summary>
    Private Sub btnRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles btnRefrescar.Click
        zTreeViewOmplir()
    End Sub


    Private Sub mnuEditarEliminar_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditarEliminar.Click
        zEliminar()
    End Sub

    Private Sub mnuEditarModificar_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditarModificar.Click
        zModificar()
    End Sub

    Private Sub mnuEditarNou_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditarNou.Click
        zNou()
    End Sub

    Private Sub mnuSortir_Click(sender As System.Object, e As System.EventArgs) Handles mnuSortir.Click
    End Sub
    Private Sub mnuRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles mnuRefrescar.Click
        zTreeViewOmplir()
    End Sub


    ''' <summary>
    ''' Moves the remembered code to the first-level ancestor of the selected node by keeping its
    ''' first NivellsCostosCentres(0) characters. With lengths 2, 4, 6 and "100101" selected, it
    ''' becomes "10". zTreeViewExpand then collapses the tree to roots only and reselects that
    ''' ancestor.
    ''' </summary>
    Private Sub opt0_CheckedChanged(sender As Object, e As EventArgs) Handles opt0.CheckedChanged
        If opt0.Checked Then
            If Not IsNothing(TreeView1.SelectedNode) Then
                pbTriatCentreCodi = Microsoft.VisualBasic.Left(TreeView1.SelectedNode.Name,
                                                               LaActual.NivellsCostosCentres(0))
            End If
            zTreeViewExpand()
        End If
    End Sub

    ''' <summary>
    ''' Second-level counterpart of opt0. With lengths 2, 4, 6, "100101" becomes "1001", and the
    ''' roots are expanded so that level shows.
    ''' </summary>
    Private Sub opt1_CheckedChanged(sender As Object, e As EventArgs) Handles opt1.CheckedChanged
        If opt1.Checked Then
            If Not IsNothing(TreeView1.SelectedNode) Then
                pbTriatCentreCodi = Microsoft.VisualBasic.Left(TreeView1.SelectedNode.Name,
                                                               LaActual.NivellsCostosCentres(1))
            End If
            zTreeViewExpand()
        End If
    End Sub

    ''' <summary>
    ''' Third-level cut using NivellsCostosCentres(2). Left returns a code that is already this
    ''' short, or shorter, unchanged, so a shallower selection stays where it is.
    ''' </summary>
    Private Sub opt2_CheckedChanged(sender As Object, e As EventArgs) Handles opt2.CheckedChanged
        If opt2.Checked Then
            If Not IsNothing(TreeView1.SelectedNode) Then
                pbTriatCentreCodi = Microsoft.VisualBasic.Left(TreeView1.SelectedNode.Name,
                                                               LaActual.NivellsCostosCentres(2))
            End If
            zTreeViewExpand()
        End If
    End Sub
    ''' <summary>
    ''' The deepest option keeps the whole selected code instead of cutting it, so the current node
    ''' itself stays selected after the re-expansion.
    ''' </summary>
    Private Sub opt3_CheckedChanged(sender As Object, e As EventArgs) Handles opt3.CheckedChanged
        If opt3.Checked Then
            If Not IsNothing(TreeView1.SelectedNode) Then
                pbTriatCentreCodi = TreeView1.SelectedNode.Name
            End If
            zTreeViewExpand()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree when Enter (character code 13) is pressed, so the text in txtBusca takes
    ''' effect as the filter.
    ''' </summary>
    Private Sub txtBusca_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = 13 Then
            zTreeViewOmplir()
        End If
    End Sub

    ''' <summary>
    ''' Clears and rebuilds TreeView1 from Centres. It reads only codes no longer than the deepest
    ''' configured level, ordered by code, so every parent arrives before its children.
    ''' lNodeQuants(i) holds the sibling index of the last node added at level i, and each new node
    ''' is reached through that path of indexes. With an empty txtBusca every row is shown and
    ''' checked; otherwise only matching rows are shown, with their missing ancestors added in grey.
    ''' </summary>
    Private Sub zTreeViewOmplir()
        Dim sentenciaSQL As String
        Dim dataAdapter As OleDbDataAdapter
        Dim dataTable As DataTable
        Dim registre As DataRow
        Dim connexió As OleDbConnection
        Dim pCodi As String
        Dim pDescripció As String
        Dim pNivellCostos As Byte
        Dim pCodiAnterior As String
        Dim lNodeTEMP As TreeNode
        Dim lNodeTEMP1 As TreeNode

        Dim dataAdapterFiltre As OleDbDataAdapter
        Dim dataTableFiltre As DataTable
        Dim registreFiltre As DataRow

        Dim pEncastadorCodiManca As String
        Dim pEncastadorCodi As String

        Dim i As Byte
        Dim l As Integer
        Dim pNivellsAnteriorsCodi() As String
        Dim pNivellsAnteriorsDescripcions() As String

        Try
            TreeView1.Nodes.Clear()

            'Inicialitzem
            pCodi = ""
            pDescripció = ""
            pCodiAnterior = ""
            l = -1

            ' One connection serves both queries. It is closed at the end of the Try and again in
            ' Finally.
            connexió = New OleDbConnection(LaActual.CadenaConnexió)
            connexió.Open()

            'La sentència
            sentenciaSQL = "Select CenCodi, CenDescripció, CenBloquejat, CenDeure13, CenHaver13 From Centres" &
                           " Where Len(CenCodi) <= " & LaActual.NivellsCostosCentres(LaActual.NivellsCostosCentresQuants - 1) &
                           " Order by CenCodi "

            'Instanciar l'adaptador de dades
            dataAdapter = New OleDbDataAdapter(sentenciaSQL, connexió)

            'Instanciar la taula.
            dataTable = New DataTable

            'Omplim la taula amb les dades
            dataAdapter.Fill(dataTable)

            'Creem la clau principal sobre el camp Codi
            Dim columnes(0) As DataColumn
            ' CenCodi becomes the primary key so the filtered branch can fetch ancestor rows from
            ' this full table with Rows.Find by code.
            columnes(0) = dataTable.Columns("CenCodi")
            dataTable.PrimaryKey = columnes

            pEncastadorCodiManca = "Error " & fCR(1) & Trad("El centre #    té un nombre de dígits incorrecte.{ES}El centro #    tiene un número de dígitos incorrecto.", "", False)
            ' Message shown when a row does not sit directly under the previous code. Its # is
            ' replaced with the code and description of the skipped row.
            pEncastadorCodi = "Error " & fCR(1) & Trad("Al centre #    li manca el centre de nivell superior.{ES}Al centro #    le falta el centro de nivel superior.", "", False)

            Dim NivellsQuants As Byte
            ' Highest level index, one less than the number of levels, used to size the index path
            ' and bound the reset loops.
            NivellsQuants = LaActual.NivellsCostosCentresQuants - 1

            ' One slot per configured level, indexes 0 to NivellsQuants. Each slot starts at -1,
            ' meaning no node has been added at that level yet.
            Dim lNodeQuants(NivellsQuants) As Integer

            Dim tn As TreeNode
            tn = New TreeNode
            lNodeTEMP1 = New TreeNode

            For i = 0 To NivellsQuants
                lNodeQuants(i) = -1
            Next

            ' Unfiltered branch: every row of dataTable is placed by the length of its code.
            If txtBusca.Text = "" Then
                ' Desem les línies del DataTAble
                For Each registre In dataTable.Rows
                    ' Concatenating "" turns a null field into an empty string instead of failing
                    ' the assignment.
                    pCodi = registre("CenCodi") & ""
                    pDescripció = registre("CenDescripció") & ""
                    ' The code length alone decides the level; it is compared below against each
                    ' entry of NivellsCostosCentres.
                    pNivellCostos = Len(pCodi)

                    'Estem carregant el primer registre
                    If pNivellCostos > Len(pCodiAnterior) And pCodiAnterior <> "" Then 'error de nivell de costos superior al pare
                        'Comprova la diferència entre nivells de costos i el caracter ha de ser el separador
                        If vb.Left(pCodi, Len(pCodiAnterior)) <> pCodiAnterior Or (LaActual.QuinNivellÉsCostos(pCodi) <> LaActual.QuinNivellÉsCostos(pCodiAnterior) + 1) Then
                            ' A code longer than the previous one must start with that code and be
                            ' exactly one level deeper by QuinNivellÉsCostos. Otherwise the row is
                            ' reported and skipped, and pCodiAnterior keeps the earlier code. With
                            ' previous "10" and lengths 2, 4, 6, "1001" passes, while "1101" fails
                            ' the prefix test.
                            MsgBox(Replace(pEncastadorCodi, "#", pCodi & "   " & pDescripció), vb.MsgBoxStyle.Exclamation)
                            Continue For
                        Else
                            ' Only an accepted deeper row becomes the reference, so later rows are
                            ' judged against the last code actually placed.
                            pCodiAnterior = pCodi
                        End If
                    Else
                        ' Codes of equal or shorter length are not checked; they start a sibling
                        ' or a new branch and become the reference for the next row. The first row
                        ' is also taken unchecked, since pCodiAnterior is still empty.
                        pCodiAnterior = pCodi
                    End If

                    ' A fresh node per row. Name holds the bare code so that Nodes.Find and the
                    ' handlers can work with it, and Tag holds the description.
                    tn = New TreeNode
                    tn.Name = pCodi
                    tn.Tag = pDescripció
                    tn.Text = pCodi & "    " & pDescripció

                    ' The balance is CenDeure13 minus CenHaver13 in the Standard named format:
                    ' thousands separators and two decimals per the current culture. For 1500 and
                    ' 250.5, the text ends in 1,249.50 under a culture that uses the comma as
                    ' thousands separator.
                    tn.Text &= "     " & Format(registre("CenDeure13") - registre("CenHaver13"), "standard")

                    tn.ToolTipText = "Saldo: " & Format(registre("CenDeure13") - registre("CenHaver13"), "standard")

                    ' Blocked centres keep their place in the tree but get a grey background.
                    If CType(registre("CenBloquejat"), Boolean) = True Then
                        tn.BackColor = Color.Gainsboro
                    End If

                    'Nivell 1
                    If pNivellCostos = LaActual.NivellsCostosCentres(0) Then
                        ' A first-level code starts a new root: its sibling index grows and all
                        ' deeper indexes return to -1. With lengths 2, 4, 6 and rows "10", "1001",
                        ' "100101", "11", the paths become 0, 0-0, 0-0-0, and then 1 for "11".
                        lNodeQuants(0) += 1 'pNivellCostos correspon al node primer
                        For i = 1 To NivellsQuants
                            lNodeQuants(i) = -1
                        Next
                        ' The root is appended last among the roots, so its position equals the
                        ' incremented lNodeQuants(0).
                        Me.TreeView1.Nodes.Add(tn)
                    Else
                        'Nivell 2
                        If pNivellCostos = LaActual.NivellsCostosCentres(1) Then
                            ' The second-level index counts children of the current root, and it
                            ' was reset to -1 when that root was added.
                            lNodeQuants(1) += 1
                            For i = 2 To NivellsQuants
                                lNodeQuants(i) = -1
                            Next
                            ' Added under the root at lNodeQuants(0). If no root has been added
                            ' yet, that index is -1 and Nodes(-1) throws, ending the fill in the
                            ' Catch.
                            Me.TreeView1.Nodes(lNodeQuants(0)).Nodes.Add(tn)
                        Else
                            'Nivell 3
                            If pNivellCostos = LaActual.NivellsCostosCentres(2) Then
                                lNodeQuants(2) += 1
                                For i = 3 To NivellsQuants
                                    lNodeQuants(i) = -1
                                Next
                                ' Each deeper level walks the index path from the root down to its
                                ' parent. Because the rows are sorted, that parent is the last
                                ' node added one level up.
                                Me.TreeView1.Nodes(lNodeQuants(0)).Nodes(lNodeQuants(1)).Nodes.Add(tn)
                            Else
                                'Nivell 4
                                If pNivellCostos = LaActual.NivellsCostosCentres(3) Then
                                    lNodeQuants(3) += 1
                                    ' These reset loops run zero times when this level is the
                                    ' deepest configured one.
                                    For i = 4 To NivellsQuants
                                        lNodeQuants(i) = -1
                                    Next
                                    Me.TreeView1.Nodes(lNodeQuants(0)).Nodes(lNodeQuants(1)).Nodes(lNodeQuants(2)).Nodes.Add(tn)
                                Else
                                    'Nivell 5
                                    If pNivellCostos = LaActual.NivellsCostosCentres(4) Then
                                        lNodeQuants(4) += 1
                                        ' Fifth level, the deepest the code handles. No reset loop
                                        ' is needed because there is no sixth slot.
                                        Me.TreeView1.Nodes(lNodeQuants(0)).Nodes(lNodeQuants(1)).Nodes(lNodeQuants(2)).Nodes(lNodeQuants(3)).Nodes.Add(tn)
                                    Else
                                        ' A code whose length matches no configured level is
                                        ' reported with the node text and left out of the tree.
                                        MsgBox("Error " & tn.Text)
                                    End If
                                End If
                            End If
                        End If
                    End If


                Next
            Else
                ' Desem les línies del DataTAble
                ReDim pNivellsAnteriorsCodi(NivellsQuants)
                ' Filtered branch. pNivellsAnteriorsCodi(i) and the matching description array
                ' remember the last code placed at level i, whether it was matched or added as a
                ' grey ancestor. Each ancestor is therefore inserted once per run of rows that
                ' share it.
                ReDim pNivellsAnteriorsDescripcions(NivellsQuants)

                ' La sentència
                sentenciaSQL = "Select CenCodi, CenDescripció, CenBloquejat, CenDeure13, CenHaver13 From Centres " &
                               " Where (CenDescripció like ? " &
                               "   Or CenCodi       like ? ) " &
                               "   And  Len(CenCodi) <= " & LaActual.NivellsCostosCentres(LaActual.NivellsCostosCentresQuants - 1) &
                               " Order by CenCodi "

                'Instanciar l'adaptador de dades
                dataAdapterFiltre = New OleDbDataAdapter(sentenciaSQL, connexió)
                ' OleDb binds ? placeholders by position, so the description pattern must be added
                ' before the code pattern whatever the parameter names. The text is wrapped in %
                ' to match anywhere, so 10 finds "1001" and any description containing 10.
                dataAdapterFiltre.SelectCommand.Parameters.AddWithValue("@CenDescripcio", "%" & txtBusca.Text & "%")
                dataAdapterFiltre.SelectCommand.Parameters.AddWithValue("@CenCodi", "%" & txtBusca.Text & "%")

                'Instanciar la taula.
                dataTableFiltre = New DataTable

                'Omplim la taula amb les dades
                dataAdapterFiltre.Fill(dataTableFiltre)

                ' Desem les línies del DataTAble
                For Each registreFiltre In dataTableFiltre.Rows
                    ' Unlike the unfiltered branch, these rows are not checked against the
                    ' previous code, and blocked centres get no background colour.
                    pCodi = registreFiltre("CenCodi") & ""
                    pDescripció = registreFiltre("CenDescripció") & ""
                    pNivellCostos = Len(pCodi)

                    tn = New TreeNode

                    ' Matched rows are black. Ancestors added only for context are grey and show
                    ' no balance.
                    tn.ForeColor = Color.Black
                    tn.Name = pCodi
                    tn.Tag = pDescripció
                    tn.Text = pCodi & "    " & pDescripció
                    tn.Text &= "     " & Format(registreFiltre("CenDeure13") - registreFiltre("CenHaver13"), "standard")

                    tn.ToolTipText = "Saldo: " & Format(registreFiltre("CenDeure13") - registreFiltre("CenHaver13"), "standard")

                    'Nivell 1
                    If pNivellCostos = LaActual.NivellsCostosCentres(0) Then
                        ' A matched root takes the next root index and resets the deeper ones,
                        ' exactly as in the unfiltered branch.
                        lNodeQuants(0) += 1 'pNivellCostos correspon al node primer
                        For i = 1 To NivellsQuants
                            lNodeQuants(i) = -1
                        Next
                        Me.TreeView1.Nodes.Add(tn)
                        ' Recorded so that later matches under this root do not add it again.
                        pNivellsAnteriorsCodi(0) = pCodi
                        pNivellsAnteriorsDescripcions(0) = pDescripció
                    Else
                        'Nivell 2
                        If pNivellCostos = LaActual.NivellsCostosCentres(1) Then

                            'Afegir el pare si no el té
                            If pNivellsAnteriorsCodi(0) <> Microsoft.VisualBasic.Left(pCodi,
                            LaActual.NivellsCostosCentres(0)) Then
                                ' The root of this match has not been placed yet, so it is fetched
                                ' from the full table by its code prefix. If no such row exists,
                                ' Find returns Nothing, the next read throws, and the rebuild ends
                                ' in the Catch with the tree partly built.
                                registre = dataTable.Rows.Find(Microsoft.VisualBasic.Left(pCodi,
                                LaActual.NivellsCostosCentres(0)))

                                pNivellsAnteriorsCodi(0) = registre("CenCodi")
                                pNivellsAnteriorsDescripcions(0) = registre("CenDescripció") & ""

                                ' A grey root takes the next root index exactly as a matched root
                                ' would, so the index paths used below stay valid.
                                lNodeQuants(0) += 1 'pNivellCostos correspon al node primer
                                For i = 1 To NivellsQuants
                                    lNodeQuants(i) = -1
                                Next
                                ' A new TreeNode is needed for each ancestor, because a node can
                                ' belong to only one parent collection.
                                lNodeTEMP1 = New TreeNode
                                lNodeTEMP1.ForeColor = Color.Gray
                                lNodeTEMP1.Name = pNivellsAnteriorsCodi(0)
                                lNodeTEMP1.Tag = pNivellsAnteriorsDescripcions(0)
                                lNodeTEMP1.Text = pNivellsAnteriorsCodi(0) & "    " & pNivellsAnteriorsDescripcions(0)
                                Me.TreeView1.Nodes.Add(lNodeTEMP1)
                            End If

                            'Afegir el node

                            lNodeQuants(1) += 1
                            ' The match itself takes the next index under the root just found or
                            ' added.
                            For i = 2 To NivellsQuants
                                lNodeQuants(i) = -1
                            Next
                            Me.TreeView1.Nodes(lNodeQuants(0)).Nodes.Add(tn)
                            ' Remembered so that deeper matches under this code reuse it instead
                            ' of adding a grey copy.
                            pNivellsAnteriorsCodi(1) = pCodi
                            pNivellsAnteriorsDescripcions(1) = pDescripció
                        Else
                            'Nivell 3
                            If pNivellCostos = LaActual.NivellsCostosCentres(2) Then

                                'Afegir el pare si no el té
                                If pNivellsAnteriorsCodi(0) <> Microsoft.VisualBasic.Left(pCodi,
                                LaActual.NivellsCostosCentres(0)) Then
                                    ' Ancestors are checked from the top down, so each one exists
                                    ' before its child is attached. A changed root always changes
                                    ' the deeper prefixes as well, because each longer code begins
                                    ' with the shorter one.
                                    registre = dataTable.Rows.Find(Microsoft.VisualBasic.Left(pCodi,
                                    LaActual.NivellsCostosCentres(0)))

                                    pNivellsAnteriorsCodi(0) = registre("CenCodi")
                                    pNivellsAnteriorsDescripcions(0) = registre("CenDescripció") & ""

                                    lNodeQuants(0) += 1 'pNivellCostos correspon al node primer
                                    For i = 1 To NivellsQuants
                                        lNodeQuants(i) = -1
                                    Next
                                    lNodeTEMP1 = New TreeNode
                                    lNodeTEMP1.ForeColor = Color.Gray
                                    lNodeTEMP1.Name = pNivellsAnteriorsCodi(0)
                                    lNodeTEMP1.Tag = pNivellsAnteriorsDescripcions(0)
                                    lNodeTEMP1.Text = pNivellsAnteriorsCodi(0) & "    " & pNivellsAnteriorsDescripcions(0)
                                    Me.TreeView1.Nodes.Add(lNodeTEMP1)
                                End If

                                If pNivellsAnteriorsCodi(1) <> Microsoft.VisualBasic.Left(pCodi,
                                LaActual.NivellsCostosCentres(1)) Then
                                    ' Second-level ancestor, looked up in the full table and
                                    ' attached under the current root in the same way.
                                    registre = dataTable.Rows.Find(Microsoft.VisualBasic.Left(pCodi,
                                    LaActual.NivellsCostosCentres(1)))

                                    pNivellsAnteriorsCodi(1) = registre("CenCodi")
                                    pNivellsAnteriorsDescripcions(1) = registre("CenDescripció") & ""

                                    lNodeQuants(1) += 1 'pNivellCostos correspon al node primer
                                    For i = 2 To NivellsQuants
                                        lNodeQuants(i) = -1
                                    Next
                                    lNodeTEMP1 = New TreeNode
                                    lNodeTEMP1.ForeColor = Color.Gray
                                    lNodeTEMP1.Name = pNivellsAnteriorsCodi(1)
                                    lNodeTEMP1.Tag = pNivellsAnteriorsDescripcions(1)
                                    lNodeTEMP1.Text = pNivellsAnteriorsCodi(1) & "    " & pNivellsAnteriorsDescripcions(1)
                                    ' The grey second-level node goes under the root path held in
                                    ' lNodeQuants(0), which may itself have just been added.
                                    Me.TreeView1.Nodes(lNodeQuants(0)).Nodes.Add(lNodeTEMP1)

                                End If

                                'Afegir el node
                                lNodeQuants(2) += 1
                                For i = 3 To NivellsQuants
                                    lNodeQuants(i) = -1
                                Next
                                ' With lengths 2, 4, 6 and a filter matching only "100101": grey
                                ' "10" becomes root 0, grey "1001" becomes its child 0, and the
                                ' match goes under Nodes(0).Nodes(0).
                                Me.TreeView1.Nodes(lNodeQuants(0)).Nodes(lNodeQuants(1)).Nodes.Add(tn)
                                pNivellsAnteriorsCodi(2) = pCodi
                                pNivellsAnteriorsDescripcions(2) = pDescripció
                            Else
                                'Nivell 4
                                If pNivellCostos = LaActual.NivellsCostosCentres(3) Then

                                    'Afegir el pare si no el té
                                    If pNivellsAnteriorsCodi(0) <> Microsoft.VisualBasic.Left(pCodi,
                                    LaActual.NivellsCostosCentres(0)) Then
                                        registre = dataTable.Rows.Find(Microsoft.VisualBasic.Left(pCodi,
                                        LaActual.NivellsCostosCentres(0)))

                                        pNivellsAnteriorsCodi(0) = registre("CenCodi")
                                        pNivellsAnteriorsDescripcions(0) = registre("CenDescripció") & ""

                                        lNodeQuants(0) += 1 'pNivellCostos correspon al node primer
                                        For i = 1 To NivellsQuants
                                            lNodeQuants(i) = -1
                                        Next
                                        lNodeTEMP1 = New TreeNode
                                        lNodeTEMP1.ForeColor = Color.Gray
                                        lNodeTEMP1.Name = pNivellsAnteriorsCodi(0)
                                        lNodeTEMP1.Tag = pNivellsAnteriorsDescripcions(0)
                                        lNodeTEMP1.Text = pNivellsAnteriorsCodi(0) & "    " & pNivellsAnteriorsDescripcions(0)
                                        Me.TreeView1.Nodes.Add(lNodeTEMP1)
                                    End If

                                    If pNivellsAnteriorsCodi(1) <> Microsoft.VisualBasic.Left(pCodi,
                                    LaActual.NivellsCostosCentres(1)) Then
                                        registre = dataTable.Rows.Find(Microsoft.VisualBasic.Left(pCodi,
                                        LaActual.NivellsCostosCentres(1)))

                                        pNivellsAnteriorsCodi(1) = registre("CenCodi")
                                        pNivellsAnteriorsDescripcions(1) = registre("CenDescripció") & ""

                                        lNodeQuants(1) += 1 'pNivellCostos correspon al node primer
                                        For i = 2 To NivellsQuants
                                            lNodeQuants(i) = -1
                                        Next
                                        lNodeTEMP1 = New TreeNode
                                        lNodeTEMP1.ForeColor = Color.Gray
                                        lNodeTEMP1.Name = pNivellsAnteriorsCodi(1)
                                        lNodeTEMP1.Tag = pNivellsAnteriorsDescripcions(1)
                                        lNodeTEMP1.Text = pNivellsAnteriorsCodi(1) & "    " & pNivellsAnteriorsDescripcions(1)
                                        Me.TreeView1.Nodes(lNodeQuants(0)).Nodes.Add(lNodeTEMP1)

                                    End If

                                    If pNivellsAnteriorsCodi(2) <> Microsoft.VisualBasic.Left(pCodi,
                                    LaActual.NivellsCostosCentres(2)) Then
                                        ' Third-level ancestor for a fourth-level match, attached
                                        ' under the path of the first two indexes.
                                        registre = dataTable.Rows.Find(Microsoft.VisualBasic.Left(pCodi,
                                        LaActual.NivellsCostosCentres(2)))

                                        pNivellsAnteriorsCodi(2) = registre("CenCodi")
                                        pNivellsAnteriorsDescripcions(2) = registre("CenDescripció") & ""

                                        lNodeQuants(2) += 1 'pNivellCostos correspon al node primer
                                        For i = 3 To NivellsQuants
                                            lNodeQuants(i) = -1
                                        Next
                                        lNodeTEMP1 = New TreeNode
                                        lNodeTEMP1.ForeColor = Color.Gray
                                        lNodeTEMP1.Name = pNivellsAnteriorsCodi(2)
                                        lNodeTEMP1.Tag = pNivellsAnteriorsDescripcions(2)
                                        lNodeTEMP1.Text = pNivellsAnteriorsCodi(2) & "    " & pNivellsAnteriorsDescripcions(2)
                                        Me.TreeView1.Nodes(lNodeQuants(0)).Nodes(lNodeQuants(1)).Nodes.Add(lNodeTEMP1)
                                    End If

                                    'Afegir el node
                                    lNodeQuants(3) += 1
                                    For i = 4 To NivellsQuants
                                        lNodeQuants(i) = -1
                                    Next
                                    ' Fourth-level match placed under the three-index path of its
                                    ' ancestors.
                                    Me.TreeView1.Nodes(lNodeQuants(0)).Nodes(lNodeQuants(1)).Nodes(lNodeQuants(2)).Nodes.Add(tn)
                                    pNivellsAnteriorsCodi(3) = pCodi
                                    pNivellsAnteriorsDescripcions(3) = pDescripció
                                Else
                                    'Nivell 5
                                    If pNivellCostos = LaActual.NivellsCostosCentres(4) Then
                                        'Afegir el pare si no el té
                                        If pNivellsAnteriorsCodi(0) <> Microsoft.VisualBasic.Left(pCodi,
                                        LaActual.NivellsCostosCentres(0)) Then
                                            ' Fifth-level matches repeat the ancestor checks for
                                            ' all four upper levels, in the same top-down order.
                                            registre = dataTable.Rows.Find(Microsoft.VisualBasic.Left(pCodi,
                                            LaActual.NivellsCostosCentres(0)))

                                            pNivellsAnteriorsCodi(0) = registre("CenCodi")
                                            pNivellsAnteriorsDescripcions(0) = registre("CenDescripció") & ""

                                            lNodeQuants(0) += 1 'pNivellCostos correspon al node primer
                                            For i = 1 To NivellsQuants
                                                lNodeQuants(i) = -1
                                            Next
                                            lNodeTEMP1 = New TreeNode
                                            lNodeTEMP1.ForeColor = Color.Gray
                                            lNodeTEMP1.Name = pNivellsAnteriorsCodi(0)
                                            lNodeTEMP1.Tag = pNivellsAnteriorsDescripcions(0)
                                            lNodeTEMP1.Text = pNivellsAnteriorsCodi(0) & "    " & pNivellsAnteriorsDescripcions(0)
                                            Me.TreeView1.Nodes.Add(lNodeTEMP1)
                                        End If

                                        If pNivellsAnteriorsCodi(1) <> Microsoft.VisualBasic.Left(pCodi,
                                        LaActual.NivellsCostosCentres(1)) Then
                                            registre = dataTable.Rows.Find(Microsoft.VisualBasic.Left(pCodi,
                                            LaActual.NivellsCostosCentres(1)))

                                            pNivellsAnteriorsCodi(1) = registre("CenCodi")
                                            pNivellsAnteriorsDescripcions(1) = registre("CenDescripció") & ""

                                            lNodeQuants(1) += 1 'pNivellCostos correspon al node primer
                                            For i = 2 To NivellsQuants
                                                lNodeQuants(i) = -1
                                            Next
                                            lNodeTEMP1 = New TreeNode
                                            lNodeTEMP1.ForeColor = Color.Gray
                                            lNodeTEMP1.Name = pNivellsAnteriorsCodi(1)
                                            lNodeTEMP1.Tag = pNivellsAnteriorsDescripcions(1)
                                            lNodeTEMP1.Text = pNivellsAnteriorsCodi(1) & "    " & pNivellsAnteriorsDescripcions(1)
                                            Me.TreeView1.Nodes(lNodeQuants(0)).Nodes.Add(lNodeTEMP1)
                                        End If

                                        If pNivellsAnteriorsCodi(2) <> Microsoft.VisualBasic.Left(pCodi,
                                        LaActual.NivellsCostosCentres(2)) Then
                                            registre = dataTable.Rows.Find(Microsoft.VisualBasic.Left(pCodi,
                                            LaActual.NivellsCostosCentres(2)))

                                            pNivellsAnteriorsCodi(2) = registre("CenCodi")
                                            pNivellsAnteriorsDescripcions(2) = registre("CenDescripció") & ""

                                            lNodeQuants(2) += 1 'pNivellCostos correspon al node primer
                                            For i = 3 To NivellsQuants
                                                lNodeQuants(i) = -1
                                            Next
                                            lNodeTEMP1 = New TreeNode
                                            lNodeTEMP1.ForeColor = Color.Gray
                                            lNodeTEMP1.Name = pNivellsAnteriorsCodi(2)
                                            lNodeTEMP1.Tag = pNivellsAnteriorsDescripcions(2)
                                            lNodeTEMP1.Text = pNivellsAnteriorsCodi(2) & "    " & pNivellsAnteriorsDescripcions(2)
                                            Me.TreeView1.Nodes(lNodeQuants(0)).Nodes(lNodeQuants(1)).Nodes.Add(lNodeTEMP1)

                                        End If

                                        If pNivellsAnteriorsCodi(3) <> Microsoft.VisualBasic.Left(pCodi,
                                        LaActual.NivellsCostosCentres(3)) Then
                                            ' Fourth-level ancestor, placed under the three-index
                                            ' path just ensured above it.
                                            registre = dataTable.Rows.Find(Microsoft.VisualBasic.Left(pCodi,
                                            LaActual.NivellsCostosCentres(3)))

                                            pNivellsAnteriorsCodi(3) = registre("CenCodi")
                                            pNivellsAnteriorsDescripcions(3) = registre("CenDescripció") & ""

                                            lNodeQuants(3) += 1 'pNivellCostos correspon al node primer
                                            For i = 4 To NivellsQuants
                                                lNodeQuants(i) = -1
                                            Next
                                            lNodeTEMP1 = New TreeNode
                                            lNodeTEMP1.ForeColor = Color.Gray
                                            lNodeTEMP1.Name = pNivellsAnteriorsCodi(3)
                                            lNodeTEMP1.Tag = pNivellsAnteriorsDescripcions(3)
                                            lNodeTEMP1.Text = pNivellsAnteriorsCodi(3) & "    " & pNivellsAnteriorsDescripcions(3)
                                            Me.TreeView1.Nodes(lNodeQuants(0)).Nodes(lNodeQuants(1)).Nodes(lNodeQuants(2)).Nodes.Add(lNodeTEMP1)

                                        End If

                                        'Afegir el node
                                        lNodeQuants(4) += 1
                                        For i = 5 To NivellsQuants
                                            lNodeQuants(i) = -1
                                        Next
                                        ' Deepest match, placed under the full path of four
                                        ' indexes.
                                        Me.TreeView1.Nodes(lNodeQuants(0)).Nodes(lNodeQuants(1)).Nodes(lNodeQuants(2)).Nodes(lNodeQuants(3)).Nodes.Add(tn)
                                        pNivellsAnteriorsCodi(4) = pCodi
                                        pNivellsAnteriorsDescripcions(4) = pDescripció
                                    Else
                                        ' As in the unfiltered branch, a length that matches no
                                        ' level is only reported.
                                        MsgBox("Error " & tn.Text)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            ' Expand
            For Each lNodeTEMP In TreeView1.Nodes
                ' Every root is fully expanded after a rebuild, whatever option is checked.
                lNodeTEMP.ExpandAll()
            Next

            If Me.TreeView1.Nodes.Count > 0 Then
                ' The first root is selected so the edit commands have a target. Callers that need
                ' another node call zTreeViewSituaSeleccionat afterwards.
                Me.TreeView1.SelectedNode = TreeView1.Nodes(0)
            End If

            ' Closing an already closed OleDbConnection does nothing, so the second Close in
            ' Finally is harmless.
            connexió.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vb.MsgBoxStyle.Exclamation)
        Finally
            If connexió IsNot Nothing Then connexió.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Applies the depth of the checked option. Each root is collapsed; then opt1 expands the
    ''' roots, opt2 also their children and opt3 also the grandchildren, while with opt0 only the
    ''' roots stay visible. The selection is then restored from pbTriatCentreCodi, or set to the
    ''' first root when that code is empty.
    ''' </summary>
    Private Sub zTreeViewExpand()
        Dim lNodeTEMP As TreeNode
        Dim lNodeTEMP1 As TreeNode
        Dim lNodeTEMP2 As TreeNode
        Dim pEsPrimer As Boolean

        Try
            pEsPrimer = False
            For Each lNodeTEMP In TreeView1.Nodes
                pEsPrimer = True
                lNodeTEMP.Collapse()

                ' The depth options are cumulative: a deeper option also expands every level above
                ' it.
                If opt1.Checked Or opt2.Checked Or opt3.Checked Then
                    lNodeTEMP.Expand()
                    If opt2.Checked Or opt3.Checked Then
                        For Each lNodeTEMP1 In lNodeTEMP.Nodes
                            lNodeTEMP1.Expand()
                            If opt3.Checked Then
                                For Each lNodeTEMP2 In lNodeTEMP1.Nodes
                                    lNodeTEMP2.Expand()
                                Next
                            End If
                        Next
                    End If
                End If
            Next

            ' pEsPrimer only records that at least one root exists, so an empty tree leaves the
            ' selection alone.
            If pEsPrimer = True Then
                If pbTriatCentreCodi = "" Then
                    Me.TreeView1.SelectedNode = TreeView1.Nodes(0)
                Else
                    zTreeViewSituaSeleccionat()
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vb.MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the node whose Name equals pbTriatCentreCodi, searching all levels and taking the
    ''' first hit. A code absent from the tree, for example one hidden by the filter, leaves an
    ''' empty array. Taking element 0 then throws, and the message shows the code that was looked
    ''' for.
    ''' </summary>
    Private Sub zTreeViewSituaSeleccionat()
        Dim pNodeCercat() As TreeNode

        ' Seleccionar el treeview seleccionat
        Try
            TreeView1.Focus()

            'Busquem en un mapa TreeView i en anem avall. Es queda amb el primer que troba
            If pbTriatCentreCodi <> "" Then
                pNodeCercat = Me.TreeView1.Nodes.Find(pbTriatCentreCodi, True)
                Me.TreeView1.SelectedNode = pNodeCercat(0)
            Else
                If Me.TreeView1.Nodes.Count > 0 Then
                    Me.TreeView1.SelectedNode = TreeView1.Nodes(0)
                End If
            End If

            Me.TreeView1.Refresh()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name &
                   fCR(2) & pbTriatCentreCodi &
                   fCR(2) & ex.Message, vb.MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected centre only when no budget row in PressupostCentres and no accounting
    ''' entry refers to it, and only after the user confirms. On success the remembered code moves
    ''' to the parent centre, so the rebuilt tree reselects it.
    ''' </summary>
    Private Sub zEliminar()
        Dim pCentre As New clsGwCentreCost
        Dim pQuants As Long
        Dim p As String
        Dim pComandaSQL As String
        Dim pOrdre As OleDbCommand

        pQuants = 0

        ' Opened outside the Try, so a failure to open propagates to the caller. Every path inside
        ' the Try reaches the Finally that closes it.
        pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
        pbConexió.Open()

        Try
            If Not IsNothing(TreeView1.SelectedNode) Then
                pComandaSQL = "Select count(PreCenCodi)" &
                " FROM PressupostCentres" &
                " Where PreCenCodi = ?"

                pOrdre = New OleDbCommand(pComandaSQL, pbConexió)
                pOrdre.Parameters.AddWithValue("@PreCenCodi", TreeView1.SelectedNode.Name)
                ' ExecuteScalar returns the count as an Object, which is converted implicitly to
                ' Long.
                pQuants = pOrdre.ExecuteScalar

                If pQuants <> 0 Then
                    ' p is still Nothing here, which & treats as an empty string. Exit Sub still
                    ' runs the Finally that closes the connection.
                    p &= fCR(2) & Trad("El centre no es pot eliminar perquè conté ja conté pressupostos assignats :" & fCR(2) & pQuants & ".{ES}El centro no se puede eliminar porque ya contiene presupuestos asignados. :" & fCR(2) & pQuants, "", False)
                    MsgBox(p)
                    Exit Sub
                End If

                ' Eliminar el centre
                pbTriatCentreCodi = TreeView1.SelectedNode.Name

                ' Loads the full centre through clsGwCentreCost, so its entry count and subaccount
                ' count become available.
                pCentre.Carregar(LaActual, pbTriatCentreCodi, Nothing)
                p = pCentre.CenCodi & " - " & pCentre.CenDescripció

                ' Comptar els assentaments comptables
                pQuants = pCentre.ComptarAssentaments

                If pQuants = 0 Then
                    ' The confirmation defaults to No, and warns when subaccounts would be removed
                    ' along with the centre.
                    p &= fCR(2) & Trad(3000.005, "Segur que voleu esborrar aquest compte ?", False)
                    If pCentre.CenQuantsSubcomptes > 0 Then
                        p &= fCR(2) & Trad(3000.007, "S'esborraran també els seus subcomptes", False) & ": ( " & pCentre.CenQuantsSubcomptes & " )"
                    End If

                    If MsgBox(p, vb.MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2,
                    Trad(3000.006, "Esborrar un compte", False)) = MsgBoxResult.Yes Then
                        ' Eliminar returning above zero is taken as success; only then are the
                        ' selection and the tree updated.
                        If pCentre.Eliminar > 0 Then
                            ' When QuinNivellÉsCostos reports a level n above zero, the code is
                            ' cut to the length at index n-1. With lengths 2, 4, 6 and level 1
                            ' reported for "1001", the parent "10" is selected next. Level 0
                            ' clears the code, so the first root is chosen.
                            If LaActual.QuinNivellÉsCostos(pCentre.CenCodi) > 0 Then
                                pbTriatCentreCodi = Microsoft.VisualBasic.Left(pCentre.CenCodi,
                                LaActual.NivellsCostosCentres(LaActual.QuinNivellÉsCostos(pCentre.CenCodi) - 1))
                            Else
                                pbTriatCentreCodi = ""
                            End If
                            ' The rebuild drops the deleted node; the selection is then moved by
                            ' the call below.
                            zTreeViewOmplir()
                        End If
                    End If
                Else
                    ' A centre with accounting entries is never deleted; the message shows how
                    ' many entries it has.
                    p &= fCR(2) & Trad(3000.008, "Aquest compte no es pot esborrar. Té assentaments", False) & " :" & fCR(2) & pQuants
                    MsgBox(p)
                End If

                ' Runs after every outcome that passed the budget check. It reselects the parent
                ' after a delete, or the centre itself when the user declined or entries exist.
                zTreeViewSituaSeleccionat()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name &
                   fCR(2) & ex.Message,
                   vb.MsgBoxStyle.Exclamation)
        Finally
            pbConexió.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the detail form frmCentre modally for the selected code, then rebuilds the tree so
    ''' changes show and reselects that code.
    ''' </summary>
    Private Sub zModificar()
        Try
            If Not IsNothing(TreeView1.SelectedNode) Then
                pbTriatCentreCodi = TreeView1.SelectedNode.Name

                Dim frmCentre As New frmCentre
                With frmCentre
                    .mCenCodi = pbTriatCentreCodi
                    .ShowDialog()
                    ' Disposed right after ShowDialog, because a form shown modally is hidden, not
                    ' disposed, when it closes.
                    .Dispose()
                End With

                If pbTriatCentreCodi <> "" Then
                    zTreeViewOmplir()
                    zTreeViewSituaSeleccionat()
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name &
                   fCR(1) & ex.Message,
                   vb.MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for a new code, creates the centre with a placeholder description, and opens the editor
    ''' on it.
    ''' </summary>
    Private Sub zNou()
        Dim pCodi As String
        Dim pCentre As New clsGwCentreCost
        Dim pEntrada As New clsEntradaBox

        Try
            With pEntrada
                ' The box gets LongitudCentreCostOperatiu as its Longitud. The entry is trimmed
                ' and uppercased, so " a1 " becomes "A1".
                .Longitud = LaActual.LongitudCentreCostOperatiu
                .Títol = Trad("Creació d'un nou compte de Centre de Cost{ES}Creación de una nueva cuenta de Centro de Coste", "", False)
                .Descripció = Trad(3000.004, "Entreu un codi per al nou compte:", False)
                .ShowDialog()
                pCodi = Trim(UCase(.TextEntrat))
            End With

            ' An empty or all-blank entry ends the routine without creating anything.
            If pCodi = "" Then
                Exit Sub
            End If

            ' NouCodiCentreCostÉsBo decides whether the code is acceptable; when it is not,
            ' nothing is created.
            If NouCodiCentreCostÉsBo(LaActual, pCodi) Then
                With pCentre
                    .Buidar()
                    .CenCodi = pCodi
                    ' Placeholder description of the code between asterisks, such as "** 1001 **",
                    ' until the user edits it.
                    .CenDescripció = "** " & pCodi & " **"
                    .ClsComptabilitat = LaActual
                    .Crear(Nothing)
                    .Carregar(LaActual, pCodi, Nothing)
                End With
                ' The order matters. The rebuild makes the new node exist, the code is then
                ' selected, and zModificar reads the code from the selected node.
                zTreeViewOmplir()
                pbTriatCentreCodi = pCodi
                zTreeViewSituaSeleccionat()
                zModificar()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name &
                   fCR(2) & ex.Message, vb.MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' A double-click edits the selected node through the same path as the menu, and does nothing
    ''' when no node is selected.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(sender As Object, e As EventArgs) Handles TreeView1.DoubleClick
        If Not IsNothing(TreeView1.SelectedNode) Then
            mnuEditarModificar_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Opens the centres listing modally and disposes it on return.
    ''' </summary>
    Private Sub mnuLlistatDelPlaDeComptes_Click(sender As Object, e As EventArgs) Handles mnuLlistatDelPlaDeComptes.Click
        Dim frmCentresLlistat As New frmCentresLlistat

        frmCentresLlistat.ShowDialog()
        frmCentresLlistat.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the cost extract form for the selected centre code; nothing is shown when no node is
    ''' selected.
    ''' </summary>
    Private Sub BtnImprimirExtracte_Click(sender As Object, e As EventArgs) Handles btnImprimirExtracte.Click

        Dim frmExtracteFitxaCostos As New frmExtracteFitxaCostos
        Dim pCentre As String

        If IsNothing(Me.TreeView1.SelectedNode) Then Exit Sub

        ' Name holds the bare code, not the displayed text with its description and balance.
        pCentre = Me.TreeView1.SelectedNode.Name

        With frmExtracteFitxaCostos
            .mCentre = pCentre
            .ShowDialog()
            .Dispose()
        End With
    End Sub
End Class
