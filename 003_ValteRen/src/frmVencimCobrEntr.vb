''' <summary>
''' Splits the amount of the detail line mClsAssentDet into a series of dated instalment rows, lets
''' the user edit them in dgv1, and saves each row as its own record. The caller must set
''' mClsAssentCap and mClsAssentDet before the form loads, because Load reads the header date and
''' the line's currency. Generating rows, adding a row and saving all read the line's amounts,
''' invoice control and account. The work has two phases: in grpInicial the user sets count, day
''' interval, bank and payment method and generates rows, which unlocks grpVenciments for editing.
''' Saving checks that the grid totals match the line, writes one record per row, then saves the
''' line with type "V" and closes.
''' </summary>
Public Class frmVencimCobrEntr

    ''' <summary>
    ''' Header object set by the caller; its AscData is the default first due date, the default
    ''' situation date of every row and the VenCobData stored on every saved record.
    ''' </summary>
    Public mClsAssentCap As clsGwAssentCap
    ''' <summary>
    ''' Line object set by the caller; AsdImport and AsdImportDivisa are the totals being split,
    ''' AsdControl fills each row's invoice cell, AsdIdDivisa names the currency column, and the
    ''' object is saved again after the rows.
    ''' </summary>
    Public mClsAssentDet As clsGwAssentDet
    ''' <summary>
    ''' Working bank object; txtVenCobBanc_LostFocus compares the typed code with its BanCodi so the
    ''' bank is reloaded only when the code changes.
    ''' </summary>
    Public mClsBanc As New clsGwBanc

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Saves position and size under the form name so the FormSetting calls in Load can
            ' restore them next time.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbYmax)

            ' Controls with a non-empty Tag get their text from Trad keyed by that Tag. Only
            ' direct children, and one level inside containers whose names start with grp or pan,
            ' are visited.
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each ctr In Me.Controls
                If ctr.tag <> "" Then ctr.text = Trad(ctr.tag, ctr.text, False)
                If LCase(Strings.Left(ctr.name, 3)) = "grp" Or LCase(Strings.Left(ctr.name, 3)) = "pan" Then
                    For Each ctr2 In ctr.Controls
                        If ctr2.tag <> "" Then ctr2.text = Trad(ctr2.tag, ctr2.text, False)
                    Next
                End If
            Next
            ' Defaults are one instalment, a zero interval and the header date. The interval box
            ' stays read-only until txtQuants_LostFocus sees a count of two or more.
            dtpData1rVenciment.Value = mClsAssentCap.AscData
            txtQuants.Text = 1
            txtDies.Text = 0
            txtDies.ReadOnly = True
            mClsBanc.Buidar()
            comboForPag.Items.Clear()
            ' The first listed payment method becomes the default text, and only its first two
            ' characters are copied into each row.
            Dim FormaPaga() As String = LaActual.ccEfectesForPags
            If Not (FormaPaga Is Nothing) Then
                For i As Integer = 0 To (FormaPaga.Count - 1)
                    comboForPag.Items.Add(FormaPaga(i))
                Next
            End If
            comboForPag.Text = comboForPag.Items(0)
            ' Starts in the setup phase; the grid group stays locked until btnGenerar_Click fills
            ' it.
            grpInicial.Enabled = True
            grpVenciments.Enabled = False
            With Me.dgv1
                ' The nine unbound columns are created in a fixed order that must match the
                ' positional values passed to dgv1.Rows.Add in btnGenerar_Click and btnNou_Click.
                ' Saving reads cells by Name instead.
                .ColumnCount = 9
                .EnableHeadersVisualStyles = False
                .ColumnHeadersHeight = 18
                .ColumnHeadersVisible = True
                .RowTemplate.Height = 18
                .AllowUserToAddRows = False
            End With
            Dim Fila As Integer = 0
            With Me.dgv1.Columns.Item(Fila)
                .Name = "VenCobVenciment"
                .HeaderText = Trad(80, "Venciment", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = ("dd/MM/yyyy")
                .Width = 100
                .ReadOnly = False
            End With
            Fila = Fila + 1
            With Me.dgv1.Columns.Item(Fila)
                .Name = "VenCobImport"
                .HeaderText = Trad(80.001, "Imp.vencim.", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = ("0.00")
                .Width = 80
                .ReadOnly = False
            End With
            Fila = Fila + 1
            With Me.dgv1.Columns.Item(Fila)
                .Name = "VenCobImportDivisa"
                .HeaderText = "Import en " & mClsAssentDet.AsdIdDivisa
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = ("0.00")
                .Width = 80
                .ReadOnly = False
                ' The currency column is shown only when LaActual.OpcióDivisa is on and the line
                ' has a currency id. When hidden it is still filled and still summed in the save
                ' check.
                .Visible = LaActual.OpcióDivisa And mClsAssentDet.AsdIdDivisa <> ""
            End With
            Fila = Fila + 1
            With Me.dgv1.Columns.Item(Fila)
                .Name = "VenCobControl"
                .HeaderText = Trad(120, "Factura", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 150
                .ReadOnly = False
            End With
            Fila = Fila + 1
            With Me.dgv1.Columns.Item(Fila)
                .Name = "VenCobBanc"
                .HeaderText = Trad(81, "Banc", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 60
                .ReadOnly = False
            End With
            Fila = Fila + 1
            With Me.dgv1.Columns.Item(Fila)
                .Name = "VenCobFormaPaga"
                .HeaderText = "Forma pag."
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 60
                .ReadOnly = False
            End With
            Fila = Fila + 1
            With Me.dgv1.Columns.Item(Fila)
                .Name = "VenCobSituació"
                .HeaderText = "Sit."
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 50
                .ReadOnly = False
            End With
            Fila = Fila + 1
            With Me.dgv1.Columns.Item(Fila)
                .Name = "VenCobDataSituació"
                .HeaderText = Trad("Data sit.{ES}Fecha sit.", "", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = ("dd/MM/yyyy")
                .Width = 100
                .ReadOnly = False
            End With
            Fila = Fila + 1
            With Me.dgv1.Columns.Item(Fila)
                .Name = "VenCobObservacions"
                .HeaderText = Trad(82, "Observacions", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 250
                .ReadOnly = False
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtQuants_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuants.GotFocus
        txtQuants.SelectAll()
    End Sub

    Private Sub txtQuants_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuants.KeyPress
        Tabula(e.KeyChar)
    End Sub

    Private Sub txtQuants_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuants.LostFocus
        Try
            ' The count is cut to a whole number. Below two, the interval is cleared and locked.
            ' From two up, an empty or zero interval defaults to 30 days.
            txtQuants.Text = Int(PuntToComa(txtQuants.Text, True))
            If Val(txtQuants.Text) < 2 Then
                txtDies.Text = ""
                txtDies.ReadOnly = True
                lblDies.Enabled = False
            Else
                If Val(txtDies.Text) = 0 Then txtDies.Text = 30
                txtDies.ReadOnly = False
                lblDies.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtDies_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDies.GotFocus
        txtDies.SelectAll()
    End Sub

    Private Sub txtDies_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDies.KeyPress
        Tabula(e.KeyChar)
    End Sub

    Private Sub txtDies_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDies.LostFocus
        ' The interval is truncated to whole days, the same way as the count.
        txtDies.Text = Int(PuntToComa(txtDies.Text, True))
    End Sub
    Private Sub txtVenCobObservacions_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVenCobObservacions.KeyPress
        Tabula(e.KeyChar)
    End Sub
    Private Sub btnGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerar.Click
        Dim i As Integer
        Dim iData As Date
        Try
            Dim iImporVenciment As Double
            Dim iImporVencimentDivisa As Double
            ' Val returns 0 for empty or non-numeric text, so no rows are added, but the form
            ' still switches to the grid phase.
            Dim iQuantitat As Integer = Val(txtQuants.Text)
            Dim iImportRestant As Double = mClsAssentDet.AsdImport
            Dim iImportRestantDivisa As Double = mClsAssentDet.AsdImportDivisa
            ' Every instalment but the last gets the total divided by the count, rounded to cents.
            ' The last takes what remains, so the rows add up exactly. For example, 100.00 in 3
            ' gives 33.33, 33.33 and 33.34. The currency amount is split the same way on its own.
            For i = 1 To iQuantitat
                If i = 1 Then
                    iData = dtpData1rVenciment.Value
                Else
                    ' Dates step from the first due date by the interval, so with 30 days the rows
                    ' fall 0, 30 and 60 days after it.
                    iData = iData.AddDays(Val(txtDies.Text))
                End If
                If i < iQuantitat Then
                    iImporVenciment = Math.Round(Divideix(mClsAssentDet.AsdImport, iQuantitat), 2)
                    iImporVencimentDivisa = Math.Round(Divideix(mClsAssentDet.AsdImportDivisa, iQuantitat), 2)
                    iImportRestant -= iImporVenciment
                    iImportRestantDivisa -= iImporVencimentDivisa
                Else
                    iImporVenciment = iImportRestant
                    iImporVencimentDivisa = iImportRestantDivisa
                End If
                ' Values follow column order. Situation starts empty, and the situation date
                ' starts as the header date.
                dgv1.Rows.Add(iData, iImporVenciment, iImporVencimentDivisa, mClsAssentDet.AsdControl, txtVenCobBanc.Text, Strings.Left(comboForPag.Text, 2), "", mClsAssentCap.AscData, txtVenCobObservacions.Text)
            Next
            ' Locking the setup group stops the split from being generated a second time into the
            ' same grid.
            grpInicial.Enabled = False
            grpVenciments.Enabled = True
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub btnNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNou.Click
        ' Adds a row with zero amounts, the first due date and the current bank and payment
        ' method, leaving observations empty so the user can fill it in by hand.
        dgv1.Rows.Add(dtpData1rVenciment.Value, 0, 0, mClsAssentDet.AsdControl, txtVenCobBanc.Text, Strings.Left(comboForPag.Text, 2), "", mClsAssentCap.AscData)
    End Sub
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        ' Only the current row is removed; nothing happens when the grid has no current row.
        If Not IsNothing(dgv1.CurrentRow) Then dgv1.Rows.Remove(dgv1.CurrentRow)
    End Sub
    Private Sub btnTriaBanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaBanc.Click
        zTriaBanc()
    End Sub
    Private Sub txtVenCobBanc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVenCobBanc.KeyDown
        ' F1 in the bank box opens the same picker as the button.
        If e.KeyValue = Keys.F1 Then zTriaBanc()
    End Sub
    Private Sub txtVenCobBanc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVenCobBanc.KeyPress
        Tabula(e.KeyChar)
    End Sub
    Private Sub txtVenCobBanc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVenCobBanc.LostFocus
        ' The bank is reloaded only when the typed code differs from the loaded one, and the name
        ' label is then refreshed.
        If txtVenCobBanc.Text <> mClsBanc.BanCodi Then
            mClsBanc.Carregar(LaActual, txtVenCobBanc.Text)
            lblBanNom.Text = mClsBanc.BanNom
        End If
    End Sub


    Private Sub zTriaBanc()
        ' An empty result means nothing was picked. Moving focus back to the box and sending Tab
        ' makes it lose focus, so txtVenCobBanc_LostFocus loads the picked bank's name.
        Dim Str As String = TriaBanc(txtVenCobBanc.Text)
        If Str <> "" Then
            txtVenCobBanc.Text = Str
            txtVenCobBanc.Focus()
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub btnDesar_i_Sortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesar_i_Sortir.Click
        Dim mClsVencimCobr As New clsGwVencimCobr
        Dim iRetorn As Long
        Dim iTotalImport As Double = 0
        Dim iTotalImportDivisa As Double = 0
        Dim iAvis As String = ""
        Try
            ' Both totals are summed over all grid rows, including hand-added ones, before they
            ' are compared with the line.
            For Each iFila As DataGridViewRow In dgv1.Rows
                iTotalImport += iFila.Cells("VenCobImport").Value
                iTotalImportDivisa += iFila.Cells("VenCobImportDivisa").Value
            Next

            ' Differences are compared after rounding to cents. A mismatch in either amount builds
            ' a warning with both totals, adding the currency figures only when the currency
            ' column is in use. Answering Yes cancels the save, and No saves anyway.
            If Math.Round(iTotalImport - mClsAssentDet.AsdImport, 2) <> 0 Or Math.Round(iTotalImportDivisa - mClsAssentDet.AsdImportDivisa, 2) <> 0 Then
                iAvis = Trad("ATENCIÓ, La suma dels venciments és diferent de l'import de l'assentament!{ES}ATENCIÓN, La suma de los vencimientos es diferente del importe del assiento!", "", False) & fCR(2) & Format(iTotalImport, "#,0.00") & " " & LaActual.SímbolMoneda & "   /   " & Format(mClsAssentDet.AsdImport, "#,0.00 " & LaActual.SímbolMoneda)
                If LaActual.OpcióDivisa And mClsAssentDet.AsdIdDivisa <> "" Then
                    iAvis = iAvis & fCR(2) & (Format(iTotalImportDivisa, "#,0.00")) & " " & mClsAssentDet.AsdIdDivisa & "  /   " & Format(mClsAssentDet.AsdImportDivisa, "#,0.00") & " " & mClsAssentDet.AsdIdDivisa
                End If
                iAvis = iAvis & fCR(2) & pbVoleuCancelar
                If MsgBox(iAvis, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Exit Sub
            End If

            For Each iFila As DataGridViewRow In dgv1.Rows
                ' CrearNouRegistre supplies the new id. A zero result skips that row without a
                ' message. The same object is reused for every row, and each field is overwritten
                ' before Desar.
                iRetorn = mClsVencimCobr.CrearNouRegistre(LaActual)
                If iRetorn <> 0 Then
                    With mClsVencimCobr
                        .ClsComptabilitat = LaActual
                        .VenCobAsdIdDet = mClsAssentDet.AsdIdDet
                        .VenCobBanc = iFila.Cells("VenCobBanc").Value
                        ' The row's payment-method cell, which starts as the first two
                        ' characters of the combo text, is stored as the payment-method code.
                        .VenCobFormaPaga = iFila.Cells("VenCobFormaPaga").Value
                        .VenCobControl = iFila.Cells("VenCobControl").Value
                        ' The record date is always the header date, not the row's due date or
                        ' situation date.
                        .VenCobData = mClsAssentCap.AscData
                        .VenCobDataSituació = iFila.Cells("VenCobDataSituació").Value
                        .VenCobDivisa = mClsAssentDet.AsdIdDivisa
                        .VenCobId = iRetorn
                        .VenCobImport = iFila.Cells("VenCobImport").Value
                        .VenCobImportDivisa = iFila.Cells("VenCobImportDivisa").Value
                        .VenCobObservacions = iFila.Cells("VenCobObservacions").Value
                        .VenCobClient = mClsAssentDet.AsdCompte
                        .VenCobSituació = iFila.Cells("VenCobSituació").Value
                        .VenCobVenciment = iFila.Cells("VenCobVenciment").Value
                        .Desar(LaActual)
                    End With
                End If
            Next
            ' The line is marked "V" only after every row has been processed. If an exception
            ' occurs partway, the rows already saved stay saved, the line is not updated, and the
            ' form stays open.
            mClsAssentDet.AsdTipus = "V"
            mClsAssentDet.Desar(Nothing)
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
