''' <summary>
''' Splits one accounting entry detail, read from the header and detail objects the caller assigns,
''' into a schedule of payment due dates and saves each one as its own payment record. The window
''' works in two phases. First the user fills in the count, the interval in days, the bank, the
''' payment method and the observations in grpInicial. btnGenerar then fills the grid and unlocks
''' grpVenciments, where rows can be edited, added or removed. Saving checks the row totals against
''' the detail amounts, writes one record per grid row, marks the detail with type "W" and closes
''' the form, which stores its geometry.
''' </summary>
Public Class frmVencimPagaEntr

    ''' <summary>
    ''' mClsAssentCap and mClsAssentDet are never created in this form, so the caller must assign
    ''' both before the form loads; Load reads AscData and AsdIdDivisa from them right away.
    ''' </summary>
    Public mClsAssentCap As clsGwAssentCap
    Public mClsAssentDet As clsGwAssentDet
    ''' <summary>
    ''' Holds the bank last loaded from txtVenPagBanc, so its BanCodi can be compared with the typed
    ''' text to skip reloading an unchanged code.
    ''' </summary>
    Public mClsBanc As New clsGwBanc

    ''' <summary>
    ''' Saves the window position and size so that Load can restore them through the FormSetting*
    ''' calls the next time the form opens.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Cridat sempre que es carrega el formulari des de el MDI

        Try
            ' Restores the geometry saved on closing, passing the current size, the minimum size
            ' and limits derived from pbXmax and pbYmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            ' A caption is translated only when the control has a Tag, which Trad uses together
            ' with the current text.
            If Me.Tag <> "" Then
                Me.Text = Trad(Me.Tag, Me.Text)
            End If

            ' Translation goes just one level down, into controls whose name starts with "grp" or
            ' "pan" in any case; controls nested deeper keep their designer text.
            For Each c As Object In Me.Controls
                If c.tag <> "" Then
                    c.text = Trad(c.tag, c.text)
                End If
                If LCase(Strings.Left(c.name, 3)) = "grp" Or LCase(Strings.Left(c.name, 3)) = "pan" Then
                    For Each c2 As Object In c.Controls
                        If c2.tag <> "" Then
                            c2.text = Trad(c2.tag, c2.text)
                        End If
                    Next

                End If
            Next

            ' The defaults describe a single installment on the entry date with no interval, so
            ' the days box starts read-only.
            dtpData1rVenciment.Value = mClsAssentCap.AscData      ' Data de l'assentament
            txtQuants.Text = 1
            txtDies.Text = 0
            txtDies.ReadOnly = True

            ' Empties the bank object before any code has been typed, so the first code the user
            ' enters is loaded on LostFocus.
            mClsBanc.Buidar()

            'formes de pagament
            comboForPag.Items.Clear()

            Dim s As String() = LaActual.ccEfectesForPags
            Dim i As Integer
            If Not s Is Nothing Then
                For i = 0 To s.Count - 1
                    comboForPag.Items.Add(s(i))
                Next
            End If
            ' Selects the first payment method, so the list must have at least one entry; an empty
            ' list raises an exception here, the catch below shows it, and the grid columns are
            ' left unconfigured.
            comboForPag.Text = comboForPag.Items(0)

            ' Only the input group is active until a schedule has been generated.
            grpInicial.Enabled = True
            grpVenciments.Enabled = False

            'Configuració de la datagridview
            With dgv1
                ' The column order fixed below must match the argument order of Rows.Add in
                ' btnGenerar and btnNou, and the column names are the keys btnDesar_i_Sortir uses
                ' to read the cells back.
                .ColumnCount = 9        'nombre de columnes
                .EnableHeadersVisualStyles = False
                .ColumnHeadersHeight = 18
                .ColumnHeadersVisible = True
                .RowTemplate.Height = 18        'alçada de la fila
                .AllowUserToAddRows = False 'no permetre afegir-hi noves files editant-les directament
            End With


            Dim col As Integer = 0
            With dgv1.Columns(col)
                .Name = "VenPagVenciment"
                .HeaderText = Trad(80, "Venciment")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 100
                .ReadOnly = False
            End With

            col += 1
            With dgv1.Columns(col)
                .Name = "VenPagImport"
                .HeaderText = Trad(80.001, "Imp.vencim.")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .Width = 80
                .ReadOnly = False
            End With

            col += 1
            With dgv1.Columns(col)
                .Name = "VenPagImportDivisa"
                .HeaderText = "Import en " & mClsAssentDet.AsdIdDivisa
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .Width = 80
                .ReadOnly = False
                ' The currency amount column appears only when the company has the currency option
                ' on and the detail carries a currency id; when hidden it is still filled and
                ' summed.
                .Visible = LaActual.OpcióDivisa And mClsAssentDet.AsdIdDivisa <> ""
            End With

            col += 1
            With dgv1.Columns(col)
                .Name = "VenPagControl"
                .HeaderText = "Control"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 150
                .ReadOnly = False
            End With

            col += 1
            With dgv1.Columns(col)
                .Name = "VenPagBanc"
                .HeaderText = Trad(81, "Banc")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 60
                .ReadOnly = False
            End With


            col += 1
            With dgv1.Columns(col)
                .Name = "VenPagFormaPaga"
                .HeaderText = "Forma pag."
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 60
                .ReadOnly = False
            End With


            col += 1
            With dgv1.Columns(col)
                .Name = "VenPagSituació"
                .HeaderText = "Sit."
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 50
                .ReadOnly = False
            End With

            col += 1
            With dgv1.Columns(col)
                .Name = "VenPagDataSituació"
                .HeaderText = Trad("Data sit.{ES}Fecha sit.")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 100
                .ReadOnly = False
            End With


            col += 1
            With dgv1.Columns(col)
                .Name = "VenPagObservacions"
                .HeaderText = Trad(82, "Observacions")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 250
                .ReadOnly = False
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#Region "TextBox"

    '=================================================================================================
    '   Quants
    '=================================================================================================
    Private Sub txtQuants_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuants.GotFocus
        txtQuants.SelectAll()
    End Sub

    Private Sub txtQuants_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuants.KeyPress
        Tabula(e.KeyChar)
    End Sub

    Private Sub txtQuants_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuants.LostFocus
        Try
            ' Truncates the count to a whole number after PuntToComa; text that cannot be
            ' converted raises an exception, which the catch shows.
            txtQuants.Text = Int(PuntToComa(txtQuants.Text))
            ' With fewer than two installments there is no interval to apply, so the days box is
            ' cleared and locked.
            If Val(txtQuants.Text) < 2 Then
                txtDies.Text = "" : txtDies.ReadOnly = True : lblDies.Enabled = False
            Else
                ' A blank or zero interval defaults to 30 days once there are two or more
                ' installments.
                If Val(txtDies.Text) = 0 Then txtDies.Text = 30
                txtDies.ReadOnly = False
                lblDies.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    '=================================================================================================
    '   Text i Botó Banc
    '=================================================================================================
    Private Sub btnTriaBanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaBanc.Click
        zTriaBanc()
    End Sub

    Private Sub txtVenPagBanc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVenPagBanc.KeyDown
        If e.KeyValue = Keys.F1 Then
            zTriaBanc()
        End If
    End Sub

    Private Sub txtVenPagBanc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVenPagBanc.KeyPress
        Tabula(e.KeyChar)
    End Sub
    Private Sub txtVenPagBanc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVenPagBanc.LostFocus
        ' Reloads the bank, and refreshes its name label, only when the typed code differs from
        ' the one already loaded.
        If txtVenPagBanc.Text <> mClsBanc.BanCodi Then
            Call mClsBanc.Carregar(LaActual, txtVenPagBanc.Text)
            lblBanNom.Text = mClsBanc.BanNom
        End If
    End Sub
    Private Sub zTriaBanc()

        Dim str_codi As String = TriaBanc(txtVenPagBanc.Text)

        If str_codi <> "" Then
            txtVenPagBanc.Text = str_codi
            txtVenPagBanc.Focus()
            ' Sending Tab moves focus out of txtVenPagBanc, so its LostFocus handler loads the
            ' chosen bank and shows its name.
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtDies_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDies.GotFocus
        txtDies.SelectAll()
    End Sub

    Private Sub txtDies_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDies.KeyPress
        Tabula(e.KeyChar)
    End Sub

    Private Sub txtDies_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDies.LostFocus
        ' Truncates the interval to whole days; an empty box is reached only when a single
        ' installment needs no interval.
        txtDies.Text = Int(PuntToComa(txtDies.Text))
    End Sub

    Private Sub txtVenPagObservacions_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVenPagObservacions.KeyPress
        Tabula(e.KeyChar)
    End Sub

#End Region

    Private Sub btnGenerar_Click(sender As Object, e As EventArgs) Handles btnGenerar.Click
        Try
            Dim i As Integer
            Dim intQuants As Integer = Val(txtQuants.Text)
            Dim dataVenciment As Date
            Dim importVenciment As Double
            Dim importVencimentDivisa As Double
            ' These running balances start at the detail totals, and each installment but the last
            ' subtracts its share from them.
            Dim impVencimentSuma As Double = (mClsAssentDet.AsdImport)
            Dim impVencimentDivisaSuma As Double = (mClsAssentDet.AsdImportDivisa)

            ' With a count of zero or less the loop adds no rows, but the groups below still
            ' switch over.
            For i = 1 To intQuants
                If i = 1 Then
                    dataVenciment = dtpData1rVenciment.Value
                Else
                    ' Each later date is the previous one plus the interval, so with 30 days the
                    ' rows fall 0, 30 and 60 days after the first date.
                    dataVenciment = dataVenciment.AddDays(Val(txtDies.Text))
                End If
                ' For an import of 100 over three rows with a rounded share of 33.33, the balance
                ' goes 100, 66.67, 33.34. The last row takes 33.34, so the rows add back to
                ' exactly 100. The currency column follows the same steps.
                If i < intQuants Then
                    importVenciment = Math.Round(Divideix(mClsAssentDet.AsdImport, intQuants), 2)
                    importVencimentDivisa = Math.Round(Divideix(mClsAssentDet.AsdImportDivisa, intQuants), 2)
                    impVencimentSuma -= importVenciment
                    impVencimentDivisaSuma -= importVencimentDivisa
                Else
                    importVenciment = impVencimentSuma
                    importVencimentDivisa = impVencimentDivisaSuma
                End If

                ' Situation starts blank, and the situation date starts at the entry date.
                dgv1.Rows.Add(dataVenciment,
                                   importVenciment,
                                   importVencimentDivisa,
                                   mClsAssentDet.AsdControl,
                                   txtVenPagBanc.Text,
                                   Strings.Left(comboForPag.Text, 2),
                                   "",
                                   mClsAssentCap.AscData,
                                   txtVenPagObservacions.Text)
            Next

            ' Locks the inputs once the schedule exists, so later changes are made in the grid
            ' itself.
            grpInicial.Enabled = False
            grpVenciments.Enabled = True
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnNou_Click(sender As Object, e As EventArgs) Handles btnNou.Click
        ' Adds a zero-amount row on the first due date using the current defaults; the
        ' observations cell is left empty because only eight values are passed.
        dgv1.Rows.Add(dtpData1rVenciment.Value,
                                     0,
                                     0,
                                     mClsAssentDet.AsdControl,
                                     txtVenPagBanc.Text,
                                     Strings.Left(comboForPag.Text, 2),
                                     "",
                                     mClsAssentCap.AscData)
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' Removes the selected row, if there is one; btnDesar_i_Sortir_Click then checks the
        ' totals again.
        If Not IsNothing(dgv1.CurrentRow) Then dgv1.Rows.Remove(dgv1.CurrentRow)
    End Sub

    Private Sub btnDesar_i_Sortir_Click(sender As Object, e As EventArgs) Handles btnDesar_i_Sortir.Click
        Dim mClsVencimPaga As New clsGwVencimPaga
        Dim lngVenPagId As Long
        Dim dblImportVenciment As Double = 0
        Dim dblImportVencimentDivisa As Double = 0
        Dim strMsg As String = ""

        Try
            ' Totals every row, including rows added or edited by hand, for comparison with the
            ' detail amounts.
            For Each dR As DataGridViewRow In dgv1.Rows
                dblImportVenciment += dR.Cells("VenPagImport").Value
                dblImportVencimentDivisa += dR.Cells("VenPagImportDivisa").Value
            Next
            ' The differences are rounded to cents so that floating-point residue from the split
            ' does not count as a mismatch.
            If Math.Round(dblImportVenciment - mClsAssentDet.AsdImport, 2) <> 0 Or
               Math.Round(dblImportVencimentDivisa - mClsAssentDet.AsdImportDivisa, 2) <> 0 Then
                strMsg = Trad("ATENCIÓ, La suma dels venciments és diferent de l'import de l'assentament!{ES}ATENCIÓN, La suma de los vencimientos es diferente del importe del assiento!") &
                                    fCR(2) &
                                    Format(dblImportVenciment, "#,0.00") & " " & LaActual.SímbolMoneda & "   /   " &
                                    Format(mClsAssentDet.AsdImport, "#,0.00 " & LaActual.SímbolMoneda)
                ' The currency figures are added to the warning only under the same condition that
                ' shows the currency column.
                If LaActual.OpcióDivisa And mClsAssentDet.AsdIdDivisa <> "" Then
                    strMsg = strMsg &
                                      fCR(2) &
                                      Format(dblImportVencimentDivisa, "#,0.00") & " " & mClsAssentDet.AsdIdDivisa & "  /   " &
                                      Format(mClsAssentDet.AsdImportDivisa, "#,0.00") & " " & mClsAssentDet.AsdIdDivisa
                End If
                strMsg = strMsg & fCR(2) & pbVoleuCancelar
                ' Answering Yes cancels the save and leaves the form open for corrections; No goes
                ' on and saves the rows as they are.
                If MsgBox(strMsg, MsgBoxStyle.YesNo) = vbYes Then Exit Sub
            End If

            For Each dR As DataGridViewRow In dgv1.Rows
                ' The same record object is reused, and each row first asks it for a fresh id.
                ' Rows that get an id of 0 are skipped without being saved.
                lngVenPagId = mClsVencimPaga.CrearNouRegistre(LaActual)
                If lngVenPagId <> 0 Then
                    With mClsVencimPaga
                        .ClsComptabilitat = LaActual
                        .VenPagAsdIdDet = mClsAssentDet.AsdIdDet
                        ' The bank and payment method are read from the row cells, like the
                        ' other columns.
                        .VenPagBanc = dR.Cells("VenPagBanc").Value
                        .VenPagFormaPaga = dR.Cells("VenPagFormaPaga").Value
                        .VenPagControl = dR.Cells("VenPagControl").Value
                        ' Every record takes the entry date as its date, whatever date the row
                        ' shows; the due date comes from the row.
                        .VenPagData = mClsAssentCap.AscData
                        .VenPagDataSituació = dR.Cells("VenPagDataSituació").Value
                        .VenPagDivisa = mClsAssentDet.AsdIdDivisa
                        .VenPagId = lngVenPagId
                        .VenPagImport = dR.Cells("VenPagImport").Value
                        .VenPagImportDivisa = dR.Cells("VenPagImportDivisa").Value
                        .VenPagObservacions = dR.Cells("VenPagObservacions").Value
                        ' The detail's account is stored as the supplier of each payment record.
                        .VenPagProveidor = mClsAssentDet.AsdCompte
                        .VenPagSituació = dR.Cells("VenPagSituació").Value
                        .VenPagVenciment = dR.Cells("VenPagVenciment").Value
                        Call .Desar(LaActual)
                    End With
                End If
            Next
            'Desem tot el detall de l'assentament "efecte a pagar" amb TIPUS="W" per poder afegir-li el vinculat
            mClsAssentDet.AsdTipus = "W"
            ' The detail is saved only after all the payment records, with type "W" already set.
            Call mClsAssentDet.Desar(Nothing)
            ' Closing triggers Me_FormClosing, which stores the window geometry.
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

End Class
