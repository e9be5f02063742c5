' Lets the user pick one account from a tree built from the Comptes table and hands the choice
' back through the shared pbTriatCompte values. Load restores the window, translates captions,
' sets the search mode and calls zTreeViewOmplir. That method either nests the full list by code
' length or, when the search box has text, shows only the matching accounts with their missing
' ancestors added in gray. zTreeViewSituaSeleccionat then walks the tree down to a code, and
' zAcceptar copies the selected node out and sets the flag that FormClosing checks before clearing
' the shared values. Both tree builders need rows in ComCodi order and take the code length of
' each level from LaActual.Nivells.
Option Explicit On

Imports System.Data.OleDb

''' <summary>
''' Dialog listing only account 2 and accounts whose code starts with 6, 20, 21, 22 or 23, nested by code length
''' into a tree. Accepting writes pbTriatCompteCodi and pbTriatCompteDescripció. Any other way of
''' closing leaves both empty.
''' </summary>
Public Class frmComptesTriaAdj


    ''' <summary>
    ''' Set only by zAcceptar, and only when a node is selected; Load resets it to False and
    ''' FormClosing reads it.
    ''' </summary>
    Private mAcceptat As Boolean
    ''' <summary>
    ''' SQL text built by zTreeViewOmplir; the search branch replaces the full-list query only when
    ''' one of optC, optD or optN is checked.
    ''' </summary>
    Private mSelect As String
    Private mComAdapt As OleDbDataAdapter
    ''' <summary>
    ''' Full unfiltered list with ComCodi as primary key; the search branch passes it to
    ''' FilaAvantpassat to obtain a row for each ancestor prefix that did not match the search.
    ''' </summary>
    Private mComTable As DataTable
    ''' <summary>
    ''' Opened read-only by zTreeViewOmplir and closed in its Finally; the delete path closes it,
    ''' opens a writable connection, and the rebuild that follows opens a new read-only one.
    ''' </summary>
    Private mConn As OleDbConnection
    Private mPGC As String
    Private mPrimeraActivació As Boolean

    ''' <summary>
    ''' Runs on each close path (accept, cancel, Escape or the window frame), so the geometry is
    ''' saved here and the shared result is cleared unless zAcceptar set mAcceptat first.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormSettingsDesar(Name, Left, Top, Width, Height)
        If Not (mAcceptat) Then
            pbTriatCompteCodi = ""
            pbTriatCompteDescripció = ""
        End If
    End Sub


    ''' <summary>
    ''' The order matters: the search mode and text are set before zTreeViewOmplir, so the first
    ''' fill is already filtered when a name filter was passed in, and the node selection comes last
    ''' because it needs the built tree.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim Ctrl As Object
        Dim CtrlGrup As Object

        Try

            '------- perquè l'idioma afecta aquests controls -------
            Me.Text = Trad("Selecciona un Compte{ES}Escoge una Cuenta")
            '-------------------------------------------------------

            Me.Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            ' Position and size are read back under the form's Name, the same key FormClosing
            ' passes to FormSettingsDesar.
            Me.Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Name, 10, 400, pbXmax)
            Me.Height = FormSettingHeight(Name, 10, 550, pbYmax)

            mAcceptat = False

            ' Captions are translated only when the current language isn't CA; a control with an
            ' empty Tag keeps its design text. Ctrl and CtrlGrup are late-bound Objects, so Tag,
            ' Text, Name and Controls are resolved at run time.
            If pbIdiomaActual <> "CA" Then

                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
                For Each Ctrl In Me.Controls
                    If Ctrl.tag <> "" Then Ctrl.text = Trad(Ctrl.tag, Ctrl.text)
                    ' Only containers whose name starts with groupbox, in any case, have their
                    ' children translated, and only one level deep.
                    If LCase(Strings.Left(Ctrl.name, 8)) = "groupbox" Then
                        For Each CtrlGrup In Ctrl.Controls
                            If CtrlGrup.tag <> "" Then CtrlGrup.text = Trad(CtrlGrup.tag, CtrlGrup.text)
                        Next
                    End If
                Next

            End If


            ' A name filter passed in by the caller switches to description search and prefills
            ' the box, so zTreeViewOmplir takes its search branch.
            If pbTriatCompteFiltreNom <> "" Then
                optD.Checked = True
                txtBusca.Text = pbTriatCompteFiltreNom
            Else
                optC.Checked = True
            End If

            zTreeViewOmplir()

            ' zTreeViewOmplir has already reset pbTriatCompteCodi. After a full fill it is empty,
            ' so the first root is selected. After a search it holds the first matching code,
            ' which zTreeViewSituaSeleccionat then locates in the tree.
            If TreeView1.Nodes.Count > 0 Then
                If pbTriatCompteCodi = "" Then
                    TreeView1.SelectedNode = TreeView1.Nodes(0)
                Else
                    zTreeViewSituaSeleccionat()
                End If
            End If

        Catch ex As Exception
            ' Any failure during setup is only reported; the form still opens with whatever part
            ' of the tree was built.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    Private Sub btnRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        zTreeViewOmplir()

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)


    End Sub

    ''' <summary>
    ''' A double-click accepts the selected node the same way as the Accept button.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick

        btnAcceptar_Click(sender, e)

    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click

        zAcceptar()

    End Sub

    ''' <summary>
    ''' Enter accepts and Escape closes without accepting; setting Handled stops the TreeView from
    ''' also processing the key.
    ''' </summary>
    Private Sub TreeView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Select Case e.KeyChar
            Case Chr(13)
                e.Handled = True
                zAcceptar()
            Case Chr(27)
                e.Handled = True
                Me.Close()
        End Select



    End Sub

    ''' <summary>
    ''' KeyPress fires before the typed character reaches Text, so an empty box means this is the
    ''' first character: a digit switches to code search and anything else to description search.
    ''' Enter first rebuilds the tree with the current text and mode. On an empty box, Enter then
    ''' counts as a non-digit and selects description search.
    ''' </summary>
    Private Sub txtBusca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If Asc(e.KeyChar) = 13 Then zTreeViewOmplir()
        If txtBusca.Text = "" Then
            If e.KeyChar >= "0" And e.KeyChar <= "9" Then
                optC.Checked = True
            Else
                optD.Checked = True
            End If
        End If

    End Sub


    ''' <summary>
    ''' Rebuilds the whole tree from the database. With an empty search box, every row of the full
    ''' query is nested under its parent by code length. Otherwise only rows matching the box in the
    ''' mode of optC, optD or optN are shown, each with its ancestors added in gray. Both paths
    ''' track, per level, the index of the last node added, so a new node can be reached by indexing
    ''' down from the roots; this only works because rows come ordered by ComCodi.
    ''' </summary>
    Private Sub zTreeViewOmplir()

        Try

            Dim mKey As DataColumn()
            Dim mMsg As String
            Dim mMsg1 As String

            Dim mCodi As String
            Dim mDesc As String
            Dim mCodiAnt As String
            Dim mNivell As Byte
            Dim mNivellAnt As Integer

            Dim mRow As DataRow
            Dim mNod As TreeNode
            Dim mNodAnt As TreeNode
            Dim mNods() As String
            Dim mDescs() As String
            Dim mNumNivell() As Integer
            Dim mNivellQuants As Byte
            Dim mN As Byte

            TreeView1.Nodes.Clear()

            ' String ordering of ComCodi puts each account right after its ancestors and before
            ' the next branch, for example 2, 20, 200, 21; both tree builders rely on this.
            mSelect = "SELECT Comptes.*, DadesFiscals.* FROM Comptes " _
             & "LEFT JOIN DadesFiscals ON Comptes.ComNif = DadesFiscals.DadFisNif " _
             & "WHERE(((Left([ComCodi], 1)) ='6') Or ([ComCodi]='2') Or ((Left([ComCodi],2))='20') Or ((Left([ComCodi],2))='21') Or ((Left([ComCodi], 2)) ='22') Or ((Left([ComCodi],2))='23')) " _
             & "Order by ComCodi"

            ' Opened with the read-only connection string; only the delete path below opens a
            ' writable one.
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()
            mComAdapt = New OleDbDataAdapter(mSelect, mConn)
            mComTable = New DataTable
            mComAdapt.Fill(mComTable)
            ReDim mKey(0)
            mKey(0) = mComTable.Columns("ComCodi")
            ' The ComCodi key gives mComTable lookups by code, and the search branch hands this
            ' table with a code prefix to FilaAvantpassat.
            mComTable.PrimaryKey = mKey
            ' The # in each message is later replaced by the account's text; each text carries the
            ' Catalan and Spanish versions separated by {ES} for Trad.
            mMsg = "Error " + fCR(1) + Trad("El compte #    té un nombre de dígits incorrecte.{ES}La cuenta #    tiene un número de dígitos incorrecto.") _
                + fCR(2) + Trad("Voleu eliminar-la ?{ES}Desea eliminarla ?")
            mMsg1 = "Error " + fCR(1) + Trad("Al compte #    li manca el compte de nivell superior.{ES}A la cuenta #    le falta la cuenta de nivel superior.")

            ' Highest level index; mNumNivell, mNods and mDescs are sized to it, and the builders
            ' compare code lengths against Nivells(0) to Nivells(4).
            mNivellQuants = CByte(LaActual.NivellsQuants - 1)
            ReDim mNumNivell(mNivellQuants)

            mNod = New TreeNode
            mNodAnt = New TreeNode
            ' mNumNivell(k) is the position, among its siblings, of the last node added at level
            ' k, with -1 meaning none yet. Adding at level k increments it and resets every deeper
            ' level to -1, so the next deeper node starts at 0.
            For mN = 0 To mNivellQuants
                mNumNivell(mN) = -1
            Next

            mCodi = ""
            mDesc = ""
            mCodiAnt = ""
            mNivellAnt = -1

            ' Cleared on every fill; the search branch sets it to the first matching code, which
            ' Load uses to place the selection.
            pbTriatCompteCodi = ""

            If txtBusca.Text = "" Then

                For Each mRow In mComTable.Rows

                    mCodi = CStr(mRow.Item("ComCodi") & "")
                    mDesc = CStr(mRow.Item("ComDescripció") & "")
                    mNivell = CByte(Len(mCodi))
                    ' Only a code longer than the last accepted one is checked: it must extend
                    ' that code and sit exactly one level deeper according to
                    ' LaActual.QuinNivellÉs. A failing row is reported and skipped without
                    ' updating mCodiAnt, so the next row is still compared with the last accepted
                    ' code. Shorter or equal-length codes, which start a new branch, pass
                    ' unchecked.
                    If mNivell > Len(mCodiAnt) And mCodiAnt <> "" Then
                        If Strings.Left(mCodi, Len(mCodiAnt)) <> mCodiAnt Or Not (LaActual.QuinNivellÉs(mCodi) = LaActual.QuinNivellÉs(mCodiAnt) + 1) Then
                            MsgBox(Replace(mMsg1, "#", mCodi & "   " & mDesc), vbExclamation)
                            Continue For
                        End If
                    End If
                    mCodiAnt = mCodi

                    ' Name holds the code for Nodes.Find and for zAcceptar, Tag holds the bare
                    ' description, and Text shows the code, the description, the NIF when present
                    ' and the balance.
                    mNod = New TreeNode
                    mNod.Name = mCodi
                    mNod.Tag = mDesc
                    mNod.Text = mCodi & "    " & mDesc
                    If mRow.Item("ComNif") & "" <> "" Then mNod.Text += "    " & mRow.Item("ComNif")


                    ' The balance is ComDeure13 minus ComHaver13 in the Standard named format,
                    ' with thousands separators and two decimals; for example, 1500 and 250.5 give
                    ' 1,249.50 in an English locale.
                    mNod.Text += "     " + Format(mRow.Item("ComDeure13") - mRow.Item("ComHaver13"), "standard")
                    mNod.ToolTipText = "Saldo: " + Format(mRow.Item("ComDeure13") - mRow.Item("ComHaver13"), "standard")

                    ' Worked example with level lengths 1, 2 and 3: rows 2, 20, 200, 21 give
                    ' mNumNivell (0,-1,-1), then (0,0,-1), then (0,0,0), then (0,1,-1). So 21
                    ' becomes the second child of root 0 and 200 stays under 20. Level-0 nodes are
                    ' shaded Gainsboro in the full list only.
                    If mNivell = LaActual.Nivells(0) Then
                        mNod.BackColor = Color.Gainsboro
                        mNumNivell(0) += 1
                        For mN = 1 To mNivellQuants
                            mNumNivell(mN) = -1
                        Next
                        TreeView1.Nodes.Add(mNod)
                    ElseIf mNivell = LaActual.Nivells(1) Then
                        mNumNivell(1) += 1
                        For mN = 2 To mNivellQuants
                            mNumNivell(mN) = -1
                        Next
                        TreeView1.Nodes(mNumNivell(0)).Nodes.Add(mNod)
                    ElseIf mNivell = LaActual.Nivells(2) Then
                        mNumNivell(2) += 1
                        For mN = 3 To mNivellQuants
                            mNumNivell(mN) = -1
                        Next
                        TreeView1.Nodes(mNumNivell(0)).Nodes(mNumNivell(1)).Nodes.Add(mNod)
                    ElseIf mNivell = LaActual.Nivells(3) Then
                        mNumNivell(3) += 1
                        For mN = 4 To mNivellQuants
                            mNumNivell(mN) = -1
                        Next
                        TreeView1.Nodes(mNumNivell(0)).Nodes(mNumNivell(1)).Nodes(mNumNivell(2)).Nodes.Add(mNod)
                    ElseIf mNivell = LaActual.Nivells(4) Then
                        mNumNivell(4) += 1
                        ' Level 4 is the deepest case, so there are no deeper counters to reset.
                        TreeView1.Nodes(mNumNivell(0)).Nodes(mNumNivell(1)).Nodes(mNumNivell(2)).Nodes(mNumNivell(3)).Nodes.Add(mNod)
                    Else
                        ' A code whose length matches no level can be deleted after confirmation;
                        ' answering No just leaves it out of the tree.
                        If MsgBox(Replace(mMsg, "#", mNod.Text), vbYesNo + vbCritical) = vbYes Then
                            Dim ClCompte As New clsGwCompte

                            ' The read-only connection is closed and a writable one opened for the
                            ' delete. OleDb parameters are positional, so the value fills the
                            ' single ? whatever its name.
                            mConn.Close()
                            mConn = New OleDbConnection(LaActual.CadenaConnexió)
                            mConn.Open()

                            Dim cmd As New OleDbCommand("Delete From Comptes Where ComCodi = ?", mConn)
                            cmd.Parameters.AddWithValue("@ComCodi", mCodi)
                            Dim rowsAffected As Integer = cmd.ExecuteNonQuery()

                            mConn.Close()
                            mConn.Dispose()

                            ' After the delete, a recursive call rebuilds the tree from scratch.
                            ' Exit For stops this loop because the tree it was filling has been
                            ' cleared and replaced. The recursive call leaves its own read-only
                            ' connection in mConn, which the Finally below closes once more;
                            ' closing an already closed connection is allowed.
                            zTreeViewOmplir()
                            Exit For

                        End If
                    End If
                Next mRow
            Else

                ' mNods(k) and mDescs(k) keep the code and description of the last node placed at
                ' level k, matched or gray. A row therefore needs a gray ancestor only when its
                ' prefix of length Nivells(k) differs from mNods(k).
                ReDim mNods(mNivellQuants)
                ReDim mDescs(mNivellQuants)

                Dim mFiltre As String = ""
                ' Code search matches by prefix, while description and NIF search match anywhere
                ' in the field. These queries read ComNif from Comptes without the DadesFiscals
                ' join, and their code filter lists the 6, 20, 21, 22 and 23 prefixes only.
                If optC.Checked Then
                    mSelect = "Select ComCodi, ComDescripció, ComNif, ComDeure13, ComHaver13 From Comptes " _
                    & " Where ComCodi like ? AND " _
                    & "(((Left([ComCodi], 1)) ='6') Or ((Left([ComCodi],2))='20') Or ((Left([ComCodi],2))='21') Or ((Left([ComCodi], 2)) ='22') Or ((Left([ComCodi],2))='23'))  Order by ComCodi "
                    mFiltre = txtBusca.Text & "%"
                End If
                If optD.Checked Then
                    mSelect = "Select ComCodi, ComDescripció, ComNif, ComDeure13, ComHaver13 From Comptes " _
                    & " Where ComDescripció like ? AND " _
                    & "(((Left([ComCodi], 1)) ='6') Or ((Left([ComCodi],2))='20') Or ((Left([ComCodi],2))='21') Or ((Left([ComCodi], 2)) ='22') Or ((Left([ComCodi],2))='23'))  Order by ComCodi "
                    mFiltre = "%" & txtBusca.Text & "%"
                End If
                If optN.Checked Then
                    mSelect = "Select ComCodi, ComDescripció, ComNif, ComDeure13, ComHaver13 From Comptes " _
                    & " Where ComNif like ? AND " _
                    & "(((Left([ComCodi], 1)) ='6') Or ((Left([ComCodi],2))='20') Or ((Left([ComCodi],2))='21') Or ((Left([ComCodi], 2)) ='22') Or ((Left([ComCodi],2))='23'))  Order by ComCodi "
                    mFiltre = "%" & txtBusca.Text & "%"
                End If

                ' mFiltre stays empty only when none of the three options is checked. mSelect is
                ' then still the full query from above, which has no placeholder, so no parameter
                ' is added. The adapter reuses the open read-only mConn.
                Dim ccompteAdap As New OleDbDataAdapter(mSelect, mConn)
                If mFiltre <> "" Then ccompteAdap.SelectCommand.Parameters.AddWithValue("@Busca", mFiltre)
                Dim ccompteTable As New DataTable
                Dim mRow1 As DataRow

                ccompteAdap.Fill(ccompteTable)

                For Each mRow1 In ccompteTable.Rows

                    mCodi = CStr(mRow1.Item("ComCodi") & "")
                    mDesc = CStr(mRow1.Item("ComDescripció") & "")
                    ' The first match in code order becomes pbTriatCompteCodi so Load can select
                    ' it.
                    If pbTriatCompteCodi = "" Then pbTriatCompteCodi = mCodi
                    mNivell = CByte(Len(mCodi))
                    mNod = New TreeNode
                    ' Matches are black, while ancestors added only for context are gray.
                    mNod.ForeColor = Color.Black
                    mNod.Name = mCodi
                    mNod.Tag = mDesc
                    mNod.Text = mCodi & "    " & mDesc
                    If mRow1.Item("ComNif") & "" <> "" Then mNod.Text += "    " & mRow1.Item("ComNif")


                    mNod.Text += "     " + Format(mRow1.Item("ComDeure13") - mRow1.Item("ComHaver13"), "standard")
                    mNod.ToolTipText = "Saldo: " + Format(mRow1.Item("ComDeure13") - mRow1.Item("ComHaver13"), "standard")


                    If mNivell = LaActual.Nivells(0) Then
                        mNumNivell(0) += 1
                        For mN = 1 To mNivellQuants
                            mNumNivell(mN) = -1
                        Next
                        TreeView1.Nodes.Add(mNod)
                        ' The code is compared below with the string prefix of later codes.
                        mNods(0) = mCodi
                        mDescs(0) = mDesc

                    ElseIf mNivell = LaActual.Nivells(1) Then
                        ' Because of the ComCodi order, a root that matched was already stored
                        ' here, so no gray duplicate is added. An ancestor absent from mComTable
                        ' is shown by its code alone.
                        If mNods(0) <> Strings.Left(mCodi, LaActual.Nivells(0)) Then
                            mRow = FilaAvantpassat(mComTable, Strings.Left(mCodi, LaActual.Nivells(0)))
                            mNods(0) = CStr(mRow.Item("ComCodi") & "")
                            mDescs(0) = CStr(mRow.Item("ComDescripció") & "")
                            ' Adding a gray root also resets the deeper counters, so the match
                            ' below becomes the first child of that new root.
                            mNumNivell(0) += 1
                            For mN = 1 To mNivellQuants
                                mNumNivell(mN) = -1
                            Next
                            mNodAnt = New TreeNode
                            mNodAnt.ForeColor = Color.Gray
                            mNodAnt.Name = CStr(mNods(0))
                            mNodAnt.Tag = mDescs(0)
                            mNodAnt.Text = CStr(mNods(0)) & "    " & mDescs(0)
                            TreeView1.Nodes.Add(mNodAnt)
                        End If
                        mNumNivell(1) += 1
                        For mN = 2 To mNivellQuants
                            mNumNivell(mN) = -1
                        Next
                        TreeView1.Nodes(mNumNivell(0)).Nodes.Add(mNod)
                        mNods(1) = mCodi
                        mDescs(1) = mDesc

                    ElseIf mNivell = LaActual.Nivells(2) Then
                        ' Each deeper case repeats the same check for every level above it, top
                        ' down, so each gray ancestor is added under the one created just before
                        ' it.
                        If mNods(0) <> Strings.Left(mCodi, LaActual.Nivells(0)) Then
                            mRow = FilaAvantpassat(mComTable, Strings.Left(mCodi, LaActual.Nivells(0)))
                            mNods(0) = CStr(mRow.Item("ComCodi") & "")
                            mDescs(0) = CStr(mRow.Item("ComDescripció") & "")
                            mNumNivell(0) += 1
                            For mN = 1 To mNivellQuants
                                mNumNivell(mN) = -1
                            Next
                            mNodAnt = New TreeNode
                            mNodAnt.ForeColor = Color.Gray
                            mNodAnt.Name = CStr(mNods(0))
                            mNodAnt.Tag = mDescs(0)
                            mNodAnt.Text = CStr(mNods(0)) & "    " & mDescs(0)
                            TreeView1.Nodes.Add(mNodAnt)
                        End If
                        ' Example with lengths 1, 2 and 3, where a search matches only 600 and
                        ' 611. Row 600 adds gray 6 and 60, then 600 itself. For 611, mNods(0)
                        ' already equals 6 but mNods(1) is 60, so only a gray 61 is added before
                        ' it.
                        If mNods(1) <> Strings.Left(mCodi, LaActual.Nivells(1)) Then
                            mRow = FilaAvantpassat(mComTable, Strings.Left(mCodi, LaActual.Nivells(1)))
                            mNods(1) = CStr(mRow.Item("ComCodi") & "")
                            mDescs(1) = CStr(mRow.Item("ComDescripció") & "")
                            mNumNivell(1) += 1
                            For mN = 2 To mNivellQuants
                                mNumNivell(mN) = -1
                            Next
                            mNodAnt = New TreeNode
                            mNodAnt.ForeColor = Color.Gray
                            mNodAnt.Name = CStr(mNods(1))
                            mNodAnt.Tag = mDescs(1)
                            mNodAnt.Text = CStr(mNods(1)) & "    " & mDescs(1)
                            TreeView1.Nodes(mNumNivell(0)).Nodes.Add(mNodAnt)
                        End If
                        mNumNivell(2) += 1
                        For mN = 3 To mNivellQuants
                            mNumNivell(mN) = -1
                        Next
                        TreeView1.Nodes(mNumNivell(0)).Nodes(mNumNivell(1)).Nodes.Add(mNod)
                        mNods(2) = mCodi
                        mDescs(2) = mDesc

                    ElseIf mNivell = LaActual.Nivells(3) Then
                        If mNods(0) <> Strings.Left(mCodi, LaActual.Nivells(0)) Then
                            mRow = FilaAvantpassat(mComTable, Strings.Left(mCodi, LaActual.Nivells(0)))
                            mNods(0) = CStr(mRow.Item("ComCodi") & "")
                            mDescs(0) = CStr(mRow.Item("ComDescripció") & "")
                            mNumNivell(0) += 1
                            For mN = 1 To mNivellQuants
                                mNumNivell(mN) = -1
                            Next
                            mNodAnt = New TreeNode
                            mNodAnt.ForeColor = Color.Gray
                            mNodAnt.Name = CStr(mNods(0))
                            mNodAnt.Tag = mDescs(0)
                            mNodAnt.Text = CStr(mNods(0)) & "    " & mDescs(0)
                            TreeView1.Nodes.Add(mNodAnt)
                        End If
                        If mNods(1) <> Strings.Left(mCodi, LaActual.Nivells(1)) Then
                            mRow = FilaAvantpassat(mComTable, Strings.Left(mCodi, LaActual.Nivells(1)))
                            mNods(1) = CStr(mRow.Item("ComCodi") & "")
                            mDescs(1) = CStr(mRow.Item("ComDescripció") & "")
                            mNumNivell(1) += 1
                            For mN = 2 To mNivellQuants
                                mNumNivell(mN) = -1
                            Next
                            mNodAnt = New TreeNode
                            mNodAnt.ForeColor = Color.Gray
                            mNodAnt.Name = CStr(mNods(1))
                            mNodAnt.Tag = mDescs(1)
                            mNodAnt.Text = CStr(mNods(1)) & "    " & mDescs(1)
                            TreeView1.Nodes(mNumNivell(0)).Nodes.Add(mNodAnt)
                        End If
                        If mNods(2) <> Strings.Left(mCodi, LaActual.Nivells(2)) Then
                            mRow = FilaAvantpassat(mComTable, Strings.Left(mCodi, LaActual.Nivells(2)))
                            mNods(2) = CStr(mRow.Item("ComCodi") & "")
                            mDescs(2) = CStr(mRow.Item("ComDescripció") & "")
                            mNumNivell(2) += 1
                            For mN = 3 To mNivellQuants
                                mNumNivell(mN) = -1
                            Next
                            mNodAnt = New TreeNode
                            mNodAnt.ForeColor = Color.Gray
                            mNodAnt.Name = CStr(mNods(2))
                            mNodAnt.Tag = mDescs(2)
                            mNodAnt.Text = CStr(mNods(2)) & "    " & mDescs(2)
                            TreeView1.Nodes(mNumNivell(0)).Nodes(mNumNivell(1)).Nodes.Add(mNodAnt)
                        End If
                        mNumNivell(3) += 1
                        For mN = 4 To mNivellQuants
                            mNumNivell(mN) = -1
                        Next
                        TreeView1.Nodes(mNumNivell(0)).Nodes(mNumNivell(1)).Nodes(mNumNivell(2)).Nodes.Add(mNod)
                        mNods(3) = mCodi
                        mDescs(3) = mDesc

                    ElseIf mNivell = LaActual.Nivells(4) Then
                        If mNods(0) <> Strings.Left(mCodi, LaActual.Nivells(0)) Then
                            mRow = FilaAvantpassat(mComTable, Strings.Left(mCodi, LaActual.Nivells(0)))
                            mNods(0) = CStr(mRow.Item("ComCodi") & "")
                            mDescs(0) = CStr(mRow.Item("ComDescripció") & "")
                            mNumNivell(0) += 1
                            For mN = 1 To mNivellQuants
                                mNumNivell(mN) = -1
                            Next
                            mNodAnt = New TreeNode
                            mNodAnt.ForeColor = Color.Gray
                            mNodAnt.Name = CStr(mNods(0))
                            mNodAnt.Tag = mDescs(0)
                            mNodAnt.Text = CStr(mNods(0)) & "    " & mDescs(0)
                            TreeView1.Nodes.Add(mNodAnt)
                        End If
                        If mNods(1) <> Strings.Left(mCodi, LaActual.Nivells(1)) Then
                            mRow = FilaAvantpassat(mComTable, Strings.Left(mCodi, LaActual.Nivells(1)))
                            mNods(1) = CStr(mRow.Item("ComCodi") & "")
                            mDescs(1) = CStr(mRow.Item("ComDescripció") & "")
                            mNumNivell(1) += 1
                            For mN = 2 To mNivellQuants
                                mNumNivell(mN) = -1
                            Next
                            mNodAnt = New TreeNode
                            mNodAnt.ForeColor = Color.Gray
                            mNodAnt.Name = CStr(mNods(1))
                            mNodAnt.Tag = mDescs(1)
                            mNodAnt.Text = CStr(mNods(1)) & "    " & mDescs(1)
                            TreeView1.Nodes(mNumNivell(0)).Nodes.Add(mNodAnt)
                        End If
                        If mNods(2) <> Strings.Left(mCodi, LaActual.Nivells(2)) Then
                            mRow = FilaAvantpassat(mComTable, Strings.Left(mCodi, LaActual.Nivells(2)))
                            mNods(2) = CStr(mRow.Item("ComCodi") & "")
                            mDescs(2) = CStr(mRow.Item("ComDescripció") & "")
                            mNumNivell(2) += 1
                            For mN = 3 To mNivellQuants
                                mNumNivell(mN) = -1
                            Next
                            mNodAnt = New TreeNode
                            mNodAnt.ForeColor = Color.Gray
                            mNodAnt.Name = CStr(mNods(2))
                            mNodAnt.Tag = mDescs(2)
                            mNodAnt.Text = CStr(mNods(2)) & "    " & mDescs(2)
                            TreeView1.Nodes(mNumNivell(0)).Nodes(mNumNivell(1)).Nodes.Add(mNodAnt)
                        End If
                        If mNods(3) <> Strings.Left(mCodi, LaActual.Nivells(3)) Then
                            mRow = FilaAvantpassat(mComTable, Strings.Left(mCodi, LaActual.Nivells(3)))
                            mNods(3) = CStr(mRow.Item("ComCodi") & "")
                            mDescs(3) = CStr(mRow.Item("ComDescripció") & "")
                            mNumNivell(3) += 1
                            For mN = 4 To mNivellQuants
                                mNumNivell(mN) = -1
                            Next
                            mNodAnt = New TreeNode
                            mNodAnt.ForeColor = Color.Gray
                            mNodAnt.Name = CStr(mNods(3))
                            mNodAnt.Tag = mDescs(3)
                            mNodAnt.Text = CStr(mNods(3)) & "    " & mDescs(3)
                            TreeView1.Nodes(mNumNivell(0)).Nodes(mNumNivell(1)).Nodes(mNumNivell(2)).Nodes.Add(mNodAnt)
                        End If
                        mNumNivell(4) += 1
                        For mN = 5 To mNivellQuants
                            mNumNivell(mN) = -1
                        Next
                        TreeView1.Nodes(mNumNivell(0)).Nodes(mNumNivell(1)).Nodes(mNumNivell(2)).Nodes(mNumNivell(3)).Nodes.Add(mNod)
                        mNods(4) = mCodi
                        mDescs(4) = mDesc

                    Else
                        ' In search results, a code of unknown length is only reported: it is not
                        ' offered for deletion and not added.
                        MsgBox(Replace(mMsg, "#", mNod.Text), vbExclamation)
                    End If

                Next mRow1
            End If

        Catch ex As Exception
            ' Errors are reported with the form and method name; the Finally still closes
            ' whichever connection mConn holds at that point.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        Finally
            If mConn IsNot Nothing Then mConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Selects the node for pbTriatCompteCodi by taking its prefix for each level length and
    ''' finding that key among the children of the node found one level up. It stops at the first
    ''' level without a match, leaving the nearest ancestor found selected. For example, with
    ''' lengths 1, 2, 3 and 4, code 6000 is looked up as 6, 60, 600 and 6000.
    ''' </summary>
    Private Sub zTreeViewSituaSeleccionat()

        Try
            Dim mNodes As TreeNode()
            Dim mIndex As String
            Dim mNodes1 As TreeNode()
            Dim mNodes2 As TreeNode()
            Dim mNodes3 As TreeNode()
            Dim mNodes4 As TreeNode()

            ' Focus moves to the tree so the selection can be changed from the keyboard right
            ' away.
            TreeView1.Focus()
            mIndex = Strings.Left(pbTriatCompteCodi, LaActual.Nivells(0))
            ' Find matches on node Name, which both builders set to the code, and with False it
            ' searches only the given collection, not its descendants; hence each level searches
            ' the children of the previous match.
            mNodes = TreeView1.Nodes.Find(mIndex, False)
            If mNodes.Count > 0 Then
                TreeView1.SelectedNode = mNodes(0)
                ' A deeper level is searched only while the code is longer than the current level,
                ' so a root code stops after the first step.
                If Len(pbTriatCompteCodi) > LaActual.Nivells(0) Then
                    mIndex = Strings.Left(pbTriatCompteCodi, LaActual.Nivells(1))
                    mNodes1 = mNodes(0).Nodes.Find(mIndex, False)
                    If mNodes1.Count > 0 Then
                        TreeView1.SelectedNode = mNodes1(0)
                        If Len(pbTriatCompteCodi) > LaActual.Nivells(1) Then
                            mIndex = Strings.Left(pbTriatCompteCodi, LaActual.Nivells(2))
                            mNodes2 = mNodes1(0).Nodes.Find(mIndex, False)
                            If mNodes2.Count > 0 Then
                                TreeView1.SelectedNode = mNodes2(0)
                                If Len(pbTriatCompteCodi) > LaActual.Nivells(2) Then
                                    mIndex = Strings.Left(pbTriatCompteCodi, LaActual.Nivells(3))
                                    mNodes3 = mNodes2(0).Nodes.Find(mIndex, False)
                                    If mNodes3.Count > 0 Then
                                        TreeView1.SelectedNode = mNodes3(0)
                                        If Len(pbTriatCompteCodi) > LaActual.Nivells(3) Then
                                            mIndex = Strings.Left(pbTriatCompteCodi, LaActual.Nivells(4))
                                            mNodes4 = mNodes3(0).Nodes.Find(mIndex, False)
                                            If mNodes4.Count > 0 Then TreeView1.SelectedNode = mNodes4(0)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If


        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & pbTriatCompteCodi & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected node's Name and Tag, which gray ancestor nodes carry as well, then
    ''' closes. FormClosing keeps these values only because mAcceptat is set first.
    ''' </summary>
    Private Sub zAcceptar()

        Dim mNode As New TreeNode

        mNode = TreeView1.SelectedNode
        If Not IsNothing(mNode) Then
            pbTriatCompteCodi = mNode.Name
            pbTriatCompteDescripció = CStr(mNode.Tag)
            mAcceptat = True
        Else
            pbTriatCompteCodi = ""
            pbTriatCompteDescripció = ""
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Leaves mAcceptat False, so FormClosing does the clearing.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree with the current search text and mode. Unlike Load, it doesn't reselect a
    ''' node afterwards, and the rebuild overwrites pbTriatCompteCodi as every fill does.
    ''' </summary>
    Private Sub btnRefrescar_Click_1(sender As Object, e As EventArgs) Handles btnRefrescar.Click
        zTreeViewOmplir()

    End Sub
End Class
