' Part of the allocations form: on load it restores its saved size and position, translates menus
' and controls through Trad, sets up the read-only grid dgv1, hides the selection panels and then
' fills the grid with zOmplirGrid. The filter text boxes, the refresh button and the menu all lead
' back to zOmplirGrid, and clearing the filters empties every box and check list before reloading.
' The selection helpers open code pickers and use OleDb lookups to fill the shared fields mPreId,
' mParId and mCenCodi. mPrimeraActivació is set to True during load and cleared on the first
' activation.
Imports System.Data.OleDb

Partial Public Class frmAdjudicacions
    Inherits System.Windows.Forms.Form

    Private Sub frmAdjudicacions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivació = True
            Top = FormSettingTop(Name, 150, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 300, 0, pbXmax * 0.75)

            ' Math.Min caps the stored size at the size of pbfrmlogo, so a stored width of 1400
            ' with a logo area 1200 wide gives 1200.
            Width = Math.Min(FormSettingWidth(Name, MyBase.Size.Width, MyBase.MinimumSize.Width, pbXmax), pbfrmlogo.Width)
            Height = Math.Min(FormSettingHeight(Name, MyBase.Size.Height, MyBase.MinimumSize.Height, pbYmax), pbfrmlogo.Height)

            ' The literal carries two language variants separated by {ES}, and Trad resolves it
            ' for the window title.
            Me.Text = Trad("Adjudicacions{ES}Adjudicaciones", "", False)


            ' With a single diary, the diary group is hidden and the grid takes its place: it
            ' moves up to the group's Top and grows by the group's Height, so the bottom edge
            ' stays where it was.
            If LaActual.OpcióMultiDiari Then
                LaActual.DiarisOmplirCombo(comboDiaris)
                grpDiari.Visible = True
            Else
                grpDiari.Visible = False
                dgv1.Height += grpDiari.Height
                dgv1.Top = grpDiari.Top
            End If

            '------ OJU TRADUINT el menú principal                
            For Each ToolMenu As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(ToolMenu.Tag) Then
                    ToolMenu.Text = Trad(ToolMenu.Tag, ToolMenu.Text, True)
                End If
                If ToolMenu.HasDropDownItems Then
                    For Each objmenu In ToolMenu.DropDownItems
                        If Not IsNothing(objmenu.Tag) Then
                            objmenu.Text = Trad(objmenu.Tag, objmenu.Text, True)
                        End If
                        ' objmenu is late bound, and a ToolStripSeparator has no HasDropDownItems
                        ' member, so items whose name starts with the designer's default separator
                        ' prefix are not probed. This relies on separators keeping that default
                        ' name.
                        If Strings.Left(objmenu.Name, 18) <> "ToolStripSeparator" Then
                            If objmenu.HasDropDownItems Then
                                For Each Submenu As ToolStripMenuItem In objmenu.DropDownItems
                                    If Not IsNothing(Submenu.Tag) Then
                                        Submenu.Text = Trad(Submenu.Tag, Submenu.Text, True)
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            '--- OJU si alguna presenta problemes de tradúcció (amb idioma secundari), mirar que les Labels
            '--- no tinguin l'Autosize = True !!!!!
            '---- Traduint els altres controls
            For Each Ctrl In Me.Controls
                If Ctrl.tag <> "" Then Ctrl.text = Trad(Ctrl.tag, Ctrl.text, False)
                If LCase(Strings.Left(Ctrl.name, 3)) = "grp" Then
                    For Each Ctrl1 In Ctrl.Controls
                        If Ctrl1.tag <> "" Then Ctrl1.text = Trad(Ctrl1.tag, Ctrl1.text, False)
                    Next
                End If
            Next

            ' The stored initial style is read from the application's settings. Either language's
            ' word for table turns on mEstilClassic, and any other value leaves the field
            ' unchanged.
            Dim Estil As String = GetSetting(Application.ProductName, "Settings", "EstilInicial", "")
            If Estil = "Taula" Or Estil = "Tabla" Then
                mEstilClassic = True
            End If
            traduccions()

            With dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                ' Header visual styles must be off, or the navy header fore colour set below would
                ' be ignored.
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            End With

            ' All selection panels, including the invisible variants, start hidden and are only
            ' revealed by other actions.
            pnlCompte.Visible = False
            pnlCentre.Visible = False
            pnlPartides.Visible = False
            pnlPartidesInvsible.Visible = False
            pnlPressupost.Visible = False
            pnlPressupostInvisible.Visible = False

            txtAssignaPercentatgePressupost.Text = "100.00"
            txtAssignaPercentatgePressupost.TextAlign = HorizontalAlignment.Right
            ' Val always parses with a dot decimal, so "100.00" becomes 100. Format then writes it
            ' back with the current culture's separator, for example "100,00" under a comma
            ' culture.
            txtAssignaPercentatgePressupost.Text = Format(Val(txtAssignaPercentatgePressupost.Text), "0.00")

            Dim toolTip1 As New ToolTip()

            toolTip1.SetToolTip(btnEsborrarFiltresAss, Trad("Esborrar Filtres{ES}Borrar Filtros", "", False))
            toolTip1.SetToolTip(btnEsborrarFiltres, Trad("Esborrar Filtres{ES}Borrar Filtros", "", False))
            toolTip1.SetToolTip(btnRefrescar, "Filtrar")

            ' The handlers are attached before rbPerc is checked, so that assignment raises
            ' RadioButton_CheckedChanged whenever it changes the value and the dependent controls
            ' start in the percentage state.
            AddHandler rbPerc.CheckedChanged, AddressOf RadioButton_CheckedChanged
            AddHandler rbImport.CheckedChanged, AddressOf RadioButton_CheckedChanged
            rbPerc.Checked = True

            ' The form is shown before the grid is filled, so the window is already visible while
            ' the query runs.
            Show()
            zOmplirGrid("")

        Catch ex As Exception
            ' Any failure during load is shown with the form name and method name instead of
            ' aborting the form.
            MsgBox(Name + " " + System.Reflection.MethodBase.GetCurrentMethod().Name + fCR(1) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub frmAdjuducacions_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        ' Detaching the data source releases the bound data when the form closes.
        dgv1.DataSource = Nothing
    End Sub

    Private Sub frmAssentaments_MdiChildActivate(sender As Object, e As System.EventArgs) Handles Me.MdiChildActivate
        Dim variable As String = CStr(0)
    End Sub

    Private Sub btnRefrescar_Click_1(sender As System.Object, e As System.EventArgs) Handles btnRefrescar.Click
        ' The button reloads only when xComprovacioFinal returns True. The menu refresh below
        ' calls zOmplirGrid without that check.
        If xComprovacioFinal() Then zOmplirGrid("")
    End Sub

    Private Sub frmPressupost_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' After the first activation the flag stays False for every later activation.
        If mPrimeraActivació Then mPrimeraActivació = False
    End Sub

    Private Sub mnuRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles mnuRefrescar.Click
        zOmplirGrid("")
    End Sub

    Private Sub btnEsborrarFiltres_Click(sender As Object, e As EventArgs) Handles btnEsborrarFiltres.Click
        Dim missatge As String = "Segur que desitja esborrar els filtres existents ?{ES}Seguro que desea eliminar los filtros existentes ?"
        ' Any "#" in the translated message is replaced with the number of selected grid rows.
        missatge = Replace(Trad(missatge, "", False), "#", CStr(dgv1.SelectedRows.Count))

        Me.Cursor = Cursors.Default
        ' DefaultButton2 makes No the default, so pressing Enter on the prompt keeps the filters.
        If MsgBox(missatge, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            '--- esborra filtres
            txtBuscaNum.Text = ""
            txtBuscaData.Text = ""
            txtBuscaData1.Text = ""
            txtBuscaCompte.Text = ""
            txtBuscaCentre.Text = ""
            txtBuscaPartida.Text = ""
            txtBuscaPressupost.Text = ""
            txtBuscaDescripcióAssent.Text = ""
            txtBuscaDescripcióCompte.Text = ""
            txtBuscaControl.Text = ""
            txtBuscaComentari.Text = ""

            ' Clearing DiariActiuId also drops the diary filter along with the text and check-list
            ' filters.
            DiariActiuId = ""

            ' Every item in each check list is unchecked by index, and the grid is then reloaded
            ' with no filters.
            For indice As Integer = 0 To chkListBoxComptes.Items.Count - 1
                chkListBoxComptes.SetItemChecked(indice, False)
            Next
            For indice As Integer = 0 To chkListBoxCentre.Items.Count - 1
                chkListBoxCentre.SetItemChecked(indice, False)
            Next
            For indice As Integer = 0 To chkListBoxPartides.Items.Count - 1
                chkListBoxPartides.SetItemChecked(indice, False)
            Next
            For indice As Integer = 0 To chkListBoxPartides.Items.Count - 1
                chkListBoxPartides.SetItemChecked(indice, False)
            Next
            For indice As Integer = 0 To chkListBoxPressupost.Items.Count - 1
                chkListBoxPressupost.SetItemChecked(indice, False)
            Next
            For indice As Integer = 0 To chkListBoxPressupostInvisible.Items.Count - 1
                chkListBoxPressupostInvisible.SetItemChecked(indice, False)
            Next
            zOmplirGrid("")
        End If
    End Sub

    Private Sub txtBuscaNum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaNum.KeyPress
        ' Only digits and control characters pass. Enter is a control character, so it gets past
        ' the first test and is then consumed and used to trigger the refresh.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub

    Private Sub txtBuscaDescripcióAssent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaDescripcióAssent.KeyPress
        ' Enter is swallowed, which prevents the system beep on a single-line box, and applies the
        ' filters. The handlers below for the other filter boxes do the same.
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub

    Private Sub txtBuscaControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaControl.KeyPress
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub

    Private Sub txtBuscaDescripcióCompte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaDescripcióCompte.KeyPress
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub

    Private Sub txtBuscaComentari_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaComentari.KeyPress
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub
    
    Private Sub txtBuscaData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaData.KeyPress
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub

    Private Sub txtBuscaData1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaData1.KeyPress
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub


    Private Sub txtBuscaCompte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaCompte.KeyPress
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub

    Private Sub txtBuscaCentre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaCentre.KeyPress
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub

    Private Sub txtBuscaPartida_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaPartida.KeyPress
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub

    Private Sub txtBuscaPressupost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscaPressupost.KeyPress
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            e.Handled = True
            btnRefrescar_Click(sender, e)
        End If
    End Sub

    Private Sub mnuSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    Private Sub btnCalendarData_Click(sender As Object, e As EventArgs) Handles btnCalendarData.Click
        xTxtTriaData(txtBuscaData)
    End Sub
    Private Sub btnCalendarData1_Click(sender As Object, e As EventArgs) Handles btnCalendarData1.Click
        xTxtTriaData(txtBuscaData1)
    End Sub
    ''' <summary>
    ''' The calendar opens on the box's date when its text parses as one, and on today otherwise.
    ''' The default Date value (#12:00:00 AM#) coming back is treated as no choice, so the text is
    ''' left unchanged.
    ''' </summary>
    Private Sub xTxtTriaData(xControl As TextBox)
        Dim Dia As Date = Today.Date
        If IsDate(xControl.Text) Then Dia = CDate(xControl.Text)
        Dia = Calendari(Dia)
        If Dia <> #12:00:00 AM# Then xControl.Text = CStr(Dia)
    End Sub

    ''' <summary>
    ''' The chosen code is written into txtBuscaPartida only when txtBuscaPressupost is editable and
    ''' the picker returned a non-empty code. Focus then moves to the refresh button.
    ''' </summary>
    Private Sub zTriaCodi()
        Dim mCodi As String = TriaCodiPartida(txtBuscaPartida.Text)
        If txtBuscaPressupost.ReadOnly = False Then
            If mCodi <> "" Then
                txtBuscaPartida.Text = mCodi
                btnRefrescar.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' mPreId is resolved before the picker opens. The query uses Like, so the typed text may
    ''' contain wildcards, and ExecuteScalar takes the first column of the first matching row only.
    ''' An empty box sets mPreId to "".
    ''' </summary>
    Private Sub zTriaCodi1()
        Dim Sel As String
        Dim myCommand As OleDbCommand
        Dim myConnexió As New OleDbConnection(LaActual.CadenaConnexió)
        myConnexió.Open()

        If txtAssignaPressupost.Text <> "" Then
            ' OleDb binds "?" placeholders by position, so the parameter name given below is not
            ' used for matching.
            Sel = "Select PreId from Pressupost where PreCodi Like ?"
            myCommand = New OleDbCommand(Sel, myConnexió)
            myCommand.Parameters.AddWithValue("@PreCodi", txtAssignaPressupost.Text)
            mPreId = CStr(myCommand.ExecuteScalar)
        Else
            mPreId = ""
        End If
        ' The connection is closed before the picker dialog opens, so it is not held while the
        ' user chooses.
        myConnexió.Close()

        ' The picker is seeded with the current text of txtAssignaPartida and writes its result
        ' back there only when it is non-empty.
        Dim mCodi As String = TriaCodiPressupost(txtAssignaPartida.Text)
        If mCodi <> "" Then
            txtAssignaPartida.Text = mCodi
            btnRefrescar.Focus()
        End If
    End Sub
    Private Sub zTriaPressupost()
        ' Both calls receive the same typed text. mParId is set from TriaId, whether or not the
        ' edit box is writable.
        Dim xCodi As String = modGemWinComú.TriaCodiPressupost(txtBuscaPressupost.Text)
        mParId = modGemWinComú.TriaId(txtBuscaPressupost.Text)
        If txtBuscaPressupost.ReadOnly = False Then
            If xCodi <> "" Then
                txtBuscaPressupost.Text = xCodi
                btnRefrescar.Focus()
            End If
        End If
    End Sub

    Private Sub zTriaPressupost1()
        Dim Sel As String
        Dim myCommand As OleDbCommand
        Dim myConnexió As New OleDbConnection(LaActual.CadenaConnexió)
        myConnexió.Open()

        ' mParId and mCenCodi are refreshed from the allocation boxes on each call, so
        ' TriaPressupostFiltrat sees the current part and centre. An empty box resets the matching
        ' field to "".
        If txtAssignaPartida.Text <> "" Then
            Sel = "Select ParId from Partides where ParCodi Like ?"
            myCommand = New OleDbCommand(Sel, myConnexió)
            myCommand.Parameters.AddWithValue("@ParCodi", txtAssignaPartida.Text)
            mParId = CStr(myCommand.ExecuteScalar)
        Else
            mParId = ""
        End If

        If txtAssignaCentre.Text <> "" Then
            ' The centre lookup returns the matching stored code, so a wildcard pattern is
            ' replaced by the first matching code.
            Sel = "Select CenCodi from Centres where CenCodi Like ?"
            myCommand = New OleDbCommand(Sel, myConnexió)
            myCommand.Parameters.AddWithValue("@CenCodi", txtAssignaCentre.Text)
            mCenCodi = CStr(myCommand.ExecuteScalar)
        Else
            mCenCodi = ""
        End If
        myConnexió.Close()

        Dim mCodi As String = TriaPressupostFiltrat(txtAssignaPressupost.Text)

        If mCodi <> "" Then
            txtAssignaPressupost.Text = mCodi
        End If
        ' Focus returns to the budget box whether or not a code was chosen.
        Me.ActiveControl = txtAssignaPressupost
    End Sub

End Class
