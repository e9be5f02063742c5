Imports System.Data.OleDb
Partial Public Class frmComptes
    Inherits System.Windows.Forms.Form

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        zEliminar()
    End Sub

    Private Sub btnImprimirExtracte_Click(sender As Object, e As EventArgs) Handles btnImprimirExtracte.Click
        Try
            ' If no tree node is selected, SelectedNode is Nothing, so reading Name throws and the
            ' Catch below shows the error in a message box.
            Dim xCompte As String = TreeView1.SelectedNode.Name
            ' When the individual-extract menu entry is checked, the already-open default instance
            ' of the extract form gets the focus and its account box is set. Otherwise a new
            ' instance gets the account through mCompte, is shown modally, and is disposed once it
            ' closes.
            If pbfrmMenúGeneral.mnuLlistatsExtractesDeCompteExtracteIndividual.Checked Then
                frmExtracteFitxa.Focus()
                frmExtracteFitxa.txtCompte.Text = xCompte
            Else
                Dim _FitxaExtractes = New frmExtracteFitxa
                _FitxaExtractes.mCompte = xCompte
                _FitxaExtractes.ShowDialog()
                _FitxaExtractes.Dispose()
            End If
        Catch ex As Exception
            ' Restores the normal cursor before the message box, so an error does not leave a busy
            ' cursor showing.
            Cursor = Cursors.Default
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        zModificar()
    End Sub

    Private Sub btnNou_Click(sender As Object, e As EventArgs) Handles btnNou.Click
        zNou()
    End Sub

    Private Sub btnRefrescar_Click(sender As Object, e As EventArgs) Handles btnRefrescar.Click
        filtrarGridAndTree()
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Saves the form geometry first, then closes and disposes the shared connection mConn.
            ' If Close throws, the main-menu check mark below is not cleared.
            FormSettingsDesar(Name, Left, Top, Width, Height)
            mConn.Close()
            mConn.Dispose()
            pbfrmMenúGeneral.mnuArxiusPlaDeComptes.Checked = False
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ggg As String

        Try
            ' Set here and cleared in Me_Shown.
            mPrimeraActivació = True

            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            ' Math.Min caps the saved width and height at the size of the pbfrmlogo form.
            Width = Math.Min(FormSettingWidth(Name, Size.Width, MinimumSize.Width, pbXmax), pbfrmlogo.Width)
            Height = Math.Min(FormSettingHeight(Name, Size.Height, MinimumSize.Height, pbYmax), pbfrmlogo.Height)

            ' Each caption is translated with Trad, using the control's Tag as the key and its
            ' current text as the fallback. Menus are walked three levels deep.
            Text = Trad(Tag, Text, False)
            For Each mnu As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(mnu.Tag) Then mnu.Text = Trad(mnu.Tag, mnu.Text, True)
                If mnu.HasDropDownItems Then
                    For Each mnu0 In mnu.DropDownItems
                        If Not IsNothing(mnu0.Tag) Then mnu0.Text = Trad(mnu0.Tag, mnu0.Text, True)
                        ' Second-level entries whose name starts with the 18-character prefix
                        ' "ToolStripSeparator" are not searched for sub-items.
                        If Not Strings.Left(mnu0.Name, 18) = "ToolStripSeparator" Then
                            If mnu0.HasDropDownItems Then
                                For Each mnu1 As ToolStripMenuItem In mnu0.DropDownItems
                                    If Not IsNothing(mnu1.Tag) Then mnu1.Text = Trad(mnu1.Tag, mnu1.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            ToolTip1.SetToolTip(btnNou, Trad(4, "Nou"))
            ToolTip1.SetToolTip(btnModificar, Trad(5, "Modificar"))
            ToolTip1.SetToolTip(btnEliminar, Trad(6, "Eliminar"))
            ' Controls with a non-empty Tag are translated. For containers whose name starts with
            ' "grp" in any case, their direct children are translated as well.
            For Each Ctrl In SplitContainer1.Panel1.Controls
                If Ctrl.tag <> "" Then Ctrl.text = Trad(Ctrl.tag, Ctrl.text)
                If LCase(Strings.Left(Ctrl.name, 3)) = "grp" Then
                    For Each Ctrl1 In Ctrl.Controls
                        If Ctrl1.tag <> "" Then Ctrl1.text = Trad(Ctrl1.tag, Ctrl1.text)
                    Next
                End If
            Next
            For Each Ctrl In SplitContainer1.Panel2.Controls
                If Ctrl.tag <> "" Then Ctrl.text = Trad(Ctrl.tag, Ctrl.text)
                If LCase(Strings.Left(Ctrl.name, 3)) = "grp" Then
                    For Each Ctrl1 In Ctrl.Controls
                        If Ctrl1.tag <> "" Then Ctrl1.text = Trad(Ctrl1.tag, Ctrl1.text)
                    Next
                End If
            Next
            ' The two radio buttons stay hidden, but their Checked state still chooses the grid or
            ' the tree view further down.
            rbGrid.Visible = False
            rbTree.Visible = False

            With LaActual
                ' An empty PGC is treated as "2008".
                mPGC = IIf(.PGC = "", "2008", .PGC)     '2008 com a PGC per defecte
                chkCostos.Visible = LaActual.OpcióCostos
                ' The menu entry for adding 2-digit PGC accounts is shown only when there are
                ' fewer than 5 levels and none of them is 2 digits long.
                mnuAfegirComptes2DígitsPGC.Visible = .NivellsQuants < 5 And Array.IndexOf(.Nivells, 2) < 0
                ' Each level option shows its length followed by that many x's; for example,
                ' Nivells(0)=3 gives "3 xxx". All five options start hidden.
                opt0.Text = .Nivells(0) & " " & StrDup(.Nivells(0), "x")
                opt0.Visible = False
                opt1.Text = .Nivells(1) & " " & StrDup(.Nivells(1), "x")
                opt1.Visible = False
                opt2.Text = .Nivells(2) & " " & StrDup(.Nivells(2), "x")
                opt2.Visible = False
                opt3.Text = .Nivells(3) & " " & StrDup(.Nivells(3), "x")
                opt3.Visible = False
                opt4.Text = .Nivells(4) & " " & StrDup(.Nivells(4), "x")
                opt4.Visible = False
				' Shows one option per configured level and checks the deepest one. For example,
				' NivellsQuants=3 shows opt0 to opt2 and checks opt2. Any other count leaves every
				' option hidden and unchecked.
				Select Case .NivellsQuants
					Case 1 : opt0.Visible = True : opt0.Checked = True
					Case 2 : opt0.Visible = True : opt1.Visible = True : opt1.Checked = True
					Case 3 : opt0.Visible = True : opt1.Visible = True : opt2.Visible = True : opt2.Checked = True
					Case 4 : opt0.Visible = True : opt1.Visible = True : opt2.Visible = True : opt3.Visible = True : opt3.Checked = True
					Case 5 : opt0.Visible = True : opt1.Visible = True : opt2.Visible = True : opt3.Visible = True : opt4.Visible = True : opt4.Checked = True
				End Select
			End With
            txtBusca.Text = ""
            optC.Checked = True
            With dgvMoviments                                    'Inicialitzar el datagrid Moviments
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                .RowTemplate.Height = 15
            End With
            ' The stored start style "Taula" or "Tabla" selects the grid layout, widening the form
            ' to 1360 and setting the splitter to 720. Any other value, including the empty
            ' default, selects the tree.
            ggg = GetSetting(Application.ProductName, "Settings", "EstilInicial", "")
            If ggg = "Taula" Or ggg = "Tabla" Then

                rbGrid.Checked = True
                SplitContainer1.SplitterDistance = 720
                Me.Width = 1360
                SplitContainer1.Panel2MinSize = 300
                SplitContainer1.Panel1MinSize = 526
            Else
                rbTree.Checked = True
            End If
            ' In tree mode, dgv1 is hidden before the tree is filled, so only one view is visible.
            If rbGrid.Checked Then
                zOmplirGrid()
            Else
                dgv1.Visible = False
                zTreeViewOmplir()
            End If
            txtBusca.Focus()
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Clears the first-activation flag after the form is first shown.
        If mPrimeraActivació Then
            mPrimeraActivació = False
        End If
    End Sub

End Class
