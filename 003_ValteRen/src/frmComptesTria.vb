''' <summary>
''' Lets the user pick an account from the Comptes table, shown as a tree whose depth comes from
''' code length, and returns the choice through the shared pbTriatCompteCodi and
''' pbTriatCompteDescripció. On load it restores the saved size and position, translates captions,
''' and picks a search mode from pbTriatCompteFiltreNom. It then fills the tree with zOmpleTreeView
''' and preselects the incoming code through zTreeViewSituaSeleccionat. Typing in txtBusca restarts
''' timer1, whose tick refills the tree filtered by code, description or NIF. zAcceptar stores the
''' selected node's Name and Tag and sets mAcceptat, and FormClosing clears both globals unless that
''' flag is set.
''' </summary>
Public Class frmComptesTria
    ''' <summary>
    ''' True only after zAcceptar has copied a selected node into the globals. FormClosing reads it
    ''' to decide whether to keep them or clear them.
    ''' </summary>
    Dim mAcceptat As Boolean

    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Position and size are saved on every close, accepted or not, and Me_Load reads them back
        ' through the FormSetting calls.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        ' Cancel, Esc, the window's close box, and zAcceptar with no selection all reach here with
        ' mAcceptat False, so the caller sees empty strings.
        If Not mAcceptat Then
            pbTriatCompteCodi = ""
            pbTriatCompteDescripció = ""
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 10, 400, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 10, 550, pbYmax)

            ' Reset on each load, so only an acceptance made while the form is showing this time
            ' keeps the globals.
            mAcceptat = False


            ' Captions are written in Catalan. For any other language, each control with a
            ' non-empty Tag has that Tag and its current text passed to Trad. Only one level of
            ' nesting is walked, and only inside controls whose name starts with groupbox,
            ' compared case-insensitively.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
                For Each oControl In Me.Controls
                    If oControl.tag <> "" Then oControl.text = Trad(oControl.tag, oControl.text)
                    If LCase(Strings.Left(oControl.name, 8)) = "groupbox" Then
                        For Each oSubControl In oControl.Controls
                            If oSubControl.tag <> "" Then oSubControl.text = Trad(oSubControl.tag, oSubControl.text)
                        Next
                    End If
                Next
            End If


            ' A non-empty incoming name filter opens the form in description mode with that text
            ' already searched. Otherwise it opens in code mode with an empty box, which
            ' zOmpleTreeView treats as a request for the full tree.
            If pbTriatCompteFiltreNom <> "" Then
                optD.Checked = True
                ' Setting the text raises TextChanged and starts timer1, which is stopped here
                ' because the tree is filled just below. optD is checked first because
                ' zOmpleTreeView reads the options.
                txtBusca.Text = pbTriatCompteFiltreNom
                timer1.Stop()
            Else
                optC.Checked = True
            End If

            zOmpleTreeView()

            ' With no incoming code the first root is selected; otherwise the tree is walked down
            ' to that code. On an empty table nothing is selected, so accepting returns empty
            ' strings.
            If TreeView1.Nodes.Count > 0 Then
                If pbTriatCompteCodi = "" Then
                    TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
                Else
                    Call zTreeViewSituaSeleccionat()
                End If
            End If

            ' Focus ends on the search box so the user can type straight away, and the first
            ' character typed decides between code and description search.
            txtBusca.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefrescar.Click
        ' Reruns the query with the current text and option, so rows added or changed elsewhere
        ' appear.
        zOmpleTreeView()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        zAcceptar()
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

    End Sub

    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        ' Double-click goes through the same path as Acceptar, so it accepts whatever node the
        ' click left selected.
        Call btnAcceptar_Click(sender, e)
    End Sub

    Private Sub TreeView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeView1.KeyPress
        ' Enter (13) accepts the selection and Esc (27) closes without accepting. Setting Handled
        ' stops the tree from also acting on the key.
        Select Case e.KeyChar
            Case Chr(13)
                e.Handled = True
                zAcceptar()
            Case Chr(27)
                e.Handled = True
                Me.Close() ' Sortida
        End Select
    End Sub

    Private Sub txtBusca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBusca.KeyPress
        If Asc(e.KeyChar) = 13 Then zOmpleTreeView()
        ' KeyPress fires before the character reaches the box, so an empty Text means this is the
        ' first character. A digit switches to code search; anything else, Backspace included,
        ' switches to description search. Example: typing 4 then 3 searches codes starting with
        ' 43.
        If txtBusca.Text = "" Then
            If e.KeyChar >= "0" And e.KeyChar <= "9" Then
                optC.Checked = True
            Else
                optD.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds TreeView1 from Comptes. With an empty search box, every account is placed under its
    ''' parent according to code length. Otherwise only rows matching the selected option are shown,
    ''' with gray ancestor nodes inserted so each match keeps its place in the hierarchy. Each
    ''' node's Name holds the code and its Tag the description, which zAcceptar and
    ''' zTreeViewSituaSeleccionat rely on. Errors are shown in a message box, and the connection is
    ''' disposed in Finally.
    ''' </summary>
    Private Sub zOmpleTreeView()
        Dim ConexioLocal As OleDb.OleDbConnection = Nothing
        Try
            ' Cleared first, so a failure part way through leaves a partly built tree rather than
            ' the previous one.
            TreeView1.Nodes.Clear()
            ConexioLocal = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            ConexioLocal.Open()
            ' Order by ComCodi puts each parent code before its longer children, which the index
            ' bookkeeping below depends on.
            Dim SqlComptes As String = "Select ComCodi, ComDescripció, ComNif, ComDeure13, ComHaver13 From Comptes Order by ComCodi"
            Dim AdaptadorLocal As New OleDb.OleDbDataAdapter(SqlComptes, ConexioLocal)
            Dim TaulaLocal As New DataTable
            Dim rowLocal As DataRow
            AdaptadorLocal.Fill(TaulaLocal)
            ' TaulaLocal keeps every account even in filtered mode, serving as the source for
            ' ancestor rows that the filter excluded.
            Dim keys(0) As DataColumn
            keys(0) = TaulaLocal.Columns("ComCodi")
            TaulaLocal.PrimaryKey = keys

            Dim Codi As String = ""
            Dim Nom As String = ""
            ' Nivells holds the code length of each level, indexed 0 to QuantsNivells.
            ' NivellsQuants must be at least 1 for the result to fit in a Byte.
            Dim QuantsNivells As Byte = LaActual.NivellsQuants - 1
            ' NumDeNodes(i) is the child index, within its parent, of the most recent node at
            ' level i, and -1 means none yet, so the next increment gives 0. Example: codes 4, 43,
            ' 44, 5 give level 0 index 0, then level 1 indexes 0 and 1, then level 0 index 1 with
            ' level 1 reset to -1.
            Dim NumDeNodes(QuantsNivells) As Int32
            For i As Byte = 0 To QuantsNivells : NumDeNodes(i) = -1 : Next

            Dim Node As New TreeNode
            Dim Node0 As New TreeNode
            If txtBusca.Text = "" Then
                ' Sense filtre, recorre totes les dades mostrant-les per jerarquia
                For Each RowLocal In TaulaLocal.Rows
                    Codi = RowLocal("ComCodi") & ""
                    Nom = RowLocal("ComDescripció") & ""

                    Dim LongitudDelCodiActual As Byte = Len(Codi)

                    Node = New TreeNode
                    Node.Name = RowLocal("ComCodi")
                    Node.Tag = Nom
                    Node.Text = RowLocal("ComCodi") & "    " & Nom
                    If (RowLocal("ComNif") & "") <> "" Then Node.Text += "    " & RowLocal("ComNif")
                    ' The balance is ComDeure13 minus ComHaver13, formatted as Standard with
                    ' thousands separators and two decimals. A debit of 150 and a credit of 200
                    ' shows -50.00, or -50,00 depending on the culture.
                    Node.Text += "     " & Format(RowLocal("ComDeure13") - RowLocal("ComHaver13"), "standard")
                    Node.ToolTipText = "Saldo: " & Format(RowLocal("ComDeure13") - RowLocal("ComHaver13"), "standard")

                    ' The level is decided only by the code length matching an entry in Nivells.
                    ' Level 0 nodes get a gray background and reset every deeper counter.
                    If LongitudDelCodiActual = LaActual.Nivells(0) Then
                        Node.BackColor = Color.Gainsboro
                        NumDeNodes(0) += 1
                        For i As Byte = 1 To QuantsNivells
                            NumDeNodes(i) = -1
                        Next
                        TreeView1.Nodes.Add(Node)

                    ElseIf LongitudDelCodiActual = LaActual.Nivells(1) Then
                        NumDeNodes(1) += 1
                        For i As Byte = 2 To QuantsNivells
                            NumDeNodes(i) = -1
                        Next
                        ' Added under the latest root, which relies on the sort order having
                        ' already placed the parent. If no root exists yet, Item(-1) raises and
                        ' the Catch ends the fill.
                        TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Add(Node)

                    ElseIf LongitudDelCodiActual = LaActual.Nivells(2) Then
                        NumDeNodes(2) += 1
                        For i As Byte = 3 To QuantsNivells
                            NumDeNodes(i) = -1
                        Next
                        TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Item(NumDeNodes(1)).Nodes.Add(Node)

                    ElseIf LongitudDelCodiActual = LaActual.Nivells(3) Then
                        NumDeNodes(3) += 1
                        For i As Byte = 4 To QuantsNivells
                            NumDeNodes(i) = -1
                        Next
                        TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Item(NumDeNodes(1)).Nodes.Item(NumDeNodes(2)).Nodes.Add(Node)

                    ElseIf LongitudDelCodiActual = LaActual.Nivells(4) Then
                        NumDeNodes(4) += 1
                        TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Item(NumDeNodes(1)).Nodes.Item(NumDeNodes(2)).Nodes.Item(NumDeNodes(3)).Nodes.Add(Node)

                    Else
                        ' A code whose length matches no level is reported. OK skips that row and
                        ' carries on; Cancel stops loading the remaining rows and keeps what is
                        ' already in the tree.
                        If MsgBox("frmComptesTria.zOmpleTreeView.Error " & Node.Text, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Cancel Then
                            Exit For
                        End If
                    End If
                Next

            Else

                ' Mostra les dades amb filtres
                Dim NumNod(QuantsNivells) As String
                ' NumNod(i) and NomNod(i) hold the code and description of the node last shown at
                ' level i, whether real or gray, so each match can check whether its ancestors are
                ' already on screen.
                Dim NomNod(QuantsNivells) As String
                Dim Patro As String = Nothing
                ' The options are checked in turn, and a later one overrides an earlier one. Code
                ' search matches a prefix (43 gives 43%), while description and NIF search match
                ' anywhere (43 gives %43%).
                If optC.Checked Then
                    SqlComptes = "Select ComCodi, ComDescripció, ComNif, ComDeure13, ComHaver13 From Comptes  Where ComCodi like ? Order by ComCodi "
                    Patro = txtBusca.Text & "%"
                End If
                If optD.Checked Then
                    SqlComptes = "Select ComCodi, ComDescripció, ComNif, ComDeure13, ComHaver13 From Comptes  Where ComDescripció like ? Order by ComCodi "
                    Patro = "%" & txtBusca.Text & "%"
                End If
                If optN.Checked Then
                    SqlComptes = "Select ComCodi, ComDescripció, ComNif, ComDeure13, ComHaver13 From Comptes  Where ComNif like ? Order by ComCodi "
                    Patro = "%" & txtBusca.Text & "%"
                End If
                Dim AdaptadorBusca As New OleDb.OleDbDataAdapter(SqlComptes, ConexioLocal)
                ' If no option is checked, SqlComptes keeps the unfiltered query, which has no
                ' placeholder, so no parameter is added. OleDb binds the ? by position, so the
                ' parameter name is never matched against the SQL.
                If Patro IsNot Nothing Then AdaptadorBusca.SelectCommand.Parameters.AddWithValue("@Busca", Patro)
                Dim TaulaBusca As New DataTable
                AdaptadorBusca.Fill(TaulaBusca)
                For Each RowLocal In TaulaBusca.Rows
                    Codi = RowLocal("ComCodi") & ""
                    Nom = RowLocal("ComDescripció") & ""

                    Dim LongitudDelCodiActual As Byte = Len(Codi)

                    Node = New TreeNode
                    ' Matching rows are black, in contrast with the gray ancestor nodes added only
                    ' to give them a place in the tree.
                    Node.ForeColor = Color.Black
                    Node.Name = Codi
                    Node.Tag = Nom
                    Node.Text = Codi & "    " & Nom
                    If (RowLocal("ComNif") & "") <> "" Then Node.Text += "    " & RowLocal("ComNif")
                    Node.Text += "     " & Format(RowLocal("ComDeure13") - RowLocal("ComHaver13"), "standard")
                    Node.ToolTipText = "Saldo: " & Format(RowLocal("ComDeure13") - RowLocal("ComHaver13"), "standard")

                    If LongitudDelCodiActual = LaActual.Nivells(0) Then
                        NumDeNodes(0) += 1
                        For i As Byte = 1 To QuantsNivells
                            NumDeNodes(i) = -1
                        Next
                        TreeView1.Nodes.Add(Node)
                        ' Recorded so that later matches under this root don't add a second copy
                        ' of it.
                        NumNod(0) = Codi
                        NomNod(0) = Nom

                    ElseIf LongitudDelCodiActual = LaActual.Nivells(1) Then
                        ' The root code is the first Nivells(0) characters of the code. If it
                        ' differs from the last root shown, a gray root is built from the full
                        ' table and the deeper counters are reset, so the match lands under it.
                        ' Example with Nivells 1 and 2: a match 43 arriving after 38 adds gray 4,
                        ' then 43 beneath it.
                        If NumNod(0) <> Strings.Left(Codi, LaActual.Nivells(0)) Then
                            ' Rows.Find depends on the primary key set on ComCodi. An ancestor
                            ' account that isn't in Comptes is shown by its code alone.
                            ' Reusing RowLocal here doesn't disturb the For Each, because the next
                            ' row comes from the enumerator.
                            RowLocal = FilaAvantpassat(TaulaLocal, Strings.Left(Codi, LaActual.Nivells(0)))
                            NumNod(0) = RowLocal("ComCodi")
                            NomNod(0) = RowLocal("ComDescripció") & ""
                            NumDeNodes(0) += 1
                            For i As Byte = 1 To QuantsNivells
                                NumDeNodes(i) = -1
                            Next
                            ' Gray ancestor nodes carry only code and description, with no NIF,
                            ' balance or tooltip.
                            Dim Node00 As New TreeNode
                            Node00.ForeColor = Color.Gray
                            Node00.Name = NumNod(0)
                            Node00.Tag = NomNod(0)
                            Node00.Text = NumNod(0) & "    " & NomNod(0)
                            TreeView1.Nodes.Add(Node00)

                        End If

                        NumDeNodes(1) += 1
                        For i As Byte = 2 To QuantsNivells
                            NumDeNodes(i) = -1
                        Next
                        TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Add(Node)
                        NumNod(1) = Codi
                        NomNod(1) = Nom

                    ElseIf LongitudDelCodiActual = LaActual.Nivells(2) Then
                        ' Ancestor levels are checked from the top down. Adding an ancestor at one
                        ' level resets the counters below it, so the next comparison adds its own
                        ' gray node under the new one.
                        If NumNod(0) <> Strings.Left(Codi, LaActual.Nivells(0)) Then
                            RowLocal = FilaAvantpassat(TaulaLocal, Strings.Left(Codi, LaActual.Nivells(0)))
                            NumNod(0) = RowLocal("ComCodi")
                            NomNod(0) = RowLocal("ComDescripció") & ""
                            NumDeNodes(0) += 1
                            For i As Byte = 1 To QuantsNivells
                                NumDeNodes(i) = -1
                            Next
                            Dim Node00 As New TreeNode
                            Node00.ForeColor = Color.Gray
                            Node00.Name = NumNod(0)
                            Node00.Tag = NomNod(0)
                            Node00.Text = NumNod(0) & "    " & NomNod(0)
                            TreeView1.Nodes.Add(Node00)
                        End If
                        ' Example with Nivells 1, 2 and 3: if only 430 matches, the tree shows
                        ' gray 4, gray 43, then 430 in black.
                        If NumNod(1) <> Strings.Left(Codi, LaActual.Nivells(1)) Then
                            RowLocal = FilaAvantpassat(TaulaLocal, Strings.Left(Codi, LaActual.Nivells(1)))
                            NumNod(1) = RowLocal("ComCodi")
                            NomNod(1) = RowLocal("ComDescripció") & ""
                            NumDeNodes(1) += 1
                            For i As Byte = 2 To QuantsNivells
                                NumDeNodes(i) = -1
                            Next
                            Dim Node01 As New TreeNode
                            Node01.ForeColor = Color.Gray
                            Node01.Name = NumNod(1)
                            Node01.Tag = NomNod(1)
                            Node01.Text = NumNod(1) & "    " & NomNod(1)
                            TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Add(Node01)

                        End If

                        NumDeNodes(2) += 1
                        For i As Byte = 3 To QuantsNivells
                            NumDeNodes(i) = -1
                        Next
                        TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Item(NumDeNodes(1)).Nodes.Add(Node)
                        ' Recorded so that deeper matches sharing this prefix reuse the node
                        ' instead of adding a gray copy.
                        NumNod(2) = Codi
                        NomNod(2) = Nom

                    ElseIf LongitudDelCodiActual = LaActual.Nivells(3) Then
                        If NumNod(0) <> Strings.Left(Codi, LaActual.Nivells(0)) Then
                            RowLocal = FilaAvantpassat(TaulaLocal, Strings.Left(Codi, LaActual.Nivells(0)))
                            NumNod(0) = RowLocal("ComCodi")
                            NomNod(0) = RowLocal("ComDescripció") & ""
                            NumDeNodes(0) += 1
                            For i As Byte = 1 To QuantsNivells
                                NumDeNodes(i) = -1
                            Next
                            Dim Node00 As New TreeNode
                            Node00.ForeColor = Color.Gray
                            Node00.Name = NumNod(0)
                            Node00.Tag = NomNod(0)
                            Node00.Text = NumNod(0) & "    " & NomNod(0)
                            TreeView1.Nodes.Add(Node00)
                        End If
                        If NumNod(1) <> Strings.Left(Codi, LaActual.Nivells(1)) Then
                            RowLocal = FilaAvantpassat(TaulaLocal, Strings.Left(Codi, LaActual.Nivells(1)))
                            NumNod(1) = RowLocal("ComCodi")
                            NomNod(1) = RowLocal("ComDescripció") & ""
                            NumDeNodes(1) += 1
                            For i As Byte = 2 To QuantsNivells
                                NumDeNodes(i) = -1
                            Next
                            Dim Node01 As New TreeNode
                            Node01.ForeColor = Color.Gray
                            Node01.Name = NumNod(1)
                            Node01.Tag = NomNod(1)
                            Node01.Text = NumNod(1) & "    " & NomNod(1)
                            TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Add(Node01)

                        End If
                        If NumNod(2) <> Strings.Left(Codi, LaActual.Nivells(2)) Then
                            RowLocal = FilaAvantpassat(TaulaLocal, Strings.Left(Codi, LaActual.Nivells(2)))
                            NumNod(2) = RowLocal("ComCodi")
                            NomNod(2) = RowLocal("ComDescripció") & ""
                            NumDeNodes(2) += 1
                            For i As Byte = 3 To QuantsNivells
                                NumDeNodes(i) = -1
                            Next
                            Dim Node02 As New TreeNode
                            Node02.ForeColor = Color.Gray
                            Node02.Name = NumNod(2)
                            Node02.Tag = NomNod(2)
                            Node02.Text = NumNod(2) & "    " & NomNod(2)
                            TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Item(NumDeNodes(1)).Nodes.Add(Node02)

                        End If

                        NumDeNodes(3) += 1
                        For i As Byte = 4 To QuantsNivells
                            NumDeNodes(i) = -1
                        Next
                        TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Item(NumDeNodes(1)).Nodes.Item(NumDeNodes(2)).Nodes.Add(Node)
                        NumNod(3) = Codi
                        NomNod(3) = Nom

                    ElseIf LongitudDelCodiActual = LaActual.Nivells(4) Then
                        If NumNod(0) <> Strings.Left(Codi, LaActual.Nivells(0)) Then
                            RowLocal = FilaAvantpassat(TaulaLocal, Strings.Left(Codi, LaActual.Nivells(0)))
                            NumNod(0) = RowLocal("ComCodi")
                            NomNod(0) = RowLocal("ComDescripció") & ""
                            NumDeNodes(0) += 1
                            For i As Byte = 1 To QuantsNivells
                                NumDeNodes(i) = -1
                            Next
                            Dim Node00 As New TreeNode
                            Node00.ForeColor = Color.Gray
                            Node00.Name = NumNod(0)
                            Node00.Tag = NomNod(0)
                            Node00.Text = NumNod(0) & "    " & NomNod(0)
                            TreeView1.Nodes.Add(Node00)
                        End If
                        If NumNod(1) <> Strings.Left(Codi, LaActual.Nivells(1)) Then
                            RowLocal = FilaAvantpassat(TaulaLocal, Strings.Left(Codi, LaActual.Nivells(1)))
                            NumNod(1) = RowLocal("ComCodi")
                            NomNod(1) = RowLocal("ComDescripció") & ""
                            NumDeNodes(1) += 1
                            For i As Byte = 2 To QuantsNivells
                                NumDeNodes(i) = -1
                            Next
                            Dim Node01 As New TreeNode
                            Node01.ForeColor = Color.Gray
                            Node01.Name = NumNod(1)
                            Node01.Tag = NomNod(1)
                            Node01.Text = NumNod(1) & "    " & NomNod(1)
                            TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Add(Node01)

                        End If
                        If NumNod(2) <> Strings.Left(Codi, LaActual.Nivells(2)) Then
                            RowLocal = FilaAvantpassat(TaulaLocal, Strings.Left(Codi, LaActual.Nivells(2)))
                            NumNod(2) = RowLocal("ComCodi")
                            NomNod(2) = RowLocal("ComDescripció") & ""
                            NumDeNodes(2) += 1
                            For i As Byte = 3 To QuantsNivells
                                NumDeNodes(i) = -1
                            Next
                            Dim Node02 As New TreeNode
                            Node02.ForeColor = Color.Gray
                            Node02.Name = NumNod(2)
                            Node02.Tag = NomNod(2)
                            Node02.Text = NumNod(2) & "    " & NomNod(2)
                            TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Item(NumDeNodes(1)).Nodes.Add(Node02)

                        End If
                        ' Same top-down check for the fourth ancestor level, needed only by codes
                        ' of the deepest handled length.
                        If NumNod(3) <> Strings.Left(Codi, LaActual.Nivells(3)) Then
                            RowLocal = FilaAvantpassat(TaulaLocal, Strings.Left(Codi, LaActual.Nivells(3)))
                            NumNod(3) = RowLocal("ComCodi")
                            NomNod(3) = RowLocal("ComDescripció") & ""
                            NumDeNodes(3) += 1
                            For i As Byte = 4 To QuantsNivells
                                NumDeNodes(i) = -1
                            Next
                            Dim Node03 As New TreeNode
                            Node03.ForeColor = Color.Gray
                            Node03.Name = NumNod(3)
                            Node03.Tag = NomNod(3)
                            Node03.Text = NumNod(3) & "    " & NomNod(3)
                            TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Item(NumDeNodes(1)).Nodes.Item(NumDeNodes(2)).Nodes.Add(Node03)

                        End If

                        ' Level 4 is the deepest handled here. This loop resets nothing unless
                        ' more than five levels are configured, and such longer codes go to the
                        ' Else branch.
                        NumDeNodes(4) += 1
                        For i As Byte = 5 To QuantsNivells
                            NumDeNodes(i) = -1
                        Next

                        TreeView1.Nodes.Item(NumDeNodes(0)).Nodes.Item(NumDeNodes(1)).Nodes.Item(NumDeNodes(2)).Nodes.Item(NumDeNodes(3)).Nodes.Add(Node)
                        NumNod(4) = Codi
                        NomNod(4) = Nom

                    Else
                        If MsgBox("frmComptesTria.zOmpleTreeView.Error " & Node.Text, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Cancel Then
                            Exit For
                        End If
                    End If
                Next
            End If

            ' Every root is fully expanded, so filtered matches are visible without clicking.
            For Each Node0 In TreeView1.Nodes
                Node0.ExpandAll()
            Next
            ConexioLocal.Close()
        Catch ex As Exception
            MsgBox("Error zOmpleTreeView" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs whether the fill succeeded or the Catch reported an error, so the connection is
            ' always disposed.
            If ConexioLocal IsNot Nothing Then ConexioLocal.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Selects the node for pbTriatCompteCodi by walking down one level at a time, searching only
    ''' the direct children for the code cut to that level's length. The selection moves as each
    ''' prefix is found and stops at the first one missing, so an absent account leaves its deepest
    ''' shown ancestor selected. Example with Nivells 1, 2 and 3: code 430 looks for 4, then for 43
    ''' under it, then for 430.
    ''' </summary>
    Private Sub zTreeViewSituaSeleccionat()
        ' Situar node seleccionat per defecte
        Try

            TreeView1.Focus()

            Dim CodiNode As String = Strings.Left(pbTriatCompteCodi, LaActual.Nivells(0))
            Dim Disponibles() As TreeNode
            Disponibles = TreeView1.Nodes.Find(CodiNode, False)
            If Disponibles.Count > 0 Then
                TreeView1.SelectedNode = Disponibles(0)
                ' Each step goes deeper only if the code is longer than the current level, so a
                ' level 0 code stops at its root.
                If Len(pbTriatCompteCodi) > LaActual.Nivells(0) Then
                    CodiNode = Strings.Left(pbTriatCompteCodi, LaActual.Nivells(1))
                    Dim Disponibles1() As TreeNode = Disponibles(0).Nodes.Find(CodiNode, False)
                    If Disponibles1.Count > 0 Then
                        TreeView1.SelectedNode = Disponibles1(0)
                        If Len(pbTriatCompteCodi) > LaActual.Nivells(1) Then
                            CodiNode = Strings.Left(pbTriatCompteCodi, LaActual.Nivells(2))
                            Dim Disponibles2() As TreeNode = Disponibles1(0).Nodes.Find(CodiNode, False)
                            If Disponibles2.Count > 0 Then
                                TreeView1.SelectedNode = Disponibles2(0)
                                If Len(pbTriatCompteCodi) > LaActual.Nivells(2) Then
                                    CodiNode = Strings.Left(pbTriatCompteCodi, LaActual.Nivells(3))
                                    Dim Disponibles3() As TreeNode = Disponibles2(0).Nodes.Find(CodiNode, False)
                                    If Disponibles3.Count > 0 Then
                                        TreeView1.SelectedNode = Disponibles3(0)
                                        If Len(pbTriatCompteCodi) > LaActual.Nivells(3) Then
                                            CodiNode = Strings.Left(pbTriatCompteCodi, LaActual.Nivells(4))
                                            Dim Disponibles4() As TreeNode = Disponibles3(0).Nodes.Find(CodiNode, False)
                                            If Disponibles4.Count > 0 Then
                                                TreeView1.SelectedNode = Disponibles4(0)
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
            ' The message includes the code being located, so a failing code can be identified.
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & pbTriatCompteCodi & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected node's Name (the code) and Tag (the description) into the shared result
    ''' and sets mAcceptat so FormClosing keeps them. With nothing selected it clears both and
    ''' closes as a cancel would.
    ''' </summary>
    Private Sub zAcceptar()
        Dim NodeActual As New TreeNode
        NodeActual = TreeView1.SelectedNode
        If Not IsNothing(NodeActual) Then
            pbTriatCompteCodi = NodeActual.Name
            pbTriatCompteDescripció = NodeActual.Tag
            mAcceptat = True
        Else
            pbTriatCompteCodi = ""
            pbTriatCompteDescripció = ""
        End If
        Me.Close()
    End Sub

    Private Sub txtBusca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBusca.TextChanged
        ' Restarting on each change delays the refill until typing pauses for one timer interval,
        ' so the query runs once per pause instead of once per keystroke.
        timer1.Stop()
        timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles timer1.Tick
        ' Stopped first so the tree is filled once per pause, not again at every interval.
        timer1.Stop()
        zOmpleTreeView()
    End Sub

    Private Sub TreeView1_Click(sender As Object, e As EventArgs) Handles TreeView1.Click
        ' Clicking the tree hands focus back to the search box so typing keeps filtering.
        ' TreeView1_KeyPress only sees keys when the tree gets focus some other way.
        txtBusca.Focus()
    End Sub

    Private Sub btnNou_Click(sender As Object, e As EventArgs) Handles btnNou.Click
        ' The tree is refilled only when NouCompte returns True. The selection is then placed from
        ' pbTriatCompteCodi as it stands after that call.
        If NouCompte() Then
            zOmpleTreeView()
            zTreeViewSituaSeleccionat()
        End If
    End Sub
End Class
