' Builds the accounts TreeView from the Comptes table, nesting each account under its parents by
' comparing the code's length with the level lengths in LaActual.Nivells. All accounts, joined
' with their fiscal data, are first loaded into mComTable and keyed by ComCodi. With the search
' box empty, every account is placed in code order; codes whose parents are missing are reported
' and skipped, and a code of unknown length may be deleted, after which the whole fill restarts.
' With search text, only matching accounts are loaded, and their missing ancestors are taken from
' mComTable and shown in gray so each match keeps its place in the hierarchy. Both paths track the
' current node index per level in control() and end by calling zTreeViewExpand.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmComptes
    Inherits System.Windows.Forms.Form

    Private Sub zTreeViewOmplir()
        ' Omple el TreeView amb els comptes
        Try
            ' The tree is emptied first so that both a repeated call and the recursive restart
            ' after a deletion build from nothing, and so that the positions kept in control()
            ' match the real indexes of the nodes.
            TreeView1.Nodes.Clear()
            ' Rows come back ordered by ComCodi, so a parent code, being a prefix of its children,
            ' always comes before them; both branches below depend on this order to find the
            ' parent node by position.
            mSelect = "SELECT Comptes.*, DadesFiscals.* FROM Comptes LEFT JOIN DadesFiscals ON Comptes.ComNif = DadesFiscals.DadFisNif Order by ComCodi"

            ' This connection is opened only to load the full table and is closed right after
            ' Fill. The same mConn object is later reused by the search adapter or replaced by a
            ' writable connection before a delete.
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()
            ' selecciona la taula del conjunt
            mComAdapt = New OleDbDataAdapter(mSelect, mConn)
            mComTable = New DataTable
            mComAdapt.Fill(mComTable)
            mConn.Close()
            ' Making ComCodi the primary key of mComTable lets rows be looked up by code; the
            ' search branch passes this full table to FilaAvantpassat to fetch ancestors that did
            ' not match the search.
            Dim query(0) As DataColumn
            query(0) = mComTable.Columns("ComCodi")
            mComTable.PrimaryKey = query
            Dim t1, t2, codi, tmpS As String
            Dim nivellant, mis, a As Byte
            Dim j As Integer
            Dim control() As Integer
            Dim idxm As String
            Dim node, node_l1 As System.Windows.Forms.TreeNode
            Dim oRow, row As System.Data.DataRow
            ' The two messages carry a "#" placeholder, which is later replaced by the offending
            ' code and description; Trad is given the Catalan and Spanish texts joined by {ES}.
            t1 = "Error " & fCR(1) & Trad("El compte #    té un nombre de dígits incorrecte.{ES}La cuenta #    tiene un número de dígitos incorrecto.") & fCR(2) & Trad("Voleu eliminar-la ?{ES}Desea eliminarla ?")
            t2 = "Error " & fCR(1) & Trad("Al compte #    li manca el compte de nivell superior.{ES}A la cuenta #    le falta la cuenta de nivel superior.")
            ' nivellant is the highest level index, so control() gets one slot per level;
            ' control(k) holds the index of the last node added at level k among its siblings, and
            ' -1 means none yet.
            nivellant = LaActual.NivellsQuants - 1
            ReDim control(nivellant)
            node = New System.Windows.Forms.TreeNode
            node_l1 = New System.Windows.Forms.TreeNode
            For a = 0 To nivellant
                control(a) = -1
            Next
            codi = ""
            tmpS = ""
            idxm = ""
            j = -1
            ' Cleared on every fill; the search branch then stores the first matching code here,
            ' and the full fill leaves it empty.
            pbTriatCompteCodi = ""   ' VSC-413   Comptabilitat · Comptes : quan seleccionàvem un tipus de selecció, un cop hem escrit el text que volem col"locar-nos, les cel.les de la primera pantalla captura l"enfoc
            If txtBusca.Text = "" Then
                For Each oRow In mComTable.Rows
                    codi = oRow("ComCodi") & ""
                    tmpS = oRow("ComDescripció") & ""
                    mis = Len(codi)
                    ' A code longer than the last accepted one must extend it and sit exactly one
                    ' level deeper. With level lengths 2, 4 and 7, "4301001" after "4300" fails
                    ' the prefix test because its parent "4301" is absent, so it is reported and
                    ' skipped. Shorter or equal codes start a new branch; only their top-level
                    ' parent is checked below.
                    If mis > Len(idxm) And idxm <> "" Then
                        If Strings.Left(codi, Len(idxm)) <> idxm Or LaActual.QuinNivellÉs(codi) <> LaActual.QuinNivellÉs(idxm) + 1 Then
                            MsgBox(Replace(t2, "#", codi & "   " & tmpS), MsgBoxStyle.Exclamation)
                            Continue For
                        End If
                    End If
                    ' Even when the previous check passes, a code deeper than the first level must
                    ' share its top-level prefix with the last top-level node added. control(0) =
                    ' -1 means no top-level node exists yet, so such a code is reported and
                    ' skipped instead of indexing an empty node list.
                    If mis > LaActual.Nivells(0) AndAlso (control(0) = -1 OrElse TreeView1.Nodes(control(0)).Name <> Strings.Left(codi, LaActual.Nivells(0))) Then
                        MsgBox(Replace(t2, "#", codi & "   " & tmpS), MsgBoxStyle.Exclamation)
                        Continue For
                    End If
                    ' idxm is updated only for accepted codes, so the next row is compared against
                    ' the last code that really made it into the tree.
                    idxm = codi
                    node = New System.Windows.Forms.TreeNode
                    node.Name = codi
                    node.Tag = tmpS
                    ' Name keeps the bare code and Tag the description for lookups and selection,
                    ' while Text adds the NIF when present and the balance for display.
                    node.Text = codi & "    " & tmpS
                    If oRow("ComNif") & "" <> "" Then node.Text += "    " & oRow("ComNif")
                    ' The balance is debit minus credit on the 13 columns; for example ComDeure13
                    ' 1500 and ComHaver13 200 give 1300, shown in the "standard" format with group
                    ' separators and two decimals.
                    node.Text += "     " & Format(oRow("ComDeure13") - oRow("ComHaver13"), "standard")
                    node.ToolTipText = "Saldo: " & Format(oRow("ComDeure13") - oRow("ComHaver13"), "standard")
                    ' The level is chosen only by an exact match between the code's length and one
                    ' of the configured lengths; each case increments its own counter and resets
                    ' every deeper counter to -1, so the next child starts a fresh sibling list
                    ' under the new node.
                    If mis = LaActual.Nivells(0) Then
                        node.BackColor = Color.Gainsboro
                        control(0) += 1
                        For a = 1 To nivellant
                            control(a) = -1
                        Next
                        TreeView1.Nodes.Add(node)
                    ElseIf mis = LaActual.Nivells(1) Then
                        control(1) += 1
                        For a = 2 To nivellant
                            control(a) = -1
                        Next
                        ' The parent is reached by walking the stored indexes from the root. With
                        ' lengths 2, 4 and 7, after "43" became root node 2, "4300" becomes
                        ' Nodes(2).Nodes(0), and "4300001" is then added under Nodes(2).Nodes(0).
                        TreeView1.Nodes(control(0)).Nodes.Add(node)
                    ElseIf mis = LaActual.Nivells(2) Then
                        control(2) += 1
                        For a = 3 To nivellant
                            control(a) = -1
                        Next
                        TreeView1.Nodes(control(0)).Nodes(control(1)).Nodes.Add(node)
                    ElseIf mis = LaActual.Nivells(3) Then
                        control(3) += 1
                        For a = 4 To nivellant
                            control(a) = -1
                        Next
                        TreeView1.Nodes(control(0)).Nodes(control(1)).Nodes(control(2)).Nodes.Add(node)
                    ElseIf mis = LaActual.Nivells(4) Then
                        control(4) += 1
                        TreeView1.Nodes(control(0)).Nodes(control(1)).Nodes(control(2)).Nodes(control(3)).Nodes.Add(node)
                    Else
                        ' A code whose length matches no level cannot be placed. When the user
                        ' accepts, the row is deleted through a writable connection, using a
                        ' parameter for the code.
                        If MsgBox(Replace(t1, "#", node.Text), MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.Yes Then
                            Dim g As New clsGwCompte
                            mConn.Close()
                            mConn = New OleDbConnection(LaActual.CadenaConnexió)
                            mConn.Open()
                            Dim cmd = New OleDbCommand("Delete From Comptes Where ComCodi = ?", mConn)
                            cmd.Parameters.AddWithValue("@ComCodi", codi)
                            Dim reg As Integer = cmd.ExecuteNonQuery
                            mConn.Close()
                            mConn.Dispose()
                            ' After the delete, the fill restarts from scratch and Exit Sub ends
                            ' this pass, so the partly built tree and the old table are thrown
                            ' away. Each accepted deletion adds one nested call.
                            zTreeViewOmplir()
                            Exit Sub
                        End If
                    End If
                Next
            Else
                ' currOmplert(k) and currOcodis(k) hold the code and description of the node most
                ' recently placed at level k, so the ancestors already in the tree are not added
                ' again for later matches.
                Dim currOmplert() As String
                ReDim currOmplert(nivellant)
                Dim currOcodis() As String
                ReDim currOcodis(nivellant)
                Dim patro As String = Nothing
                ' Code search is a prefix match, while description and NIF searches match anywhere
                ' in the text. If no option is checked, mSelect keeps the full query built above
                ' and no parameter is added, so every account is loaded.
                If optC.Checked = True Then
                    mSelect = "Select ComCodi, ComDescripció, ComNif, ComDeure13, ComHaver13 From Comptes  Where ComCodi like ? Order by ComCodi "
                    patro = txtBusca.Text & "%"
                End If
                If optD.Checked = True Then
                    mSelect = "Select ComCodi, ComDescripció, ComNif, ComDeure13, ComHaver13 From Comptes  Where ComDescripció like ? Order by ComCodi "
                    patro = "%" & txtBusca.Text & "%"
                End If
                If optN.Checked = True Then
                    mSelect = "Select ComCodi, ComDescripció, ComNif, ComDeure13, ComHaver13 From Comptes  Where ComNif like ? Order by ComCodi "
                    patro = "%" & txtBusca.Text & "%"
                End If
                ' mConn is still the read-only connection; the adapter opens and closes it.
                Dim mjCom = New OleDbDataAdapter(mSelect, mConn)
                If patro IsNot Nothing Then mjCom.SelectCommand.Parameters.AddWithValue("@Busca", patro)
                Dim oTableComptes As New DataTable
                mjCom.Fill(oTableComptes)

                For Each oRow In oTableComptes.Rows
                    codi = oRow("ComCodi") & ""
                    tmpS = oRow("ComDescripció") & ""
                    ' Only the first match in code order is stored, so pbTriatCompteCodi holds the
                    ' lowest matching code.
                    If pbTriatCompteCodi = "" Then pbTriatCompteCodi = codi
                    mis = Len(codi)
                    node = New System.Windows.Forms.TreeNode
                    node.ForeColor = Color.Black
                    node.Name = codi
                    node.Tag = tmpS
                    node.Text = codi & "    " & tmpS
                    If oRow("ComNif") & "" <> "" Then node.Text += "    " & oRow("ComNif")
                    node.Text += "     " & Format(oRow("ComDeure13") - oRow("ComHaver13"), "standard")
                    node.ToolTipText = "Saldo: " & Format(oRow("ComDeure13") - oRow("ComHaver13"), "standard")
                    ' A top-level match is added directly in black, without the background that
                    ' the full fill gives to top-level nodes.
                    If mis = LaActual.Nivells(0) Then
                        control(0) += 1
                        For a = 1 To nivellant
                            control(a) = -1
                        Next
                        TreeView1.Nodes.Add(node)
                        currOmplert(0) = codi
                        currOcodis(0) = tmpS
                    Else
                        If mis = LaActual.Nivells(1) Then
                            ' When the code's top-level prefix differs from the last one placed,
                            ' that ancestor row is fetched from the full table and added as a gray
                            ' node with no balance. A new top-level prefix also changes every
                            ' deeper prefix, so the checks at deeper levels will add fresh
                            ' intermediate nodes as well.
                            If currOmplert(0) <> Strings.Left(codi, LaActual.Nivells(0)) Then
                                row = FilaAvantpassat(mComTable, Strings.Left(codi, LaActual.Nivells(0)))
                                currOmplert(0) = row("ComCodi") & ""
                                currOcodis(0) = row("ComDescripció") & ""
                                control(0) += 1
                                For a = 1 To nivellant
                                    control(a) = -1
                                Next
                                node_l1 = New System.Windows.Forms.TreeNode
                                node_l1.ForeColor = Color.Gray
                                node_l1.Name = currOmplert(0)
                                node_l1.Tag = currOcodis(0)
                                node_l1.Text = currOmplert(0) & "    " & currOcodis(0)
                                TreeView1.Nodes.Add(node_l1)
                            End If
                            ' This runs after any missing ancestor has been inserted, so
                            ' control(0) already points at the right parent.
                            control(1) += 1
                            For a = 2 To nivellant
                                control(a) = -1
                            Next
                            TreeView1.Nodes(control(0)).Nodes.Add(node)
                            currOmplert(1) = codi
                            currOcodis(1) = tmpS
                        ElseIf mis = LaActual.Nivells(2) Then
                            If currOmplert(0) <> Strings.Left(codi, LaActual.Nivells(0)) Then
                                row = FilaAvantpassat(mComTable, Strings.Left(codi, LaActual.Nivells(0)))
                                currOmplert(0) = row("ComCodi") & ""
                                currOcodis(0) = row("ComDescripció") & ""
                                control(0) += 1
                                For a = 1 To nivellant
                                    control(a) = -1
                                Next
                                node_l1 = New System.Windows.Forms.TreeNode
                                node_l1.ForeColor = Color.Gray
                                node_l1.Name = currOmplert(0)
                                node_l1.Tag = currOcodis(0)
                                node_l1.Text = currOmplert(0) & "    " & currOcodis(0)
                                TreeView1.Nodes.Add(node_l1)
                            End If
                            ' Each level is checked from the top down, so every gray ancestor is
                            ' attached under the node fixed by the check before it. For example,
                            ' with lengths 2, 4 and 7 and only "5700001" matching, gray "57"
                            ' becomes root node 0, gray "5700" becomes its child 0, and the match
                            ' goes under Nodes(0).Nodes(0).
                            If currOmplert(1) <> Strings.Left(codi, LaActual.Nivells(1)) Then
                                row = FilaAvantpassat(mComTable, Strings.Left(codi, LaActual.Nivells(1)))
                                currOmplert(1) = row("ComCodi") & ""
                                currOcodis(1) = row("ComDescripció") & ""
                                control(1) += 1
                                For a = 2 To nivellant
                                    control(a) = -1
                                Next
                                node_l1 = New System.Windows.Forms.TreeNode
                                node_l1.ForeColor = Color.Gray
                                node_l1.Name = currOmplert(1)
                                node_l1.Tag = currOcodis(1)
                                node_l1.Text = currOmplert(1) & "    " & currOcodis(1)
                                TreeView1.Nodes(control(0)).Nodes.Add(node_l1)
                            End If
                            control(2) += 1
                            For a = 3 To nivellant
                                control(a) = -1
                            Next
                            TreeView1.Nodes(control(0)).Nodes(control(1)).Nodes.Add(node)
                            ' Storing the match as the current node at its level means a later
                            ' matching child is attached under this black node instead of a gray
                            ' copy.
                            currOmplert(2) = codi
                            currOcodis(2) = tmpS
                        ElseIf mis = LaActual.Nivells(3) Then
                            If currOmplert(0) <> Strings.Left(codi, LaActual.Nivells(0)) Then
                                row = FilaAvantpassat(mComTable, Strings.Left(codi, LaActual.Nivells(0)))
                                currOmplert(0) = row("ComCodi") & ""
                                currOcodis(0) = row("ComDescripció") & ""
                                control(0) += 1
                                For a = 1 To nivellant
                                    control(a) = -1
                                Next
                                node_l1 = New System.Windows.Forms.TreeNode
                                node_l1.ForeColor = Color.Gray
                                node_l1.Name = currOmplert(0)
                                node_l1.Tag = currOcodis(0)
                                node_l1.Text = currOmplert(0) & "    " & currOcodis(0)
                                TreeView1.Nodes.Add(node_l1)
                            End If
                            If currOmplert(1) <> Strings.Left(codi, LaActual.Nivells(1)) Then
                                row = FilaAvantpassat(mComTable, Strings.Left(codi, LaActual.Nivells(1)))
                                currOmplert(1) = row("ComCodi") & ""
                                currOcodis(1) = row("ComDescripció") & ""
                                control(1) += 1
                                For a = 2 To nivellant
                                    control(a) = -1
                                Next
                                node_l1 = New System.Windows.Forms.TreeNode
                                node_l1.ForeColor = Color.Gray
                                node_l1.Name = currOmplert(1)
                                node_l1.Tag = currOcodis(1)
                                node_l1.Text = currOmplert(1) & "    " & currOcodis(1)
                                TreeView1.Nodes(control(0)).Nodes.Add(node_l1)
                            End If
                            ' The same ancestor check as at the shallower levels, repeated for the
                            ' third prefix; a deep match can add up to three gray nodes before
                            ' itself.
                            If currOmplert(2) <> Strings.Left(codi, LaActual.Nivells(2)) Then
                                row = FilaAvantpassat(mComTable, Strings.Left(codi, LaActual.Nivells(2)))
                                currOmplert(2) = row("ComCodi") & ""
                                currOcodis(2) = row("ComDescripció") & ""
                                control(2) += 1
                                For a = 3 To nivellant
                                    control(a) = -1
                                Next
                                node_l1 = New System.Windows.Forms.TreeNode
                                node_l1.ForeColor = Color.Gray
                                node_l1.Name = currOmplert(2)
                                node_l1.Tag = currOcodis(2)
                                node_l1.Text = currOmplert(2) & "    " & currOcodis(2)
                                TreeView1.Nodes(control(0)).Nodes(control(1)).Nodes.Add(node_l1)
                            End If
                            control(3) += 1
                            For a = 4 To nivellant
                                control(a) = -1
                            Next
                            TreeView1.Nodes(control(0)).Nodes(control(1)).Nodes(control(2)).Nodes.Add(node)
                            currOmplert(3) = codi
                            currOcodis(3) = tmpS
                        ElseIf mis = LaActual.Nivells(4) Then
                            If currOmplert(0) <> Strings.Left(codi, LaActual.Nivells(0)) Then
                                row = FilaAvantpassat(mComTable, Strings.Left(codi, LaActual.Nivells(0)))
                                currOmplert(0) = row("ComCodi") & ""
                                currOcodis(0) = row("ComDescripció") & ""
                                control(0) += 1
                                For a = 1 To nivellant
                                    control(a) = -1
                                Next
                                node_l1 = New System.Windows.Forms.TreeNode
                                node_l1.ForeColor = Color.Gray
                                node_l1.Name = currOmplert(0)
                                node_l1.Tag = currOcodis(0)
                                node_l1.Text = currOmplert(0) & "    " & currOcodis(0)
                                TreeView1.Nodes.Add(node_l1)
                            End If
                            If currOmplert(1) <> Strings.Left(codi, LaActual.Nivells(1)) Then
                                row = FilaAvantpassat(mComTable, Strings.Left(codi, LaActual.Nivells(1)))
                                currOmplert(1) = row("ComCodi") & ""
                                currOcodis(1) = row("ComDescripció") & ""
                                control(1) += 1
                                For a = 2 To nivellant
                                    control(a) = -1
                                Next
                                node_l1 = New System.Windows.Forms.TreeNode
                                node_l1.ForeColor = Color.Gray
                                node_l1.Name = currOmplert(1)
                                node_l1.Tag = currOcodis(1)
                                node_l1.Text = currOmplert(1) & "    " & currOcodis(1)
                                TreeView1.Nodes(control(0)).Nodes.Add(node_l1)
                            End If
                            If currOmplert(2) <> Strings.Left(codi, LaActual.Nivells(2)) Then
                                row = FilaAvantpassat(mComTable, Strings.Left(codi, LaActual.Nivells(2)))
                                currOmplert(2) = row("ComCodi") & ""
                                currOcodis(2) = row("ComDescripció") & ""
                                control(2) += 1
                                For a = 3 To nivellant
                                    control(a) = -1
                                Next
                                node_l1 = New System.Windows.Forms.TreeNode
                                node_l1.ForeColor = Color.Gray
                                node_l1.Name = currOmplert(2)
                                node_l1.Tag = currOcodis(2)
                                node_l1.Text = currOmplert(2) & "    " & currOcodis(2)
                                TreeView1.Nodes(control(0)).Nodes(control(1)).Nodes.Add(node_l1)
                            End If
                            ' At the deepest configured level, all four ancestor prefixes are
                            ' checked in order before the match is attached.
                            If currOmplert(3) <> Strings.Left(codi, LaActual.Nivells(3)) Then
                                row = FilaAvantpassat(mComTable, Strings.Left(codi, LaActual.Nivells(3)))
                                currOmplert(3) = row("ComCodi") & ""
                                currOcodis(3) = row("ComDescripció") & ""
                                control(3) += 1
                                For a = 4 To nivellant
                                    control(a) = -1
                                Next
                                node_l1 = New System.Windows.Forms.TreeNode
                                node_l1.ForeColor = Color.Gray
                                node_l1.Name = currOmplert(3)
                                node_l1.Tag = currOcodis(3)
                                node_l1.Text = currOmplert(3) & "    " & currOcodis(3)
                                TreeView1.Nodes(control(0)).Nodes(control(1)).Nodes(control(2)).Nodes.Add(node_l1)
                            End If
                            control(4) += 1
                            For a = 5 To nivellant
                                control(a) = -1
                            Next
                            TreeView1.Nodes(control(0)).Nodes(control(1)).Nodes(control(2)).Nodes(control(3)).Nodes.Add(node)
                            currOmplert(4) = codi
                            currOcodis(4) = tmpS
                        Else
                            ' Here the message is only shown; no deletion is made, and the row is
                            ' left out of the tree.
                            MsgBox(Replace(t1, "#", node.Text), MsgBoxStyle.Exclamation)
                        End If
                    End If
                Next
            End If

            ' Called only after one of the two branches has finished building the tree; the path
            ' that deletes a row returns earlier and reaches this call through the restarted fill.
            zTreeViewExpand()
        Catch ex As Exception
            ' Any failure, such as a database error or a missing ancestor row, stops the fill and
            ' shows the form name, the method name and the exception text, leaving the nodes built
            ' so far in place.
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
