''' <summary>
''' Lets the user pick an account code from a chosen PGC and hands the choice back through the
''' shared pbTriatComptePGCCodi and pbTriatComptePGCDescripció variables. On load the form restores
''' its geometry, translates captions, fills ComboPGC, seeds the search box from
''' pbTriatComptePGCFiltreNom and builds the tree with zOmpleTreeView. If a code was already set, it
''' then selects that code with zSituaSeleccionat. The tree is rebuilt whenever the PGC combo
''' changes or Refrescar is pressed. Accepting by button, double-click or Enter copies the selected
''' node's Name and Tag into the shared variables and sets mAcceptat; closing any other way leaves
''' mAcceptat False, so FormClosing blanks both variables.
''' </summary>
Public Class frmComptesPGCTria
    ''' <summary>
    ''' Set only by zAcceptar when a node is selected; FormClosing reads it to decide whether to
    ''' keep or blank the shared result.
    ''' </summary>
    Private mAcceptat As Boolean
    Private Sub frmComptesPGCTria_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves position and size under the form's Name so the Load handler can restore them next
        ' time.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        ' Any close without an accepted node blanks the result, so the caller sees an empty code.
        ' This covers Cancel, Escape, the window's close box and Accept with nothing selected.
        If Not mAcceptat Then
            pbTriatComptePGCCodi = ""
            pbTriatComptePGCDescripció = ""
        End If
    End Sub
    Private Sub frmComptesPGCTria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Restores the position and size that FormSettingsDesar saved under the same form
            ' Name.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 10, 400, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 10, 550, pbYmax)
            ' Reset here so a form instance shown again starts as not accepted.
            mAcceptat = False
            ' Captions are translated only when the current language isn't CA. Each control with a
            ' non-empty Tag gets Trad(Tag, Text). Only top-level controls and the direct children
            ' of controls whose name starts with groupbox (any case) are visited.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then
                    Me.Text = Trad(Me.Tag, Me.Text, False)
                End If
                For Each ctrl As Object In Me.Controls
                    If ctrl.tag <> "" Then
                        ctrl.text = Trad(ctrl.tag, ctrl.text, False)
                    End If
                    If LCase(Microsoft.VisualBasic.Left((ctrl.name), 8)) = "groupbox" Then
                        For Each grp As Object In ctrl.Controls
                            If grp.tag <> "" Then
                                grp.text = Trad(grp.tag, grp.text, False)
                            End If
                        Next
                    End If
                Next
            End If
            ' The combo must be filled before zOmpleTreeView, because the query's ComPGC parameter
            ' comes from ComboPGC.Text.
            OmplirComboPGCs(ComboPGC, LaActual.PGC)
            txtBusca.Text = pbTriatComptePGCFiltreNom
            zOmpleTreeView()
            ' An incoming code preselects its node; an empty one leaves the tree with no
            ' selection.
            If pbTriatComptePGCCodi <> "" Then
                zSituaSeleccionat()
            End If
        Catch ex As Exception
            ' Any failure while loading is shown to the user and the form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub btnRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefrescar.Click
        zOmpleTreeView()
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        zAcceptar()
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
    End Sub
    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        ' Double-click behaves exactly like the Accept button.
        btnAcceptar_Click(sender, e)
    End Sub
    Private Sub TreeView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeView1.KeyPress
        ' Enter accepts and Escape closes without accepting; Handled stops the tree from
        ' processing the key further.
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
                zAcceptar()
            Case ChrW(Keys.Escape)
                e.Handled = True
                Me.Close()
        End Select
    End Sub
    Private Sub txtBusca_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Character 13 is Enter; it reruns the search with the current text.
        If Asc(e.KeyChar) = 13 Then zOmpleTreeView()
    End Sub
    ''' <summary>
    ''' Rebuilds TreeView1 from the Comptes rows of the PGC shown in ComboPGC. Each code is nested
    ''' under the code one character shorter, because a code's length is its depth (1 to 5). With an
    ''' empty search box every row is loaded. Otherwise only matching rows are loaded, and their
    ''' missing ancestors are taken from the full table and added in gray.
    ''' </summary>
    Private Sub zOmpleTreeView()
        Try
            Dim myRow As DataRow, strSql As String, myDap As OleDb.OleDbDataAdapter, myDat As DataTable, myDcl(0) As DataColumn, Lon As Byte, Contador As Integer() = New Integer(0) {}, Node1 As New TreeNode, Node As New TreeNode
            TreeView1.Nodes.Clear()
            ' Opens the connection through GwMissatges only when its connection string is still
            ' empty.
            If GwMissatges.CadenaConnexió = "" Then GwMissatges.ConexióObrir()
            ' CA and AN read the CA description and every other language reads the ES one. Both
            ' are aliased to ComDescripció so the rest of the method reads a single column name.
            If LaActual.Idioma = "CA" Or LaActual.Idioma = "AN" Then
                strSql = "Select ComCodi, ComDescripcióCA As ComDescripció From Comptes"
                strSql = strSql & " Where ComPGC = ?"
            Else
                strSql = "Select ComCodi, ComDescripcióES As ComDescripció From Comptes"
                strSql = strSql & " Where ComPGC = ?"
            End If
            ' Ordering by ComCodi as text puts every code right after its prefix, e.g. 1, 10, 100,
            ' 11, 2. The depth counters below rely on this to attach each node to the last parent
            ' seen.
            strSql = strSql & " Order by ComCodi"
            myDap = New OleDb.OleDbDataAdapter(strSql, GwMissatges.CadenaConnexió)
            ' OleDb binds ? placeholders by position, so parameters must be added in the order
            ' they appear in the SQL; the given name is not used for matching.
            myDap.SelectCommand.Parameters.AddWithValue("@ComPGC", ComboPGC.Text)
            myDat = New DataTable
            myDap.Fill(myDat)
            myDcl(0) = myDat.Columns("ComCodi")
            ' The primary key on ComCodi lets the search branch look up ancestor rows with
            ' Rows.Find.
            myDat.PrimaryKey = myDcl
            ' Lon = 4 gives Contador the indexes 0 to 4, one per depth level. Contador(d) holds
            ' the sibling index of the latest node at depth d; -1 means none yet, so the next
            ' increment yields 0.
            Lon = 4
            ReDim Contador(Lon)
            Node1 = New TreeNode
            Node = New TreeNode
            For k As Byte = 0 To Lon
                Contador(k) = -1
            Next
            If txtBusca.Text = "" Then
                For Each myRow In myDat.Rows
                    ' Depth is the code's length; codes longer than five characters fall to the
                    ' Else branch and are only reported.
                    Dim Level As Byte = Len(myRow.Item("ComCodi"))
                    Node1 = New TreeNode
                    Node1.Name = myRow.Item("ComCodi")
                    ' The Tag keeps the bare description, which zAcceptar returns; appending an
                    ' empty string turns a DBNull into an empty string.
                    Node1.Tag = myRow.Item("ComDescripció") & ""
                    Node1.Text = myRow.Item("ComCodi") & "    " & myRow.Item("ComDescripció")
                    ' Trace for rows 1, 10, 100, 11, 2. Row 1 sets Contador(0)=0 and becomes root
                    ' 0, and 10 sets Contador(1)=0 under root 0. 100 goes under Nodes(0).Nodes(0).
                    ' 11 raises Contador(1) to 1, resets the deeper counters and becomes the
                    ' second child of root 0. 2 raises Contador(0) to 1 and becomes root 1.
                    If Level = 1 Then
                        ' In the unfiltered tree, root nodes get a gray background.
                        Node1.BackColor = Color.Gainsboro
                        Contador(0) += 1
                        ' Starting a new node at a depth resets all deeper counters, so its first
                        ' child lands at index 0.
                        For k As Byte = 1 To Lon
                            Contador(k) = -1
                        Next
                        TreeView1.Nodes.Add(Node1)
                    ElseIf Level = 2 Then
                        Contador(1) += 1
                        For k As Byte = 2 To Lon
                            Contador(k) = -1
                        Next
                        ' The parent, the code one character shorter, was added earlier, and the
                        ' counters point to it.
                        TreeView1.Nodes(Contador(0)).Nodes.Add(Node1)
                    ElseIf Level = 3 Then
                        Contador(2) += 1
                        For k As Byte = 3 To Lon
                            Contador(k) = -1
                        Next
                        TreeView1.Nodes(Contador(0)).Nodes(Contador(1)).Nodes.Add(Node1)
                    ElseIf Level = 4 Then
                        Contador(3) += 1
                        For k As Byte = 4 To Lon
                            Contador(k) = -1
                        Next
                        TreeView1.Nodes(Contador(0)).Nodes(Contador(1)).Nodes(Contador(2)).Nodes.Add(Node1)
                    ElseIf Level = 5 Then
                        Contador(4) += 1
                        TreeView1.Nodes(Contador(0)).Nodes(Contador(1)).Nodes(Contador(2)).Nodes(Contador(3)).Nodes.Add(Node1)
                    Else
                        MsgBox("Error " & Node1.Text)
                    End If
                Next myRow
            Else
                ' CodiSup(d) and TextSup(d) hold the code and description of the last node placed
                ' at depth d. When a matched row's prefix differs from them, that ancestor must be
                ' inserted first.
                Dim CodiSup(Lon) As Integer, TextSup(Lon) As String
                Dim myDap2 As OleDb.OleDbDataAdapter, myDat2 As DataTable, myRow2 As DataRow
                If LaActual.Idioma = "CA" Or LaActual.Idioma = "AN" Then
                    strSql = "Select ComCodi, ComDescripcióCA As ComDescripció From Comptes"
                    strSql = strSql & " Where ComPGC = ?"
                    ' A row matches when the search text appears anywhere in its description or
                    ' its code.
                    strSql = strSql & " And (ComDescripcióCA like ? Or ComCodi like ? )"
                Else
                    strSql = "Select ComCodi, ComDescripcióES As ComDescripció From Comptes"
                    strSql = strSql & " Where ComPGC = ?"
                    strSql = strSql & " And (ComDescripcióES like ? Or ComCodi like ? )"
                End If
                strSql = strSql & " Order by ComCodi"
                myDap2 = New OleDb.OleDbDataAdapter(strSql, GwMissatges.CadenaConnexió)
                myDap2.SelectCommand.Parameters.AddWithValue("@ComPGC", ComboPGC.Text)
                ' Parameter order matches the three placeholders: PGC, description pattern, code
                ' pattern.
                myDap2.SelectCommand.Parameters.AddWithValue("@Descripcio", "%" & txtBusca.Text & "%")
                myDap2.SelectCommand.Parameters.AddWithValue("@Codi", "%" & txtBusca.Text & "%")
                myDat2 = New DataTable
                myDap2.Fill(myDat2)
                For Each myRow2 In myDat2.Rows
                    Dim Level As Byte = Len(myRow2.Item("ComCodi"))
                    Node1 = New TreeNode
                    ' Matched rows are drawn in black and inserted ancestors in gray, so the two
                    ' can be told apart.
                    Node1.ForeColor = Color.Black
                    Node1.Name = myRow2.Item("ComCodi")
                    Node1.Tag = myRow2.Item("ComDescripció") & ""
                    Node1.Text = myRow2.Item("ComCodi") & "    " & myRow2.Item("ComDescripció")
                    If Level = 1 Then
                        Contador(0) += 1
                        For k As Byte = 1 To Lon
                            Contador(k) = -1
                        Next
                        TreeView1.Nodes.Add(Node1)
                        ' A matched root becomes the current depth-0 ancestor for the rows that
                        ' follow it.
                        CodiSup(0) = myRow2.Item("ComCodi")
                        TextSup(0) = myRow2.Item("ComDescripció") & ""
                    ElseIf Level = 2 Then
                        ' If the last depth-0 ancestor differs from this code's first character,
                        ' that root is fetched from the full table myDat and added in gray before
                        ' this row.
                        If CodiSup(0) <> Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 1) Then
                            myRow = myDat.Rows.Find(Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 1))
                            CodiSup(0) = myRow.Item("ComCodi")
                            TextSup(0) = myRow.Item("ComDescripció") & ""
                            Contador(0) += 1
                            For k As Byte = 1 To Lon
                                Contador(k) = -1
                            Next
                            Node = New TreeNode
                            Node.ForeColor = Color.Gray
                            Node.Name = CodiSup(0)
                            Node.Tag = TextSup(0)
                            Node.Text = CodiSup(0) & "    " & TextSup(0)
                            TreeView1.Nodes.Add(Node)
                        End If
                        Contador(1) += 1
                        For k As Byte = 2 To Lon
                            Contador(k) = -1
                        Next
                        TreeView1.Nodes(Contador(0)).Nodes.Add(Node1)
                        CodiSup(1) = myRow2.Item("ComCodi")
                        TextSup(1) = myRow2.Item("ComDescripció") & ""
                    ElseIf Level = 3 Then
                        ' Missing ancestors are filled from the top down, so each deeper check
                        ' sees the counters just updated. Example: a search matching only 570
                        ' finds no 5 and no 57 placed yet. Gray 5 then becomes a root, gray 57 its
                        ' child, and 570 is added under 57 in black.
                        If CodiSup(0) <> Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 1) Then
                            myRow = myDat.Rows.Find(Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 1))
                            CodiSup(0) = myRow.Item("ComCodi")
                            TextSup(0) = myRow.Item("ComDescripció") & ""
                            Contador(0) += 1
                            For k As Byte = 1 To Lon
                                Contador(k) = -1
                            Next
                            Node = New TreeNode
                            Node.ForeColor = Color.Gray
                            Node.Name = CodiSup(0)
                            Node.Tag = TextSup(0)
                            Node.Text = CodiSup(0) & "    " & TextSup(0)
                            TreeView1.Nodes.Add(Node)
                        End If
                        If CodiSup(1) <> Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 2) Then
                            myRow = myDat.Rows.Find(Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 2))
                            CodiSup(1) = myRow.Item("ComCodi")
                            TextSup(1) = myRow.Item("ComDescripció") & ""
                            Contador(1) += 1
                            For k As Byte = 2 To Lon
                                Contador(k) = -1
                            Next
                            Node = New TreeNode
                            Node.ForeColor = Color.Gray
                            Node.Name = CodiSup(1)
                            Node.Tag = TextSup(1)
                            Node.Text = CodiSup(1) & "    " & TextSup(1)
                            TreeView1.Nodes(Contador(0)).Nodes.Add(Node)
                        End If
                        Contador(2) += 1
                        For k As Byte = 3 To Lon
                            Contador(k) = -1
                        Next
                        TreeView1.Nodes(Contador(0)).Nodes(Contador(1)).Nodes.Add(Node1)
                        CodiSup(2) = myRow2.Item("ComCodi")
                        TextSup(2) = myRow2.Item("ComDescripció") & ""
                    ElseIf Level = 4 Then
                        If CodiSup(0) <> Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 1) Then
                            myRow = myDat.Rows.Find(Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 1))
                            CodiSup(0) = myRow.Item("ComCodi")
                            TextSup(0) = myRow.Item("ComDescripció") & ""
                            Contador(0) += 1
                            For k As Byte = 1 To Lon
                                Contador(k) = -1
                            Next
                            Node = New TreeNode
                            Node.ForeColor = Color.Gray
                            Node.Name = CodiSup(0)
                            Node.Tag = TextSup(0)
                            Node.Text = CodiSup(0) & "    " & TextSup(0)
                            TreeView1.Nodes.Add(Node)
                        End If
                        If CodiSup(1) <> Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 2) Then
                            myRow = myDat.Rows.Find(Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 2))
                            CodiSup(1) = myRow.Item("ComCodi")
                            TextSup(1) = myRow.Item("ComDescripció") & ""
                            Contador(1) += 1
                            For k As Byte = 2 To Lon
                                Contador(k) = -1
                            Next
                            Node = New TreeNode
                            Node.ForeColor = Color.Gray
                            Node.Name = CodiSup(1)
                            Node.Tag = TextSup(1)
                            Node.Text = CodiSup(1) & "    " & TextSup(1)
                            TreeView1.Nodes(Contador(0)).Nodes.Add(Node)
                        End If
                        ' Same check for the depth-2 ancestor, which is the first three characters
                        ' of the code.
                        If CodiSup(2) <> Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 3) Then
                            myRow = myDat.Rows.Find(Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 3))
                            CodiSup(2) = myRow.Item("ComCodi")
                            TextSup(2) = myRow.Item("ComDescripció") & ""
                            Contador(2) += 1
                            For k As Byte = 3 To Lon
                                Contador(k) = -1
                            Next
                            Node = New TreeNode
                            Node.ForeColor = Color.Gray
                            Node.Name = CodiSup(2)
                            Node.Tag = TextSup(2)
                            Node.Text = CodiSup(2) & "    " & TextSup(2)
                            TreeView1.Nodes(Contador(0)).Nodes(Contador(1)).Nodes.Add(Node)
                        End If
                        Contador(3) += 1
                        For k As Byte = 4 To Lon
                            Contador(k) = -1
                        Next
                        TreeView1.Nodes(Contador(0)).Nodes(Contador(1)).Nodes(Contador(2)).Nodes.Add(Node1)
                        CodiSup(3) = myRow2.Item("ComCodi")
                        TextSup(3) = myRow2.Item("ComDescripció") & ""
                    ElseIf Level = 5 Then
                        If CodiSup(0) <> Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 1) Then
                            myRow = myDat.Rows.Find(Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 1))
                            CodiSup(0) = myRow.Item("ComCodi")
                            TextSup(0) = myRow.Item("ComDescripció") & ""
                            Contador(0) += 1
                            For k As Byte = 1 To Lon
                                Contador(k) = -1
                            Next
                            Node = New TreeNode
                            Node.ForeColor = Color.Gray
                            Node.Name = CodiSup(0)
                            Node.Tag = TextSup(0)
                            Node.Text = CodiSup(0) & "    " & TextSup(0)
                            TreeView1.Nodes.Add(Node)
                        End If
                        If CodiSup(1) <> Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 2) Then
                            myRow = myDat.Rows.Find(Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 2))
                            CodiSup(1) = myRow.Item("ComCodi")
                            TextSup(1) = myRow.Item("ComDescripció") & ""
                            Contador(1) += 1
                            For k As Byte = 2 To Lon
                                Contador(k) = -1
                            Next
                            Node = New TreeNode
                            Node.ForeColor = Color.Gray
                            Node.Name = CodiSup(1)
                            Node.Tag = TextSup(1)
                            Node.Text = CodiSup(1) & "    " & TextSup(1)
                            TreeView1.Nodes(Contador(0)).Nodes.Add(Node)
                        End If
                        If CodiSup(2) <> Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 3) Then
                            myRow = myDat.Rows.Find(Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 3))
                            CodiSup(2) = myRow.Item("ComCodi")
                            TextSup(2) = myRow.Item("ComDescripció") & ""
                            Contador(2) += 1
                            For k As Byte = 3 To Lon
                                Contador(k) = -1
                            Next
                            Node = New TreeNode
                            Node.ForeColor = Color.Gray
                            Node.Name = CodiSup(2)
                            Node.Tag = TextSup(2)
                            Node.Text = CodiSup(2) & "    " & TextSup(2)
                            TreeView1.Nodes(Contador(0)).Nodes(Contador(1)).Nodes.Add(Node)
                        End If
                        ' Same check for the depth-3 ancestor, which is the first four characters,
                        ' before a five-character row is attached.
                        If CodiSup(3) <> Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 4) Then
                            myRow = myDat.Rows.Find(Microsoft.VisualBasic.Left(myRow2.Item("ComCodi"), 4))
                            CodiSup(3) = myRow.Item("ComCodi")
                            TextSup(3) = myRow.Item("ComDescripció") & ""
                            Contador(3) += 1
                            For k As Byte = 4 To Lon
                                Contador(k) = -1
                            Next
                            Node = New TreeNode
                            Node.ForeColor = Color.Gray
                            Node.Name = CodiSup(3)
                            Node.Tag = TextSup(3)
                            Node.Text = CodiSup(3) & "    " & TextSup(3)
                            TreeView1.Nodes(Contador(0)).Nodes(Contador(1)).Nodes(Contador(2)).Nodes.Add(Node)
                        End If
                        Contador(4) += 1
                        For k As Byte = 5 To Lon
                            Contador(k) = -1
                        Next
                        TreeView1.Nodes(Contador(0)).Nodes(Contador(1)).Nodes(Contador(2)).Nodes(Contador(3)).Nodes.Add(Node1)
                        CodiSup(4) = myRow2.Item("ComCodi")
                        TextSup(4) = myRow2.Item("ComDescripció") & ""
                    Else
                        MsgBox("Error " & Node1.Text)
                    End If
                Next myRow2
            End If
            ' Every root is fully expanded so all loaded codes are visible at once.
            For Each Node In TreeView1.Nodes
                Node.ExpandAll()
            Next
        Catch ex As Exception
            ' Failures are reported with the method name, and the tree keeps whatever nodes were
            ' added before the error.
            MsgBox("Error zOmpleTreeView (PGC)" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Selects the node for pbTriatComptePGCCodi by walking its prefixes one level at a time.
    ''' Nodes.Find with False searches only the direct children of the current node, by Name. For
    ''' 5700 it finds 5 among the roots, then 57, 570 and 5700 beneath each. If a prefix is missing,
    ''' the deepest node found so far stays selected.
    ''' </summary>
    Private Sub zSituaSeleccionat()
        Try
            Dim key As String
            Dim srhNodes() As TreeNode

            key = Microsoft.VisualBasic.Left(pbTriatComptePGCCodi, 1)
            srhNodes = TreeView1.Nodes.Find(key, False)
            If srhNodes.Count > 0 Then
                TreeView1.SelectedNode = srhNodes(0)
                ' Each deeper step runs only when the code is long enough to have that level.
                If Len(pbTriatComptePGCCodi) > 1 Then
                    key = Microsoft.VisualBasic.Left(pbTriatComptePGCCodi, 2)
                    Dim srhNodes2() As TreeNode
                    srhNodes2 = srhNodes(0).Nodes.Find(key, False)
                    If srhNodes2.Count > 0 Then
                        TreeView1.SelectedNode = srhNodes2(0)
                        If Len(pbTriatComptePGCCodi) > 2 Then
                            key = Microsoft.VisualBasic.Left(pbTriatComptePGCCodi, 3)
                            Dim srhNodes3() As TreeNode
                            srhNodes3 = srhNodes2(0).Nodes.Find(key, False)
                            If srhNodes3.Count > 0 Then
                                TreeView1.SelectedNode = srhNodes3(0)
                                If Len(pbTriatComptePGCCodi) > 3 Then
                                    key = Microsoft.VisualBasic.Left(pbTriatComptePGCCodi, 4)
                                    Dim srhNodes4() As TreeNode
                                    srhNodes4 = srhNodes3(0).Nodes.Find(key, False)
                                    If srhNodes4.Count > 0 Then
                                        TreeView1.SelectedNode = srhNodes4(0)
                                        If Len(pbTriatComptePGCCodi) > 4 Then
                                            key = Microsoft.VisualBasic.Left(pbTriatComptePGCCodi, 5)
                                            Dim srhNodes5() As TreeNode
                                            srhNodes5 = srhNodes4(0).Nodes.Find(key, False)
                                            If srhNodes5.Count > 0 Then
                                                TreeView1.SelectedNode = srhNodes5(0)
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
            MsgBox("Error zSituaSeleccionat: " & pbTriatComptePGCCodi & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the selected node's Name (the code) and Tag (the description) through the shared
    ''' variables; gray ancestor nodes from a search can be returned as well. With no selection the
    ''' result is blanked and mAcceptat stays False, so FormClosing blanks it too.
    ''' </summary>
    Private Sub zAcceptar()
        Dim Node As New TreeNode
        Node = TreeView1.SelectedNode
        If Not IsNothing(Node) Then
            pbTriatComptePGCCodi = Node.Name
            pbTriatComptePGCDescripció = Node.Tag
            mAcceptat = True
        Else
            pbTriatComptePGCCodi = ""
            pbTriatComptePGCDescripció = ""
        End If
        ' Closing fires FormClosing, which saves the geometry and keeps the result when mAcceptat
        ' is set.
        Me.Close()
    End Sub
    Private Sub ComboPGC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPGC.SelectedIndexChanged
        ' Changing the PGC reloads the tree for the new plan, and the current search text still
        ' applies.
        zOmpleTreeView()
    End Sub
End Class
