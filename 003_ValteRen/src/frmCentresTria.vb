' Lets the user pick a cost centre from a tree built from the Centres table, where a centre's
' level is given only by the length of its code, compared with the widths in
' LaActual.NivellsCostosCentres. On load the form restores its saved geometry, translates its
' captions when needed, fills the tree through zOmpleTreeView (filtered when txtBusca holds text)
' and reselects the code already in pbTriatCentreCodi. The result goes back to the caller through
' the shared pbTriatCentreCodi and pbTriatCentreDescripció: zAcceptar writes them and sets
' mAcceptat before closing, and the FormClosing handler blanks them whenever mAcceptat is still
' False, so every other way of closing returns empty values.
Imports MySql.Data.MySqlClient

Public Class frmCentresTria

    Public mPreId
    ''' <summary>
    ''' Set to True only by zAcceptar, and only when a node is selected. The FormClosing handler
    ''' reads it to decide whether the shared result survives the close.
    ''' </summary>
    Private mAcceptat As Boolean

    ''' <summary>
    ''' Runs for every close path, including the Me.Close inside zAcceptar, so zAcceptar has to set
    ''' mAcceptat before it calls Close. It stores the current geometry under the form's name, then
    ''' clears the shared code and description unless a choice was accepted.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            If mAcceptat = False Then
                pbTriatCentreCodi = ""
                pbTriatCentreDescripció = ""
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The stored geometry is read back under the form's name. Position is passed a range capped at
    ''' three quarters of pbXmax/pbYmax, and size a range from MinimumSize up to the full
    ''' pbXmax/pbYmax.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 10, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 10, Me.MinimumSize.Height, pbYmax)
            ' Reset on every load, so a choice accepted during an earlier showing of the form
            ' cannot carry over into this one.
            mAcceptat = False

            ' The designer texts are kept as they are for "CA". For any other language, each
            ' control with a non-empty Tag gets its text from Trad. Only one level of nesting is
            ' visited, and only inside controls whose name starts with "groupbox" in any case, so
            ' children of other containers keep their designer text.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each ct As Object In Me.Controls
                    If ct.tag <> "" Then ct.text = Trad(ct.tag, ct.text, False)
                    If LCase(Strings.Left(ct.name, 8)) = "groupbox" Then
                        For Each ctGB As Object In ct.Controls
                            If ctGB.tag <> "" Then ctGB.text = Trad(ctGB.tag, ctGB.text, False)
                        Next
                    End If
                Next
            End If

            ' The filter is restored before the tree is filled, so a non-empty
            ' pbTriatCentreFiltreNom makes zOmpleTreeView take its filtered branch straight away.
            txtBusca.Text = pbTriatCentreFiltreNom
            zOmpleTreeView()
            ' Repositioning is tried only when the caller handed in a code; with an empty code the
            ' tree opens with no explicit selection.
            If pbTriatCentreCodi <> "" Then zSituaSeleccionat()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefrescar.Click
        ' Rebuilds the whole tree from the database with the current txtBusca text. The current
        ' selection is not restored.
        zOmpleTreeView()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closes without touching mAcceptat, so the FormClosing handler clears the shared result.
        Me.Close()
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        zAcceptar()

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

    End Sub

    Private Sub TreeView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick

        ' A double click goes through the same accept path as the button.
        btnAcceptar_Click(sender, e)

    End Sub

    Private Sub TreeView1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeView1.KeyPress

        Try
            ' Enter accepts the selected node and Escape closes without accepting. Setting Handled
            ' stops the TreeView from processing these keys itself.
            Select Case e.KeyChar

                Case Chr(13)
                    e.Handled = True
                    zAcceptar()

                Case Chr(27)
                    e.Handled = True
                    Me.Close()

            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub txtBusca_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Pressing Enter in the search box rebuilds the tree with the text typed so far.
        If Asc(e.KeyChar) = 13 Then zOmpleTreeView()

    End Sub

    ''' <summary>
    ''' Rebuilds TreeView1 from Centres, ordered by code, so each parent code, being a prefix of its
    ''' children, arrives before them. mNiv(i) holds the index of the current node at level i (-1
    ''' for none), and each new node is attached under Nodes(mNiv(0)).Nodes(mNiv(1))… down to its
    ''' own level. For example, with level widths 1, 2 and 4 and codes "1", "11", "1101", "12": "1"
    ''' is root 0, "11" goes to Nodes(0) as child 0, "1101" goes to Nodes(0).Nodes(0), and "12"
    ''' raises mNiv(1) to 1 and resets mNiv(2) to -1.
    ''' </summary>
    Private Sub zOmpleTreeView()
        Dim CnDB As OleDb.OleDbConnection = Nothing
        Try
            TreeView1.Nodes.Clear()

            Dim mCodi As String = ""
            Dim mDescripció As String = ""
            Dim mCodiAnterior As String = ""
            Dim mId As Integer = -1
            Dim mAmpladaAnterior As Byte

            Dim SQL As String
            Dim DaDb As OleDb.OleDbDataAdapter
            Dim TaDb As DataTable

            ' The connection string comes from LaActual. The connection is closed on both the
            ' normal and the error path below.
            CnDB = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            CnDB.Open()

            ' Only codes no longer than the deepest configured width are loaded. That width is
            ' concatenated into the SQL as a number, not passed as a parameter.
            SQL = "Select CenCodi, CenDescripció, CenBloquejat, CenDeure13, CenHaver13 From Centres " _
                & "Where Len(CenCodi) <= " & LaActual.NivellsCostosCentres(LaActual.NivellsCostosCentresQuants - 1) & " Order by CenCodi "

            DaDb = New OleDb.OleDbDataAdapter(SQL, CnDB)
            TaDb = New DataTable
            ' TaDb always holds the full unfiltered list, even when a filter is set, because the
            ' filtered branch looks up missing ancestors in it.
            DaDb.Fill(TaDb)

            'Estableixo la clau de la taula
            Dim LaclauCentres(0) As DataColumn
            'Camps que formen la clau
            LaclauCentres(0) = TaDb.Columns("CenCodi")
            'Clau de la taula
            TaDb.PrimaryKey = LaclauCentres

            ' Each message holds the Catalan and Spanish texts separated by "{ES}" for Trad to
            ' choose from. The "#" is replaced later by the offending code and description.
            Dim mMsg1 As String = "Error " & fCR(1) & Trad("El centre #    té un nombre de dígits incorrecte." _
                & "{ES}El centro #    tiene un número de dígitos incorrecto.", "", False)
            Dim mMsg2 As String = "Error " & fCR(1) & Trad("Al centre #    li manca el centre de nivell superior." _
                & "{ES}Al centro #    le falta el centro de nivel superior.", "", False)

            ' Index of the deepest level. mNiv, mNivCod and mNivDes are all sized from it, one
            ' slot per level.
            Dim mDarrerNivell As Byte = LaActual.NivellsCostosCentresQuants - 1
            Dim mNiv(mDarrerNivell) As Integer
            Dim DrDb As DataRow

            Dim NodeNivell1 As New TreeNode
            Dim NodeNivell2 As New TreeNode

            ' -1 marks that no node has been placed yet at that level.
            For i As Byte = 0 To mDarrerNivell
                'Inicialitzo l'array de control de nodes path del padrè.
                mNiv(i) = -1
            Next

            'Recorre la TaDb per definir els nodes i cal situar-los.
            If txtBusca.Text = "" Then
                For Each DrDb In TaDb.Rows
                    mCodi = DrDb.Item("CenCodi") & ""
                    mDescripció = DrDb.Item("CenDescripció") & ""

                    ' Despite its name, mAmpladaAnterior holds the current row's code length, and
                    ' that length alone chooses the level branch below.
                    mAmpladaAnterior = Len(mCodi)
                    ' The parent check runs only when a code is longer than the last accepted one.
                    ' The previous code must be its prefix and exactly one level higher. For
                    ' example, with widths 1, 2 and 4, "1101" directly after "1" fails the level
                    ' test: the message is shown, the row is skipped, and mCodiAnterior stays "1".
                    If mAmpladaAnterior > Len(mCodiAnterior) And mCodiAnterior <> "" Then

                        If Strings.Left(mCodi, Len(mCodiAnterior)) <> mCodiAnterior _
                        Or LaActual.QuinNivellÉsCostos(mCodi) <> LaActual.QuinNivellÉsCostos(mCodiAnterior) + 1 Then
                            MsgBox(Replace(mMsg2, "#", mCodi & "   " & mDescripció), MsgBoxStyle.Exclamation)
                            Continue For
                        End If

                    End If

                    ' Only rows that pass the check become the reference for the next row's parent
                    ' test.
                    mCodiAnterior = mCodi

                    'Trec cada node.
                    NodeNivell1 = New TreeNode
                    NodeNivell1.Name = mCodi
                    NodeNivell1.Tag = mDescripció
                    NodeNivell1.Text = mCodi & "    " & mDescripció
                    ' The tooltip shows CenDeure13 minus CenHaver13, formatted with VB's
                    ' "standard" format (thousands separator and two decimals).
                    NodeNivell1.ToolTipText = "Saldo: " & Format(DrDb.Item("CenDeure13") - DrDb.Item("CenHaver13"), "standard")

                    ' Top-level nodes get a grey background. Opening a new root resets the indices
                    ' of every deeper level so its children start at 0.
                    If mAmpladaAnterior = LaActual.NivellsCostosCentres(0) Then
                        NodeNivell1.BackColor = Drawing.Color.Gainsboro
                        mNiv(0) += 1
                        For j As Byte = 1 To mDarrerNivell
                            mNiv(j) = -1
                        Next
                        TreeView1.Nodes.Add(NodeNivell1)

                    ElseIf mAmpladaAnterior = LaActual.NivellsCostosCentres(1) Then
                        ' Each deeper branch follows the same pattern: increment its own index,
                        ' reset all deeper indices, and walk the indices above it to find the
                        ' parent.
                        mNiv(1) += 1
                        For j As Byte = 2 To mDarrerNivell
                            mNiv(j) = -1
                        Next
                        TreeView1.Nodes(mNiv(0)).Nodes.Add(NodeNivell1)

                    ElseIf mAmpladaAnterior = LaActual.NivellsCostosCentres(2) Then
                        mNiv(2) += 1
                        For j As Byte = 3 To mDarrerNivell
                            mNiv(j) = -1
                        Next
                        TreeView1.Nodes(mNiv(0)).Nodes(mNiv(1)).Nodes.Add(NodeNivell1)

                    ElseIf mAmpladaAnterior = LaActual.NivellsCostosCentres(3) Then
                        mNiv(3) += 1
                        For j As Byte = 4 To mDarrerNivell
                            mNiv(j) = -1
                        Next
                        TreeView1.Nodes(mNiv(0)).Nodes(mNiv(1)).Nodes(mNiv(2)).Nodes.Add(NodeNivell1)

                    ElseIf mAmpladaAnterior = LaActual.NivellsCostosCentres(4) Then
                        mNiv(4) += 1
                        TreeView1.Nodes(mNiv(0)).Nodes(mNiv(1)).Nodes(mNiv(2)).Nodes(mNiv(3)).Nodes.Add(NodeNivell1)

                    Else
                        ' A code whose length matches no configured width is reported and not
                        ' added to the tree.
                        MsgBox("Error " & NodeNivell1.Text)
                    End If
                Next

            Else

                ' The filtered branch shows every matching centre together with all its ancestors.
                ' Matches are drawn in black; ancestors that don't match are taken from TaDb and
                ' drawn in gray, without a balance tooltip.
                Dim DrDb2 As DataRow
                Dim DaDb2 As OleDb.OleDbDataAdapter
                Dim TaDb2 As DataTable

                'Array que guarda l'últim procesat de tota la branca.
                Dim mNivCod(mDarrerNivell) As String
                ' mNivCod and mNivDes keep the code and description of the last node placed at
                ' each level. Comparing a code prefix with them tells whether that ancestor is
                ' already in the tree. Stale deeper entries left from an earlier branch cannot
                ' match, because the prefix of a new branch differs.
                Dim mNivDes(mDarrerNivell) As String

                'Estableixo el select
                SQL = "Select CenCodi, CenDescripció, CenBloquejat, CenDeure13, CenHaver13 From Centres " _
                & " Where (CenDescripció like ? " _
                & "   Or CenCodi       like ? ) " _
                & "   And  Len(CenCodi) <= " & LaActual.NivellsCostosCentres(LaActual.NivellsCostosCentresQuants - 1) & " Order by CenCodi "

                DaDb2 = New OleDb.OleDbDataAdapter(SQL, CnDB)
                ' OleDb binds "?" placeholders by position, so the same "%text%" pattern is added
                ' twice, once for the description and once for the code, giving a "contains"
                ' search on either column.
                DaDb2.SelectCommand.Parameters.AddWithValue("@Filtre1", "%" & txtBusca.Text & "%")
                DaDb2.SelectCommand.Parameters.AddWithValue("@Filtre2", "%" & txtBusca.Text & "%")
                TaDb2 = New DataTable
                DaDb2.Fill(TaDb2)

                'Recorre la TaDb per definir els nodes i cal situar-los.
                For Each DrDb2 In TaDb2.Rows

                    'Tenemos que cargar si o si el elemento seleccionado.
                    'Por ello en el bucle lo recorremos todo y cuando llega
                    'al que se informó cargamos el node además de cada uno
                    'de los padres. Si el padre ya está cargado (flag) ya no
                    'cargamos más.

                    mCodi = DrDb2.Item("CenCodi") & ""
                    mDescripció = DrDb2.Item("CenDescripció") & ""
                    mAmpladaAnterior = Len(mCodi)
                    NodeNivell1 = New TreeNode

                    ' Matching nodes are black, while ancestors filled in below are gray, so the
                    ' user can tell matches from context.
                    NodeNivell1.ForeColor = Drawing.Color.Black
                    NodeNivell1.Name = mCodi
                    NodeNivell1.Tag = mDescripció
                    NodeNivell1.Text = mCodi & "    " & mDescripció
                    NodeNivell1.ToolTipText = "Saldo: " & Format(DrDb2.Item("CenDeure13") - DrDb2.Item("CenHaver13"), "standard")

                    ' A matching top-level code is added directly and recorded in mNivCod(0), so
                    ' its matching children will not add it a second time.
                    If mAmpladaAnterior = LaActual.NivellsCostosCentres(0) Then

                        mNiv(0) += 1
                        For j As Byte = 1 To mDarrerNivell
                            mNiv(j) = -1
                        Next

                        TreeView1.Nodes.Add(NodeNivell1)
                        mNivCod(0) = mCodi
                        mNivDes(0) = mDescripció

                    ElseIf mAmpladaAnterior = LaActual.NivellsCostosCentres(1) Then

                        'Creo els nods fets anteriorment abans de continuar amb la rama.
                        If mNivCod(0) <> Strings.Left(mCodi, LaActual.NivellsCostosCentres(0)) Then
                            ' The missing ancestor is fetched by code through the primary key set
                            ' on TaDb. Adding it as a new root resets the deeper indices, just as
                            ' in the unfiltered branch.
                            DrDb = TaDb.Rows.Find(Strings.Left(mCodi, LaActual.NivellsCostosCentres(0)))
                            mNivCod(0) = DrDb.Item("CenCodi")
                            mNivDes(0) = DrDb.Item("CenDescripció") & ""
                            mNiv(0) += 1
                            For j As Byte = 1 To mDarrerNivell
                                mNiv(j) = -1
                            Next
                            NodeNivell2 = New TreeNode
                            NodeNivell2.ForeColor = Drawing.Color.Gray
                            NodeNivell2.Name = mNivCod(0)
                            NodeNivell2.Tag = mNivDes(0)
                            NodeNivell2.Text = mNivCod(0) & "    " & mNivDes(0)
                            TreeView1.Nodes.Add(NodeNivell2)
                        End If

                        'Afegeixo el node pròpiament dit.
                        mNiv(1) += 1
                        For j As Byte = 2 To mDarrerNivell
                            mNiv(j) = -1
                        Next

                        TreeView1.Nodes(mNiv(0)).Nodes.Add(NodeNivell1)
                        mNivCod(1) = mCodi
                        mNivDes(1) = mDescripció

                    ElseIf mAmpladaAnterior = LaActual.NivellsCostosCentres(2) Then


                        'Creo els nods fets anteriorment abans de continuar amb la rama.
                        If mNivCod(0) <> Strings.Left(mCodi, LaActual.NivellsCostosCentres(0)) Then
                            DrDb = TaDb.Rows.Find(Strings.Left(mCodi, LaActual.NivellsCostosCentres(0)))
                            mNivCod(0) = DrDb.Item("CenCodi")
                            mNivDes(0) = DrDb.Item("CenDescripció") & ""
                            mNiv(0) += 1
                            For j As Byte = 1 To mDarrerNivell
                                mNiv(j) = -1
                            Next
                            NodeNivell2 = New TreeNode
                            NodeNivell2.ForeColor = Drawing.Color.Gray
                            NodeNivell2.Name = mNivCod(0)
                            NodeNivell2.Tag = mNivDes(0)
                            NodeNivell2.Text = mNivCod(0) & "    " & mNivDes(0)
                            TreeView1.Nodes.Add(NodeNivell2)
                        End If

                        ' Each ancestor level is checked from the top down, so a parent always
                        ' exists before its child is attached. For example, with widths 1, 2 and
                        ' 4, if only "1101" matches, gray "1" and gray "11" are added first and
                        ' "1101" goes to Nodes(0).Nodes(0). A later match "1102" finds both
                        ' prefixes already recorded and only raises mNiv(2) to 1.
                        If mNivCod(1) <> Strings.Left(mCodi, LaActual.NivellsCostosCentres(1)) Then
                            DrDb = TaDb.Rows.Find(Strings.Left(mCodi, LaActual.NivellsCostosCentres(1)))
                            mNivCod(1) = DrDb.Item("CenCodi")
                            mNivDes(1) = DrDb.Item("CenDescripció") & ""
                            mNiv(1) += 1
                            For j As Byte = 2 To mDarrerNivell
                                mNiv(j) = -1
                            Next
                            NodeNivell2 = New TreeNode
                            NodeNivell2.ForeColor = Drawing.Color.Gray
                            NodeNivell2.Name = mNivCod(1)
                            NodeNivell2.Tag = mNivDes(1)
                            NodeNivell2.Text = mNivCod(1) & "    " & mNivDes(1)
                            TreeView1.Nodes(mNiv(0)).Nodes.Add(NodeNivell2)
                        End If

                        'Afegeixo el node pròpiament dit.
                        mNiv(2) += 1
                        For j As Byte = 3 To mDarrerNivell
                            mNiv(j) = -1
                        Next

                        TreeView1.Nodes(mNiv(0)).Nodes(mNiv(1)).Nodes.Add(NodeNivell1)
                        mNivCod(2) = mCodi
                        mNivDes(2) = mDescripció

                    ElseIf mAmpladaAnterior = LaActual.NivellsCostosCentres(3) Then


                        'Creo els nods fets anteriorment abans de continuar amb la rama.
                        If mNivCod(0) <> Strings.Left(mCodi, LaActual.NivellsCostosCentres(0)) Then
                            DrDb = TaDb.Rows.Find(Strings.Left(mCodi, LaActual.NivellsCostosCentres(0)))
                            mNivCod(0) = DrDb.Item("CenCodi")
                            mNivDes(0) = DrDb.Item("CenDescripció") & ""
                            mNiv(0) += 1
                            For j As Byte = 1 To mDarrerNivell
                                mNiv(j) = -1
                            Next
                            NodeNivell2 = New TreeNode
                            NodeNivell2.ForeColor = Drawing.Color.Gray
                            NodeNivell2.Name = mNivCod(0)
                            NodeNivell2.Tag = mNivDes(0)
                            NodeNivell2.Text = mNivCod(0) & "    " & mNivDes(0)
                            TreeView1.Nodes.Add(NodeNivell2)
                        End If

                        If mNivCod(1) <> Strings.Left(mCodi, LaActual.NivellsCostosCentres(1)) Then
                            DrDb = TaDb.Rows.Find(Strings.Left(mCodi, LaActual.NivellsCostosCentres(1)))
                            mNivCod(1) = DrDb.Item("CenCodi")
                            mNivDes(1) = DrDb.Item("CenDescripció") & ""
                            mNiv(1) += 1
                            For j As Byte = 2 To mDarrerNivell
                                mNiv(j) = -1
                            Next
                            NodeNivell2 = New TreeNode
                            NodeNivell2.ForeColor = Drawing.Color.Gray
                            NodeNivell2.Name = mNivCod(1)
                            NodeNivell2.Tag = mNivDes(1)
                            NodeNivell2.Text = mNivCod(1) & "    " & mNivDes(1)
                            TreeView1.Nodes(mNiv(0)).Nodes.Add(NodeNivell2)
                        End If

                        ' At this depth the level-2 ancestor gets the same prefix test as the
                        ' levels above it, before the level-3 match is attached.
                        If mNivCod(2) <> Strings.Left(mCodi, LaActual.NivellsCostosCentres(2)) Then
                            DrDb = TaDb.Rows.Find(Strings.Left(mCodi, LaActual.NivellsCostosCentres(2)))
                            mNivCod(2) = DrDb.Item("CenCodi")
                            mNivDes(2) = DrDb.Item("CenDescripció") & ""
                            mNiv(2) += 1
                            For j As Byte = 3 To mDarrerNivell
                                mNiv(j) = -1
                            Next
                            NodeNivell2 = New TreeNode
                            NodeNivell2.ForeColor = Drawing.Color.Gray
                            NodeNivell2.Name = mNivCod(2)
                            NodeNivell2.Tag = mNivDes(2)
                            NodeNivell2.Text = mNivCod(2) & "    " & mNivDes(2)
                            TreeView1.Nodes(mNiv(0)).Nodes(mNiv(1)).Nodes.Add(NodeNivell2)
                        End If

                        'Afegeixo el node pròpiament dit.
                        mNiv(3) += 1
                        For j As Byte = 4 To mDarrerNivell
                            mNiv(j) = -1
                        Next

                        TreeView1.Nodes(mNiv(0)).Nodes(mNiv(1)).Nodes(mNiv(2)).Nodes.Add(NodeNivell1)
                        mNivCod(3) = mCodi
                        mNivDes(3) = mDescripció

                    ElseIf mAmpladaAnterior = LaActual.NivellsCostosCentres(4) Then


                        'Creo els nods fets anteriorment abans de continuar amb la rama.
                        If mNivCod(0) <> Strings.Left(mCodi, LaActual.NivellsCostosCentres(0)) Then
                            DrDb = TaDb.Rows.Find(Strings.Left(mCodi, LaActual.NivellsCostosCentres(0)))
                            mNivCod(0) = DrDb.Item("CenCodi")
                            mNivDes(0) = DrDb.Item("CenDescripció") & ""
                            mNiv(0) += 1
                            For j As Byte = 1 To mDarrerNivell
                                mNiv(j) = -1
                            Next
                            NodeNivell2 = New TreeNode
                            NodeNivell2.ForeColor = Drawing.Color.Gray
                            NodeNivell2.Name = mNivCod(0)
                            NodeNivell2.Tag = mNivDes(0)
                            NodeNivell2.Text = mNivCod(0) & "    " & mNivDes(0)
                            TreeView1.Nodes.Add(NodeNivell2)
                        End If

                        If mNivCod(1) <> Strings.Left(mCodi, LaActual.NivellsCostosCentres(1)) Then
                            DrDb = TaDb.Rows.Find(Strings.Left(mCodi, LaActual.NivellsCostosCentres(1)))
                            mNivCod(1) = DrDb.Item("CenCodi")
                            mNivDes(1) = DrDb.Item("CenDescripció") & ""
                            mNiv(1) += 1
                            For j As Byte = 2 To mDarrerNivell
                                mNiv(j) = -1
                            Next
                            NodeNivell2 = New TreeNode
                            NodeNivell2.ForeColor = Drawing.Color.Gray
                            NodeNivell2.Name = mNivCod(1)
                            NodeNivell2.Tag = mNivDes(1)
                            NodeNivell2.Text = mNivCod(1) & "    " & mNivDes(1)
                            TreeView1.Nodes(mNiv(0)).Nodes.Add(NodeNivell2)
                        End If

                        If mNivCod(2) <> Strings.Left(mCodi, LaActual.NivellsCostosCentres(2)) Then
                            DrDb = TaDb.Rows.Find(Strings.Left(mCodi, LaActual.NivellsCostosCentres(2)))
                            mNivCod(2) = DrDb.Item("CenCodi")
                            mNivDes(2) = DrDb.Item("CenDescripció") & ""
                            mNiv(2) += 1
                            For j As Byte = 3 To mDarrerNivell
                                mNiv(j) = -1
                            Next
                            NodeNivell2 = New TreeNode
                            NodeNivell2.ForeColor = Drawing.Color.Gray
                            NodeNivell2.Name = mNivCod(2)
                            NodeNivell2.Tag = mNivDes(2)
                            NodeNivell2.Text = mNivCod(2) & "    " & mNivDes(2)
                            TreeView1.Nodes(mNiv(0)).Nodes(mNiv(1)).Nodes.Add(NodeNivell2)
                        End If

                        ' The deepest handled level repeats the check for all four ancestor levels
                        ' before attaching the level-4 match.
                        If mNivCod(3) <> Strings.Left(mCodi, LaActual.NivellsCostosCentres(3)) Then
                            DrDb = TaDb.Rows.Find(Strings.Left(mCodi, LaActual.NivellsCostosCentres(3)))
                            mNivCod(3) = DrDb.Item("CenCodi")
                            mNivDes(3) = DrDb.Item("CenDescripció") & ""
                            mNiv(3) += 1
                            For j As Byte = 4 To mDarrerNivell
                                mNiv(j) = -1
                            Next
                            NodeNivell2 = New TreeNode
                            NodeNivell2.ForeColor = Drawing.Color.Gray
                            NodeNivell2.Name = mNivCod(3)
                            NodeNivell2.Tag = mNivDes(3)
                            NodeNivell2.Text = mNivCod(3) & "    " & mNivDes(3)
                            TreeView1.Nodes(mNiv(0)).Nodes(mNiv(1)).Nodes(mNiv(2)).Nodes.Add(NodeNivell2)
                        End If

                        'Afegeixo el node pròpiament dit.
                        mNiv(4) += 1
                        For j As Byte = 5 To mDarrerNivell
                            mNiv(j) = -1
                        Next

                        TreeView1.Nodes(mNiv(0)).Nodes(mNiv(1)).Nodes(mNiv(2)).Nodes(mNiv(3)).Nodes.Add(NodeNivell1)
                        mNivCod(4) = mCodi
                        mNivDes(4) = mDescripció


                    Else
                        MsgBox("Error " & NodeNivell1.Text)
                    End If

                Next

            End If

            ' Every root is fully expanded, so all loaded centres are visible without clicking.
            For Each DtNode As TreeNode In TreeView1.Nodes
                DtNode.ExpandAll()
            Next

            CnDB.Close()

        Catch ex As Exception
            ' On failure the connection is closed before the message, so an exception part way
            ' through the build does not leave it open.
            If CnDB IsNot Nothing Then CnDB.Close()
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Walks down the tree one level at a time, using the prefix of pbTriatCentreCodi for each
    ''' configured width and Nodes.Find on the current node's children only; Find matches the Name
    ''' that zOmpleTreeView set to the code. Each found node is selected as the walk goes, so if the
    ''' exact code is missing (for example filtered out), the deepest ancestor found stays selected.
    ''' With widths 1, 2 and 4, code "1101" finds "1", then "11", then "1101".
    ''' </summary>
    Private Sub zSituaSeleccionat()
        Try
            ' Focus is given to the tree first so the selected node shows as highlighted.
            TreeView1.Focus()

            Dim mNivell As String = Strings.Left(pbTriatCentreCodi, LaActual.NivellsCostosCentres(0))
            Dim mNodeArray() As TreeNode

            mNodeArray = TreeView1.Nodes.Find(mNivell, False)

            If mNodeArray.Count > 0 Then
                TreeView1.SelectedNode = mNodeArray(0)

                ' A deeper step is taken only while the code is longer than the width of the level
                ' just matched.
                If Len(pbTriatCentreCodi) > LaActual.NivellsCostosCentres(0) Then

                    mNivell = Strings.Left(pbTriatCentreCodi, LaActual.NivellsCostosCentres(1))
                    Dim mNodeArray1() As TreeNode

                    mNodeArray1 = mNodeArray(0).Nodes.Find(mNivell, False)

                    If mNodeArray1.Count > 0 Then
                        TreeView1.SelectedNode = mNodeArray1(0)

                        If Len(pbTriatCentreCodi) > LaActual.NivellsCostosCentres(1) Then

                            mNivell = Strings.Left(pbTriatCentreCodi, LaActual.NivellsCostosCentres(2))
                            Dim mNodeArray2() As TreeNode

                            mNodeArray2 = mNodeArray1(0).Nodes.Find(mNivell, False)

                            If mNodeArray2.Count > 0 Then
                                TreeView1.SelectedNode = mNodeArray2(0)

                                If Len(pbTriatCentreCodi) > LaActual.NivellsCostosCentres(2) Then

                                    mNivell = Strings.Left(pbTriatCentreCodi, LaActual.NivellsCostosCentres(3))
                                    Dim mNodeArray3() As TreeNode

                                    mNodeArray3 = mNodeArray2(0).Nodes.Find(mNivell, False)

                                    If mNodeArray3.Count > 0 Then
                                        TreeView1.SelectedNode = mNodeArray3(0)

                                        If Len(pbTriatCentreCodi) > LaActual.NivellsCostosCentres(3) Then

                                            mNivell = Strings.Left(pbTriatCentreCodi, LaActual.NivellsCostosCentres(4))
                                            Dim mNodeArray4() As TreeNode

                                            mNodeArray4 = mNodeArray3(0).Nodes.Find(mNivell, False)

                                            If mNodeArray4.Count > 0 Then
                                                TreeView1.SelectedNode = mNodeArray4(0)

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If


        Catch ex As Exception
            ' This message also shows the code being looked for, unlike the other handlers.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & pbTriatCentreCodi & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    ''' <summary>
    ''' The node's Name carries the code and its Tag the description, both set in zOmpleTreeView.
    ''' Gray ancestor nodes carry them too, so any visible node can be accepted.
    ''' </summary>
    Private Sub zAcceptar()
        Dim mTag As New TreeNode

        Try
            mTag = TreeView1.SelectedNode

            If Not IsNothing(mTag) Then
                pbTriatCentreCodi = mTag.Name
                pbTriatCentreDescripció = mTag.Tag
                ' Must be set before Me.Close, because the FormClosing handler clears the result
                ' whenever this flag is False.
                mAcceptat = True
            Else
                ' With nothing selected, the result is cleared and the flag stays False, so the
                ' close behaves like a cancel.
                pbTriatCentreCodi = ""
                pbTriatCentreDescripció = ""
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
