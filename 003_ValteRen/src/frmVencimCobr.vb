' Shows due items to collect (VencimCobr records) in a read-only grid. The grid can be filtered by
' due date, account prefix, bank, situation and payment form, and can be limited to the items
' linked to one journal-entry detail (mVenCobAsdIdDet). Every filter change and every new, edit,
' delete, group, split or import action ends in zOmplirGrid. That method rebuilds the
' parameterised query, loads a fresh DataTable through BS_DGV, recomputes the total, reconfigures
' the columns and reselects the row whose id is held in mTriaId. mFormLoaded keeps combo events
' raised while the combos are being filled from refilling the grid before Me_Shown finishes, and
' mFormClosing stops LostFocus handlers from querying while the form closes.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataGridViewColumn
Imports System.Reflection.MethodBase

Public Class frmVencimCobr
    '------------------------------------------
    ' VENCIMENTS A COBRAR
    '------------------------------------------
    Public mVenCobAsdIdDet As Long = 0                 ' Codi de l'AssentDet (si s'accedeix des d'assentaments)
    ''' <summary>
    ''' Loaded in Me_Shown only when mVenCobAsdIdDet is not 0; mnuEditarNou reads AsdCompte from it.
    ''' </summary>
    Dim mClsAssentDet As New clsGwAssentDet

    Dim mSelect As String                       ' CommandText pel DataAdapter i DataTable
    Dim mGridAdapt As OleDbDataAdapter          ' DataAdapter pel DataGridView
    Dim mGridTable As DataTable                 ' DataTable pel DataGridView
    ''' <summary>
    ''' Replaced by a new connection on each zOmplirGrid call and in Me_Shown; Me_FormClosing
    ''' disposes whichever one was assigned last.
    ''' </summary>
    Dim mConn As OleDbConnection
    Dim mFormLoaded As Boolean
    Dim mFormClosing As Boolean
    ''' <summary>
    ''' Id of the row to reselect after a refill. zOmplirGrid looks it up with DefaultView.Find
    ''' instead of using its own xId argument, so every caller that wants a row kept selected sets
    ''' this field first.
    ''' </summary>
    Dim mTriaId As String
    ''' <summary>
    ''' Row index in the sorted DefaultView returned by Find; it is -1 when the id is not among the
    ''' loaded rows.
    ''' </summary>
    Dim mDGV1_Fila As Integer
    Dim mDGV1_PrimeraColumnaVisible As Integer = 0    ' És el indexColumn de la primera columna visible
    Dim mTotal As String


    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Set before anything else, so a LostFocus raised on txtVenciment or txtCodi during
            ' closing skips its grid refill.
            mFormClosing = True
            ' Stores the form's position and size under its Name; Me_Load reads them back through
            ' the FormSetting* functions.
            FormSettingsDesar(Name, Left, Top, Width, Height)

            'Tanquem la connexió de la ADO
            If mConn.State <> ConnectionState.Closed Then mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            ' Error text is the form name, the method name, a line break pair from fCR(2) and the
            ' exception message.
            MsgBox(Name & " " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the saved geometry and translates the captions of menus and controls. It then fills
    ''' the payment-form combo, whose first entry means "no payment-form filter".
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Carreguem alguns paràmetres des de Variables d'Entorn

        mFormLoaded = False
        ' Both flags start False; mFormLoaded turns True only at the end of Me_Shown.
        mFormClosing = False

        Try
            'TOP
            Me.Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            '=================================================
            'LEFT
            Me.Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            '=================================================
            'WIDTH
            Me.Width = FormSettingWidth(Name, 1000, 800, pbXmax)
            '=================================================
            'HEIGHT
            Me.Height = FormSettingHeight(Name, 600, 400, pbYmax)
            '=================================================

            '============================================================================
            ' Traduir elements del menú principal, del menú contextual i de la toolstrip
            '============================================================================
            Text = Trad(Tag, Text)

            ' Walks three menu levels. Any item that has a Tag gets its text from Trad, using the
            ' Tag as key and the current text as the second argument.
            For Each mnuItem As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(mnuItem.Tag) Then mnuItem.Text = Trad(mnuItem.Tag, mnuItem.Text)
                If mnuItem.HasDropDownItems Then
                    For Each subMnuItem In mnuItem.DropDownItems
                        If Not IsNothing(subMnuItem.Tag) Then subMnuItem.Text = Trad(subMnuItem.Tag, subMnuItem.Text)
                        ' Second-level entries are not typed, so separators are recognised by the
                        ' 18-character name prefix "ToolStripSeparator" and their children are not
                        ' enumerated.
                        If Microsoft.VisualBasic.Left(subMnuItem.Name, 18) <> "ToolStripSeparator" Then
                            If subMnuItem.HasDropDownItems Then
                                For Each itm As ToolStripMenuItem In subMnuItem.DropDownItems
                                    If Not IsNothing(itm.Tag) Then itm.Text = Trad(itm.Tag, itm.Text)
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            ' Only top-level controls are translated, plus the direct children of controls whose
            ' name starts with "grp" (any case); deeper nesting is not visited.
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                    For Each ctlD In ctl.Controls
                        If ctlD.tag <> "" Then ctlD.text = Trad(ctlD.tag, ctlD.text, False)
                    Next
                End If
            Next

            comboForPag.Items.Clear()
            comboForPag.Items.Add(Trad("  Totes{ES}   Todas", "", False))
            Dim ccPags() As String
            ' Payment forms come from LaActual.ccEfectesForPags; a Nothing array leaves only the
            ' "all" entry.
            ccPags = LaActual.ccEfectesForPags
            If Not ccPags Is Nothing Then
                For n As Integer = 0 To ccPags.Count - 1
                    comboForPag.Items.Add(ccPags(n))
                Next
            End If
            ' Selecting Items(0) means zOmplirGrid adds no payment-form condition at start.
            comboForPag.Text = CType(comboForPag.Items(0), String)

        Catch ex As Exception
            MsgBox(Name & " " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' The due-date filter always starts empty when the form is shown.
            txtVenciment.Text = ""

            If txtCodi.Text = "" Then
                ' With no account filter the label shows the placeholder from Trad(113).
                lblCompteDescripció.Text = Trad(113, "")
            End If

            zOmplirComboBancs()
            ' Unrestricted mode defaults the situation combo to Items(1), the blank situation, so
            ' only pending items show at first. Linked mode passes the "all" text instead, so
            ' every situation of that detail's items is shown.
            If mVenCobAsdIdDet = 0 Then
                zOmplirComboSituacions()
                lblVincleAssent.Visible = False
                lblVincleAssent2.Visible = False
            Else
                zOmplirComboSituacions(Trad(113.001, "Totes", False))

                ' A short-lived read-only connection is used only to load the detail and its
                ' header for the link label.
                mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                mConn.Open()

                lblVincleAssent.Visible = True
                With mClsAssentDet
                    .Carregar(mVenCobAsdIdDet, mConn)
                    ' Label format is journal, entry number "." line, then entry date.
                    lblVincleAssent2.Text = .clsAssentCap.AscDiari & "  " & .clsAssentCap.AscNúmero & "." & .AsdLínia & "   " & .clsAssentCap.AscData
                End With
                lblVincleAssent2.Visible = True

                mConn.Close()
            End If

            ' The first grid load happens here, after both combos are filled, because zOmplirGrid
            ' compares their Text with Items(0).
            zOmplirGrid()

            ' From here on, changes in comboBanc, comboSituació and comboForPag refill the grid.
            mFormLoaded = True

        Catch ex As Exception
            MsgBox(Name & " " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCalendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendar.Click
        zTriaVenciment()
    End Sub

    Private Sub btnTriaCompte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompte.Click
        zTriaCompte()
    End Sub

    ''' <summary>
    ''' The current row's id is captured before the refill so the same record stays selected if it
    ''' still passes the filters.
    ''' </summary>
    Private Sub comboBanc_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBanc.SelectedValueChanged
        If mFormLoaded Then
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

    ''' <summary>
    ''' Typing in the combo also refills. A list selection can raise both this event and
    ''' SelectedValueChanged, which queries the database twice.
    ''' </summary>
    Private Sub comboBanc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBanc.TextChanged
        If mFormLoaded Then
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

    Private Sub comboSituació_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboSituació.SelectedValueChanged
        If mFormLoaded Then
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

    ''' <summary>
    ''' The situation combo follows the same pattern as the bank combo: remember the current id,
    ''' then refill.
    ''' </summary>
    Private Sub comboSituació_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboSituació.TextChanged
        If mFormLoaded Then
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

    Private Sub dgv1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        xModificar()
    End Sub

    ''' <summary>
    ''' Styling depends on the column name, and DBNull values are left unstyled.
    ''' </summary>
    Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        If Not IsDBNull(e.Value) Then
            Select Case dgv1.Columns(e.ColumnIndex).Name
                Case "VenCobVenciment"
                    ' An item is overdue when its due date is before today and its situation is
                    ' blank or Null. For example, an item due yesterday with situation "" turns
                    ' LightCoral, while the same item with "GR" does not.
                    If (e.Value < Today) And (Trim(dgv1.Rows(e.RowIndex).Cells("VenCobSituació").Value & "") = "") Then
                        e.CellStyle.BackColor = Color.LightCoral
                    End If
                Case "VenCobImport"
                    If e.Value < 0 Then
                        e.CellStyle.ForeColor = Color.Red
                    End If
                Case "VenCobImportDivisa"
                    If e.Value < 0 Then
                        e.CellStyle.ForeColor = Color.Red
                    End If
                    If e.Value = 0 Then
                        ' A zero currency amount is hidden by painting its text in the background
                        ' colour.
                        e.CellStyle.ForeColor = e.CellStyle.BackColor
                    End If
            End Select
        End If
    End Sub

    Private Sub dgv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' SuppressKeyPress stops Enter from also moving to the next row before the edit
                ' form opens.
                e.SuppressKeyPress = True
                xModificar()
            Case Keys.Delete
                e.SuppressKeyPress = True
                xEliminar()
        End Select
    End Sub

    ''' <summary>
    ''' Creates and saves the record first, with today's dates and the account, and only then opens
    ''' it for editing through xModificar.
    ''' </summary>
    Private Sub mnuEditarNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarNou.Click
        Dim vRegistre As New clsGwVencimCobr

        Try
            With vRegistre
                .Buidar()
                ' CrearNouRegistre returns the new id; 0 is treated as failure in the test below,
                ' because a Long in a Boolean context is True only when nonzero.
                .VenCobId = .CrearNouRegistre(LaActual)
                If .VenCobId Then
                    .VenCobData = Today
                    .VenCobVenciment = Today
                    .VenCobDataSituació = Today
                    ' In unrestricted mode the account comes from the account filter, which may be
                    ' empty. In linked mode it comes from the loaded journal detail.
                    .VenCobClient = IIf(mVenCobAsdIdDet = 0, txtCodi.Text, mClsAssentDet.AsdCompte)     ' Agafem el compte del detall d'assentament
                    .VenCobAsdIdDet = mVenCobAsdIdDet
                    .Desar(LaActual)

                    mTriaId = .VenCobId
                    zOmplirGrid(mTriaId)

                    If Not IsNothing(dgv1.CurrentRow) Then
                        ' The edit form opens only if, after the refill, the current row holds the
                        ' new id. If active filters such as a due date other than today exclude
                        ' the new record, it is saved but not opened.
                        If dgv1.CurrentRow.Cells(0).Value = mTriaId Then
                            xModificar()
                            ' After editing, the combos are rebuilt with their current text kept,
                            ' and the grid is reloaded on the same id.
                            zOmplirComboBancs(comboBanc.Text)
                            zOmplirComboSituacions(comboSituació.Text)
                            zOmplirGrid(mTriaId)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(Name & ".mnuEditarNou" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarEliminar.Click
        xEliminar()
    End Sub

    Private Sub mnuEditarEliminarGrup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarEliminarGrup.Click
        Dim ClsReg As clsGwVencimCobr
        Dim vVenCobId As Long
        Dim vMsg As String
        Dim vSqlConn As OleDb.OleDbConnection
        Dim vRow As DataGridViewRow

        Try
            ' Deletes every selected row after one confirmation.
            If dgv1.Rows.Count = 0 Then Exit Sub
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ClsReg = New clsGwVencimCobr

            vMsg = "Segur que voleu esborrar les # línies seleccionades ?{ES}Seguro que desea eliminar las # lineas seleccionadas ?"
            ' The "#" in the translated text becomes the count, so with three selected rows the
            ' question reads "... les 3 línies ...".
            vMsg = Replace(Trad(vMsg, "", False), "#", dgv1.SelectedRows.Count)

            ' DefaultButton2 makes No the default answer.
            If MsgBox(vMsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ' A single writable connection (CadenaConnexió, not the read-only one) is opened
                ' once and passed to every Eliminar call.
                vSqlConn = New OleDbConnection(LaActual.CadenaConnexió)
                vSqlConn.Open()

                For Each vRow In dgv1.SelectedRows
                    vVenCobId = vRow.Cells("VenCobId").Value
                    ClsReg.Eliminar(LaActual, vVenCobId, vSqlConn)
                Next

                vSqlConn.Close()
                vSqlConn.Dispose()

                Me.Cursor = Cursors.Default
                ' mTriaId is not reset here, so the refill reselects whatever id it last held if
                ' that row still exists.
                zOmplirGrid()
            End If

        Catch ex As Exception
            MsgBox(Name & "_mnuEliminar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarModificar.Click
        xModificar()
    End Sub

    ''' <summary>
    ''' Merges two or more selected items into one new item. First it checks that all selected items
    ''' share the same account, the same currency (only when LaActual.OpcióDivisa) and the same
    ''' payment form and bank (compared case-insensitively). It sums the amounts and lists the
    ''' original ids. The originals are kept but marked "GR".
    ''' </summary>
    Private Sub mnuAgrupar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAgrupar.Click
        Dim vMsg As String
        Dim vSituació As String
        Dim vMoneda As String
        Dim vCompte As String
        Dim vCuantosVencimientos As Integer = 0
        Dim vCuantosFormasPag As Integer = 0
        Dim vImport As Double = 0
        Dim vImportDivisa As Double = 0
        Dim vAgrupFormaPag As String = ""
        Dim vAgrupBanc As String = ""
        Dim vAgrupObservacio As String = ""
        Dim NouVenciment As Long
        Dim ClsVenciment As clsGwVencimCobr

        Try
            vMsg = ""

            ' Fewer than two selected rows stops here with instructions on multi-selecting with
            ' Ctrl.
            If dgv1.SelectedRows.Count < 2 Then
                vMsg = Trad(2080.021, "Seleccioneu dos o més efectes a agrupar clicant els botons", False) & fCR(1) _
                 & Trad(2080.022, "de la columna esquerra tot mantenint premuda la tecla 'Ctrl'", False)
                MsgBox(vMsg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            vSituació = ""
            vMoneda = ""
            vCompte = ""
            vImport = 0
            vImportDivisa = 0

            For Each vRow As DataGridViewRow In dgv1.SelectedRows
                ' A non-blank situation is added to vSituació, followed by a space, unless its
                ' text already occurs there. The list is used only in the warning below.
                Dim vsit As String = vRow.Cells("VenCobSituació").Value & ""
                If vsit <> "" Then
                    If InStr(vSituació, vsit) = 0 Then
                        vSituació = vSituació & vsit & " "
                    End If
                End If

                ' The first processed row sets the reference account; each later row must match it
                ' exactly.
                If vCuantosVencimientos = 0 Then
                    vCompte = vRow.Cells("VenCobClient").Value
                Else
                    ' Comprovem que el compte és el mateix per tots els escollits
                    If vCompte <> vRow.Cells("VenCobClient").Value Then
                        vMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(2080.011, "Diversos comptes entre els efectes escollits", False)
                        MsgBox(vMsg, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If

                If LaActual.OpcióDivisa Then
                    If vCuantosVencimientos = 0 Then
                        vMoneda = vRow.Cells("VenCobDivisa").Value & ""
                    Else
                        ' Comprovem que la moneda és la mateixa per tots els escollits
                        If vMoneda <> vRow.Cells("VenCobDivisa").Value & "" Then
                            vMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(2010.201, "Diversos tipus de divisa entre els venciments", False)
                            MsgBox(vMsg, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End If
                    ' Currency amounts go through NullToZero; the plain amount below is added
                    ' directly from the cell.
                    vImportDivisa = vImportDivisa + NullToZero(vRow.Cells("VenCobImportDivisa").Value)
                End If

                ' vCuantosFormasPag and vCuantosVencimientos both count processed rows, so "= 0"
                ' marks the first row for the payment-form and bank references.
                If vCuantosFormasPag = 0 Then
                    vAgrupFormaPag = vRow.Cells("VenCobFormaPaga").Value & ""
                Else
                    If UCase(vRow.Cells("VenCobFormaPaga").Value & "") <> UCase(vAgrupFormaPag) Then
                        vMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Diverses formes de pagament{ES}Diversas formas de pago", "", False)
                        MsgBox(vMsg, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If

                If vCuantosFormasPag = 0 Then
                    vAgrupBanc = vRow.Cells("VenCobBanc").Value & ""
                Else
                    If UCase(vRow.Cells("VenCobBanc").Value & "") <> UCase(vAgrupBanc) Then
                        vMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Diversos bancs{ES}Diversos bancos", "", False)
                        MsgBox(vMsg, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If

                vCuantosFormasPag = vCuantosFormasPag + 1

                vImport = vImport + vRow.Cells("VenCobImport").Value
                ' Builds the new item's observations from the ids. For example, ids 12 and 15 give
                ' "12 15 ".
                vAgrupObservacio = vAgrupObservacio + (vRow.Cells("VenCobId").Value & " ")

                vCuantosVencimientos = vCuantosVencimientos + 1
            Next

            ' If any selected item already has a situation, the user must confirm; No is the
            ' default.
            If vSituació <> "" Then
                vMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(2010.202, "Heu seleccionat efectes en situació #1. Segur que voleu continuar?", False)
                vMsg = Replace(vMsg, "#1", vSituació)
                If MsgBox(vMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            vMsg = Trad(2080.001, "Voleu agrupar els #1 efectes en un nou efecte per un import de #2 ?", False)
            ' #1 becomes the number of selected rows and #2 the total. With vImport 1234.5 and no
            ' currency, #2 is 1234.5 in "standard" format (thousands separators, two decimals, per
            ' culture) followed by " €".
            vMsg = Replace(vMsg, "#1", dgv1.SelectedRows.Count)

            If vImportDivisa <> 0 Then
                vMsg = Replace(vMsg, "#2", Format(vImport, "standard") & " €  (" & Format(vImportDivisa, "standard") & " " & vMoneda & ")")
            Else
                vMsg = Replace(vMsg, "#2", Format(vImport, "standard") & " €")
            End If

            vMsg = vMsg & fCR(2) _
                & Trad(2080.002, "Els efectes originals NO s'esborraran, s'hi canviarà la situació a 'GR'", False) & fCR(1) _
                & Trad(2080.003, "El nou efecte agrupat es generarà amb la situació en blanc (pendent)", False)

            If MsgBox(vMsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ClsVenciment = New clsGwVencimCobr
                With ClsVenciment
                    .Buidar()
                    .VenCobId = .CrearNouRegistre(LaActual)
                    ' A zero id from CrearNouRegistre aborts before anything is saved or any
                    ' original is marked.
                    If .VenCobId = 0 Then Exit Sub ' Ha fallat alguna cosa

                    .VenCobData = Today
                    .VenCobVenciment = Today

                    .VenCobClient = vCompte
                    .VenCobImport = vImport
                    .VenCobDivisa = vMoneda
                    .VenCobImportDivisa = vImportDivisa
                    .VenCobControl = Trad(2080.009, "Grup", False)
                    ' The grouped item starts pending, with a blank situation, a control text from
                    ' Trad(2080.009) and no journal link.
                    .VenCobSituació = ""                ' Neix sense situació
                    .VenCobDataSituació = Today

                    .VenCobObservacions = vAgrupObservacio
                    .VenCobAsdIdDet = 0
                    .VenCobBanc = vAgrupBanc
                    .VenCobFormaPaga = vAgrupFormaPag
                    .Desar(LaActual)
                    NouVenciment = .VenCobId
                End With

                Dim vClsVencimOriginal As New clsGwVencimCobr
                ' One instance is reused: Carregar reloads it for each selected id. Each original
                ' then gets situation "GR" and an observations prefix naming the new id; for new
                ' id 40 that is "[GR40]".
                For Each vRow As DataGridViewRow In dgv1.SelectedRows
                    vClsVencimOriginal.Carregar(LaActual, vRow.Cells("VenCobId").Value)
                    vClsVencimOriginal.VenCobSituació = "GR"
                    vClsVencimOriginal.VenCobObservacions = "[GR" & Trim(NouVenciment) & "]" & vClsVencimOriginal.VenCobObservacions
                    vClsVencimOriginal.Desar(LaActual)
                Next

                mTriaId = NouVenciment
            End If

            ' This runs after either answer to the final question. Reselection follows mTriaId,
            ' which is set to the new id only after a Yes.
            zOmplirComboSituacions(comboSituació.Text)
            zOmplirGrid(NouVenciment)

        Catch ex As Exception
            MsgBox(Name & ".mnuAgrupar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuFraccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFraccionar.Click
        Try
            ' Opens the split dialog on the current item and reloads keeping that item selected.
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim ClsVenciment As New clsGwVencimCobr
                mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
                ClsVenciment.Carregar(LaActual, mTriaId)

                Dim mFrm As New frmVencimCobrFraccionar
                With mFrm
                    .pbClsVencimCobr = ClsVenciment
                    .ShowDialog()
                    .Dispose()
                End With
                zOmplirGrid(mTriaId)
            End If
        Catch ex As Exception
            MsgBox(Name & ".mnuFraccionar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuImportació_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportació.Click
        ' Import dialog; the reload keeps mTriaId's previous value for reselection.
        Dim mFrm As New frmVencimCobrImportar
        With mFrm
            .ShowDialog()
            .Dispose()
        End With

        zOmplirGrid()
    End Sub

#Region "   Impresió"

    Private Sub mnuLlistats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLlistats.Click
        Dim mFrm As New frmVencimCobrLlistat
        With mFrm
            ' The listing dialog starts with this form's account filter and its description.
            .txtCodiA.Text = txtCodi.Text
            .lblCompteDescripció.Text = lblCompteDescripció.Text
            .ShowDialog()
            .Dispose()
        End With
    End Sub

#End Region

    Private Sub mnuRefrescar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRefrescar.Click
        Try
            ' Reset first so that, with no current row, no stale id is reselected.
            mTriaId = 0
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
            zOmplirGrid(mTriaId)
        Catch ex As Exception
            MsgBox(Name & ".Refrescar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

#Region "   Controls per triar valors dels filtres"

    Private Sub txtVenciment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVenciment.KeyDown
        ' F1 opens the calendar picker for the due-date filter.
        If e.KeyValue = Keys.F1 Then zTriaVenciment()
    End Sub
    Private Sub txtVenciment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVenciment.KeyPress
        Tabula(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Skipped while closing. Otherwise the text is trimmed and, when not empty, passed through
    ''' ComprovarDates before the grid is refilled with the new date filter.
    ''' </summary>
    Private Sub txtVenciment_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVenciment.LostFocus
        If Not mFormClosing Then
            txtVenciment.Text = Trim(txtVenciment.Text)
            mTriaId = 0
            If txtVenciment.Text <> "" Then txtVenciment.Text = ComprovarDates(txtVenciment)
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

    Private Sub txtCodi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodi.KeyDown
        If e.KeyValue = Keys.F1 Then zTriaCompte()
    End Sub
    Private Sub txtCodi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodi.KeyPress
        Tabula(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Normalises the account filter, updates the description label and refills the grid.
    ''' </summary>
    Private Sub txtCodi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodi.LostFocus
        Dim ClsCompte As clsGwCompte

        If Not mFormClosing Then
            With txtCodi
                .Text = Trim(.Text)
                If .Text = "" Then
                    ' An empty account shows the label's own translated Tag text.
                    lblCompteDescripció.Text = Trad(lblCompteDescripció.Tag, "")
                Else
                    ClsCompte = New clsGwCompte
                    ' The description is read from the account record loaded by its code.
                    ClsCompte.Carregar(LaActual, .Text)
                    lblCompteDescripció.Text = ClsCompte.ComDescripció
                End If
            End With
            mTriaId = 0
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub

#End Region

#Region "   Subs i Functions locals"

    Private Sub xEliminar()
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim ClsVenciment As New clsGwVencimCobr
                Dim vmsg As String

                With ClsVenciment
                    ' The record is loaded so the confirmation can show its id, account, name
                    ' (taken from the grid), due date, and amount formatted "#,0.00" with the
                    ' company's currency symbol.
                    .Carregar(LaActual, dgv1.CurrentRow.Cells("VenCobId").Value)
                    vmsg = Trad("Segur que voleu eliminar aquest registre ?{ES}Seguro que desea eliminar este registro ?") & fCR(2) _
                        & .VenCobId & fCR(1) & .VenCobClient & "   " & dgv1.CurrentRow.Cells("ComDescripció").Value & fCR(1) _
                        & .VenCobVenciment & "   " & Format(.VenCobImport, "#,0.00") & " " & LaActual.SímbolMoneda
                End With

                If MsgBox(vmsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    ' The grid is refilled only when Eliminar reports success.
                    If ClsVenciment.Eliminar(LaActual, ClsVenciment.VenCobId) Then zOmplirGrid()
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & ".mnuEditarEliminar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub xModificar()
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim ClsVenciment As New clsGwVencimCobr
                Dim mFrm As frmVencimCobrFitxa
                ' The edited row's id goes into mTriaId so the refill after the modal form closes
                ' lands on the same record.
                mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
                ClsVenciment.Carregar(LaActual, mTriaId)

                mFrm = New frmVencimCobrFitxa
                With mFrm
                    .pbClsVencimCobr = ClsVenciment
                    .ShowDialog()
                    .Dispose()
                End With

                ' The combos are rebuilt keeping their current text, then the grid is reloaded.
                zOmplirComboBancs(comboBanc.Text)
                zOmplirComboSituacions(comboSituació.Text)
                zOmplirGrid(mTriaId)
            End If

        Catch ex As Exception
            MsgBox(Name & ".mnuEditarModificar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Called at the end of every zOmplirGrid. It makes the grid read-only and hides every column,
    ''' then shows the listed ones in the order of the blocks below. n supplies the next
    ''' DisplayIndex. Each named column must exist in the query result.
    ''' </summary>
    Private Sub zConfiguraGrid()
        Dim n As Integer
        With dgv1
            ' DataGridView
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersWidth = 25
            .EnableHeadersVisualStyles = False
            .ColumnHeadersVisible = True
            With .ColumnHeadersDefaultCellStyle
                .ForeColor = Color.Navy
                .Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            For Each mCol As DataGridViewColumn In .Columns
                mCol.Visible = False
            Next
        End With

        ' Every block takes the current n as its DisplayIndex and then increments it, so inserting
        ' a block shifts all later columns right.
        n = 0           ' n servirà per incrementar el DisplayIndex de les columnes visibles. 0 és el primer

        With dgv1.Columns("VenCobId")
            .Width = 50
            .HeaderText = Trad(7, "Número")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobVenciment")
            .Width = 68
            .HeaderText = Trad(80, "Venciment")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobClient")
            .Width = 63
            .HeaderText = Trad(9, "Compte")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("ComDescripció")
            .Width = 175
            .HeaderText = Trad(29, "Nom")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("ComNif")
            .Width = 70
            .HeaderText = Trad(121, "Nif")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        ' Negative amounts also get red text from dgv1_CellFormatting.
        With dgv1.Columns("VenCobImport")
            .Width = 70
            .HeaderText = Trad(11, "Import")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobControl")
            .Width = 80
            .HeaderText = Trad(120, "Factura")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobData")
            .Width = 68
            .HeaderText = Trad(8, "Data")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobBanc")
            .Width = 38
            .HeaderText = Trad(81, "Banc")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobFormaPaga")
            .Width = 55
            .HeaderText = "Forma pag."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        ' xNúmAss is the computed "entry number.line" column from the query; it is empty when no
        ' journal detail is linked.
        With dgv1.Columns("xNúmAss")
            .Width = 45
            .HeaderText = Trad(18.001, "Assent.")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobImportDivisa")
            .Width = 70
            .HeaderText = Trad(16, "Import Div.")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,#.##"
            ' The currency amount and currency code columns are shown only when the company has
            ' the currency option enabled.
            .Visible = LaActual.OpcióDivisa
            .Visible = LaActual.OpcióDivisa
            .DisplayIndex = n : n += 1
        End With

        With dgv1.Columns("VenCobDivisa")
            .Width = 35
            .HeaderText = Trad(15, "Div.")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = n : n += 1
            .Visible = LaActual.OpcióDivisa
        End With

        ' Blank situation plus a past due date is what triggers the overdue colour in
        ' CellFormatting.
        With dgv1.Columns("VenCobSituació")
            .Width = 25
            .HeaderText = "Sit."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobDataSituació")
            .Width = 68
            .HeaderText = Trad(8, "Data")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobObservacions")
            .Width = 250
            .HeaderText = Trad(82, "Observacions")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = n : n += 1
            .Visible = True
        End With

    End Sub

    ''' <summary>
    ''' Builds the WHERE clause from the active filters, loads a new DataTable and binds it through
    ''' BS_DGV. It then computes the filtered total, configures the columns and reselects mTriaId.
    ''' </summary>
    Private Sub zOmplirGrid(Optional ByVal xId As Long = 0)
        Try
            Dim vOrderBy As String
            Dim vWhere As String
            ' OleDb placeholders are positional, so the values here must be added in the same
            ' order as the "?" marks appended to vWhere.
            Dim vParams As New List(Of Object)      ' Valors dels paràmetres de la clàusula Where

            vOrderBy = "VenCobVenciment"
            If mVenCobAsdIdDet = 0 Then
                ' "True" is a neutral base so each filter can simply append " And ...".
                vWhere = "True"
            Else
                vWhere = "VenCobAsdIdDet = " & mVenCobAsdIdDet
            End If

            If txtVenciment.Text <> "" Then
                ' The date filter is written as an Access date literal in month/day/year order,
                ' whatever the user's culture.
                vWhere = vWhere & " And VenCobVenciment = #" & Format(CDate(txtVenciment.Text), "MM/dd/yyyy") & "#"
            End If

            If txtCodi.Text <> "" Then
                ' Prefix match on the account. With txtCodi "430", Left(VenCobClient,3) must equal
                ' "430", which covers every account starting with 430. Appending '' turns Null
                ' into an empty string before comparing.
                vWhere = vWhere & " And (Left(VenCobClient," & Len(Trim(txtCodi.Text)) & "))&'' = ?"
                vParams.Add(Trim(txtCodi.Text))
            End If

            ' Filtre per Banc
            If comboBanc.Text <> comboBanc.Items(0) Then
                vWhere = vWhere & " And (VenCobBanc) & '' = ?"
                ' Only the first four characters of the selected bank text, trimmed, are compared
                ' with the stored bank.
                vParams.Add(Trim(Microsoft.VisualBasic.Left(comboBanc.Text, 4)))
            End If

            ' Filtre per Situació
            If comboSituació.Text <> comboSituació.Items(0) Then
                vWhere = vWhere & " And (VenCobSituació) & '' = ?"
                ' Items(1) is the blank entry, so picking it matches items whose situation is ""
                ' or Null.
                vParams.Add(Trim(comboSituació.Text))
            End If

            ' Filtre per forma de pagament
            If comboForPag.Text <> comboForPag.Items(0) Then
                vWhere = vWhere & " And (VenCobFormaPaga) & '' = ?"
                ' The payment-form filter compares the first two characters of the selected entry.
                vParams.Add(Microsoft.VisualBasic.Left(comboForPag.Text, 2))
            End If

            ' The RIGHT and LEFT joins keep every VencimCobr row even when it has no journal
            ' detail, no header or no matching account; those columns then come back Null.
            mSelect = "SELECT VencimCobr.*, Comptes.ComDescripció, Comptes.ComNif, AssentCap.AscNúmero & '.' & AssentDet.AsdLínia as xNúmAss " &
                "FROM (AssentCap RIGHT JOIN (VencimCobr LEFT JOIN AssentDet ON VencimCobr.VenCobAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " &
                    "LEFT JOIN Comptes ON VencimCobr.VenCobClient = Comptes.ComCodi  Where " & vWhere & " Order By " & vOrderBy

            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()

            mGridAdapt = New OleDbDataAdapter(mSelect, mConn)
            For Each vParam As Object In vParams
                mGridAdapt.SelectCommand.Parameters.AddWithValue("?", vParam)
            Next
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)

            ' Sorting the view by id is what lets DefaultView.Find locate mTriaId below. Because
            ' the BindingSource reads this view, rows also appear in id order rather than in the
            ' query's ORDER BY.
            mGridTable.DefaultView.Sort = "VenCobID"

            BS_DGV.DataSource = mGridTable
            dgv1.DataSource = BS_DGV
            ' With no BindingSource filter, the view indexes returned by Find match the grid row
            ' indexes.
            BS_DGV.Filter = ""

            With BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With


            ' Calculem el sumatori de imports
            Try
                ' The total reuses the same WHERE and parameters without the joins, which works
                ' because every condition refers only to VencimCobr columns. Any failure is
                ' swallowed and the previous total stays on screen.
                mSelect = "SELECT Sum(VenCobImport) AS xTotal From VencimCobr Where " & vWhere
                Dim cmd1 As New OleDbCommand(mSelect, mConn)
                For Each vParam As Object In vParams
                    cmd1.Parameters.AddWithValue("?", vParam)
                Next
                lblTotal.Text = Format(cmd1.ExecuteScalar, LaActual.NumFormat)
            Catch
            End Try

            mConn.Close()

            ' Configurem el grid
            zConfiguraGrid()

            If dgv1.Rows.Count > 0 Then
                ' Find returns -1 when mTriaId is not among the loaded ids (for example 0); the
                ' grid then keeps its default current row.
                mDGV1_Fila = mGridTable.DefaultView.Find(mTriaId)
                If mDGV1_Fila >= 0 Then dgv1.CurrentCell = dgv1(0, mDGV1_Fila)
            End If

        Catch ex As Exception
            MsgBox("frmVencimCobr - zOmplirGrid" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zTriaCompte()
        Dim vCompte As String

        ' The picker's starting value is the filter text; otherwise the current row's account;
        ' otherwise "400".
        If txtCodi.Text = "" Then
            If IsNothing(dgv1.CurrentRow) Then
                vCompte = "400"
            Else
                vCompte = dgv1.CurrentRow.Cells("VenCobClient").Value
            End If
        Else
            vCompte = txtCodi.Text
        End If

        ' An empty result from TriaCompte clears the account filter and restores the placeholder
        ' label.
        vCompte = TriaCompte(vCompte)

        If vCompte <> "" Then
            txtCodi.Text = vCompte
            lblCompteDescripció.Text = pbTriatCompteDescripció
        Else
            txtCodi.Text = ""
            lblCompteDescripció.Text = Trad(lblCompteDescripció.Tag, "")
        End If

        mTriaId = 0
        If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
        zOmplirGrid(mTriaId)
    End Sub

    Private Sub zTriaVenciment()
        ' Establim la data del dia com a primera proposta
        Dim vData As Date = CDate(Nothing)

        If IsDate(txtVenciment.Text) Then
            vData = txtVenciment.Text
        Else
            If IsNothing(dgv1.CurrentRow) Then
                vData = Today
            Else
                ' Without a valid typed date, the picker starts from the current row's due date,
                ' or today when there is no row.
                vData = dgv1.CurrentRow.Cells("VenCobVenciment").Value
            End If
        End If

        vData = Calendari(vData)

        ' Only a date returned by the calendar changes the filter and refills the grid; getting
        ' the default Date back leaves everything untouched.
        If vData <> CDate(Nothing) Then
            mTriaId = 0
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
            txtVenciment.Text = vData
            zOmplirGrid(mTriaId)

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the bank list with "Tots" first, from LaActual.VencimCobrBancs. xText restores a
    ''' previous selection; with no xText the first entry is selected, which means no bank filter.
    ''' </summary>
    Private Sub zOmplirComboBancs(Optional ByVal xText As String = "")
        Try
            With comboBanc
                Dim vBancs() As String
                Dim n As Integer

                .Items.Clear()
                .Items.Add(Trad(113, "Tots", False))

                vBancs = LaActual.VencimCobrBancs
                If Not vBancs Is Nothing Then
                    For n = 0 To vBancs.Count - 1
                        .Items.Add(vBancs(n))
                    Next
                End If

                If xText = "" Then
                    .Text = CType(.Items(0), String)
                Else
                    .Text = xText
                End If
            End With

        Catch ex As Exception
            MsgBox(Name & ".zOmplirComboBancs" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Items(0) is "all" and Items(1) is the blank situation. Blank entries from
    ''' LaActual.VencimCobrSituacions are skipped so the blank entry appears once.
    ''' </summary>
    Private Sub zOmplirComboSituacions(Optional ByVal xText As String = "")
        Try
            Dim vSituacions() As String
            Dim n As Integer

            vSituacions = LaActual.VencimCobrSituacions

            With comboSituació
                .Items.Clear()
                .Items.Add(Trad(113.001, "Totes", False))
                .Items.Add("")      ' Situació blanca
                If Not vSituacions Is Nothing Then
                    For n = 0 To vSituacions.Count - 1
                        If vSituacions(n) <> "" Then .Items.Add(vSituacions(n))
                    Next
                End If

                If xText = "" Then
                    ' With no xText, the default is the blank situation, so only pending items are
                    ' listed.
                    .Text = CType(.Items(1), String)
                Else
                    .Text = xText
                End If
            End With

        Catch ex As Exception
            MsgBox(Name & ".zOmplirComboSituacions" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Sums VenCobImport over the selected rows into lblTotalSelect, separate from lblTotal, which
    ''' covers the whole filtered set.
    ''' </summary>
    Private Sub dgv1_SelectionChanged(sender As Object, e As EventArgs) Handles dgv1.SelectionChanged
        Dim vTotal As Double = 0

        For Each Row As DataGridViewRow In dgv1.SelectedRows
            With Row
                vTotal = vTotal + .Cells("VenCobImport").Value
            End With
        Next
        lblTotalSelect.Text = Format(vTotal, LaActual.NumFormat)
    End Sub

    ''' <summary>
    ''' The payment-form combo refills only on SelectedValueChanged; unlike the other combos it has
    ''' no TextChanged handler.
    ''' </summary>
    Private Sub comboForPag_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comboForPag.SelectedValueChanged
        If mFormLoaded Then
            If Not IsNothing(dgv1.CurrentRow) Then mTriaId = dgv1.CurrentRow.Cells("VenCobId").Value
            zOmplirGrid(mTriaId)
        End If
    End Sub
End Class
