''' <summary>
''' Shows every journal detail line posted to a cost centre whose code starts with the typed text,
''' with debit, credit and a running balance. On load it restores the saved window geometry and
''' translates captions. Every change of centre, sort option or account filter goes through
''' zDGV1Carregar. That method reads the database over a read-only connection and copies each line
''' into the Extracte table of LaTemporal. It then sorts that table, binds it to the grid through
''' BS_DGV and writes the balances. On closing, the geometry is saved and LaTemporal's table,
''' adapter and connection are released.
''' </summary>
Public Class frmExtracteFitxaCostos
    ''' <summary>
    ''' Set by the caller before the form is shown; it is read only on the first Shown event to
    ''' preset the centre box and run the first load.
    ''' </summary>
    Public mCentre As String
    Private mClsCompte As New clsGwCompte
    Private mClsCentre As New clsGwCentreCost
    ''' <summary>
    ''' True from Load until the first Shown has run, so the initial load happens once and
    ''' optData_Click ignores clicks raised before that point.
    ''' </summary>
    Private mPrimeraActivació As Boolean = True
    Private mMiss As String = ""
    ''' <summary>
    ''' Index of the grid's last row, which is made current after each load so the latest entry is
    ''' in view.
    ''' </summary>
    Private mDGV1_Fila As Integer = 0
    ''' <summary>
    ''' Index of the date column, recorded by zConfigurarDGV and used as the column of the current
    ''' cell after a load.
    ''' </summary>
    Private mDGV1_PrimeraColumnaVisible As Integer = 0
    Private mConexió As New OleDb.OleDbConnection
    ''' <summary>
    ''' False for the whole of a load and after a failed one, so ComboComptes_SelectedIndexChanged
    ''' ignores combo changes made while the list is being rebuilt.
    ''' </summary>
    Private mDGV1Carregat As Boolean = False
    Private mCompteDescripcióAddicional(2) As String
    Private mNomEmpresaAddicional(2) As String
    Private mCarregantComboDivises As Boolean = False

    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' visualització i traducció de l'ASPECTE del formulari
            If mPrimeraActivació = True Then
                mPrimeraActivació = False
                txtCentre.Text = mCentre
                ' The description is fetched only when the caller passed a centre; with an empty
                ' centre the grid stays empty until one is chosen.
                If mCentre <> "" Then
                    mClsCentre.Carregar(LaActual, mCentre)
                    lblCenDescripció.Text = mClsCentre.CenDescripció
                End If
                ' True rebuilds the account combo, which also opens mConn for the first time.
                If txtCentre.Text <> "" Then zDGV1Carregar(True)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' desar mida i posició del formulari
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            ' mConn is the read-only connection created in zDGV1Carregar; it exists only if at
            ' least one load with combo refill ran.
            If Not IsNothing(mConn) Then
                mConn.Close()
                mConn.Dispose()
            End If

            ' Esborrarem la taula temporal Temp_Extracte i la dotació de base de dades extensible si la creada el és.

            If Not IsNothing(LaTemporal.Connexió) Then
                LaTemporal.ExtracteTable.Clear()
                LaTemporal.ExtracteTable.Dispose()

                LaTemporal.ExtracteAdapter.Dispose()

                If Not LaTemporal.TancarConnexió Then MsgBox("error en TancarConexió de " & LaTemporal.Camí)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            ' Reset here so the next Shown event performs the one-time initial load.
            mPrimeraActivació = True

            ' The grid is read-only, so the navigator keeps only its movement buttons.
            With BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
            End With

            ' Reads back the geometry that Me_FormClosing saved with FormSettingsDesar; the
            ' position calls get three quarters of pbYmax/pbXmax and the size calls get the full
            ' value plus the minimum size.
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbYmax)

            ' Traducció idiomàtica WinForm
            If pbIdiomaActual <> "CA" Then
                ' Aquest Formulari
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
                ' objectes del Formulari
                For Each ctl In Me.Controls
                    ' Tag holds the translation key; controls with an empty Tag keep their
                    ' designer text.
                    If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text)
                    ' Only one nesting level is translated: the children of top-level controls
                    ' whose name starts with "grp", compared case-insensitively.
                    If (LCase(Strings.Left(ctl.name, 3)) = "grp") Then
                        For Each ctl2 In ctl.Controls
                            If ctl2.tag <> "" Then ctl2.text = Trad(ctl2.tag, ctl2.text)
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


#Region "Assentament"
    ' Tria de Centre de Cost
    Private Sub BtnTriaCentre_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCentre.Click
        ' Repaints the form after the modal picker closes.
        zTriaCentre()
        Refresh()
    End Sub

    ' Tria de Centre de Cost
    Private Sub txtCentre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCentre.KeyDown
        ' F1 in the centre box opens the same picker as the button.
        Select Case e.KeyValue
            Case Keys.F1
                zTriaCentre()
        End Select
    End Sub

    Private Sub txtCentre_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCentre.KeyPress
        ' Enter is turned into Tab so focus leaves the box, which raises txtCentre_Validated and
        ' reloads the grid.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub btnAssentament_Click(sender As System.Object, e As System.EventArgs) Handles btnAssentament.Click
        ' Without a selected row there is no detail id to open.
        If dgv1.CurrentRow Is Nothing Then Exit Sub
        Dim mIDoc2 As New frmAssentamentFitxa
        With mIDoc2
            .mClsComptabilitat = LaActual
            ' The entry form opens in consultation mode on the selected detail line, read from the
            ' hidden Extr_AsdIdDet column, with no header id and its extract button hidden.
            .mAsdIdDet = CLng(dgv1.CurrentRow.Cells("Extr_AsdIdDet").Value)
            .mAscIdCap = 0
            .mModeConsulta = True
            .btnExtracte.Visible = False
            .ShowDialog()
        End With
    End Sub

    Private Sub txtCentre_Validated(sender As Object, e As System.EventArgs) Handles txtCentre.Validated
        Try
            'Expandeix l'Id del Centre de Cost
            txtCentre.Text = ExpandirPunt(txtCentre.Text, LaActual.NivellMaxLong)

            ' The expanded code is written back first, so the query prefix and the Centre column
            ' rule in zConfigurarDGV see the full length.
            mClsCentre.Carregar(LaActual, txtCentre.Text)
            lblCenDescripció.Text = mClsCentre.CenDescripció
            ' The grid is reloaded only when Carregar found a centre; otherwise only the
            ' description label changes and the previous rows stay.
            If mClsCentre.CenCodi <> "" Then
                mDGV1Carregat = False
                zDGV1Carregar(True)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

#Region "Moviment de grids"
    Private Sub BtnLlistatConfigurable_Click(sender As Object, e As EventArgs) Handles btnLlistatConfigurable.Click
        Try
            Dim ObjLlistat As frmExtractesDeCentreLlistat

            ' Modal listing form, disposed as soon as it closes.
            ObjLlistat = New frmExtractesDeCentreLlistat()
            ObjLlistat.ShowDialog()
            ObjLlistat.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnAnterior_Click(sender As System.Object, e As System.EventArgs) Handles btnAnterior.Click
        Dim mCod As String = ""
        ' Needs a loaded centre to step from; an empty result (no neighbour) leaves everything
        ' unchanged.
        If mClsCentre.CenCodi <> "" Then
            mCod = mClsCentre.Anterior
            If mCod <> "" Then
                txtCentre.Text = mCod
                txtCentre.Focus()
                ' Focusing the box and sending Tab routes the new code through
                ' txtCentre_Validated, so expansion, description and reload happen as if it had
                ' been typed.
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    Private Sub BtnPosterior_Click(sender As System.Object, e As System.EventArgs) Handles btnPosterior.Click
        Dim mCod As String = ""
        If mClsCentre.CenCodi <> "" Then
            mCod = mClsCentre.Posterior
            If mCod <> "" Then
                txtCentre.Text = mCod
                txtCentre.Focus()
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    Private Sub zTriaCentre()
        Try
            Dim mRes As String = ""
            ' TriaCentre returns an empty string when nothing is picked, and then the box and grid
            ' are left as they were.
            mRes = TriaCentre(txtCentre.Text)
            If mRes <> "" Then
                txtCentre.Text = mRes
                ' The description comes from the global that the picker fills, not from
                ' mClsCentre.
                lblCenDescripció.Text = pbTriatCentreDescripció
                zDGV1Carregar(True)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Recuperar"
    ''' <summary>
    ''' Created only when the account combo is rebuilt; later loads without rebuild reuse it while
    ''' it is closed, because DataAdapter.Fill opens a closed connection and closes it again.
    ''' </summary>
    Private mConn As OleDb.OleDbConnection
    Private Sub optData_Click(sender As System.Object, e As System.EventArgs) Handles optData.Click
        ' Ignored until the first Shown has run.
        If mPrimeraActivació = True Then Exit Sub
        zDGV1Carregar(False)
    End Sub

    Private Sub optNúmero_Click(sender As System.Object, e As System.EventArgs) Handles optNúmero.Click
        zDGV1Carregar(False)
    End Sub

    Private Sub optImport_Click(sender As System.Object, e As System.EventArgs) Handles optImport.Click
        zDGV1Carregar(False)
    End Sub

    Private Sub optControl_Click(sender As System.Object, e As System.EventArgs) Handles optControl.Click
        zDGV1Carregar(False)
    End Sub

    Private Sub optDescripció_Click(sender As System.Object, e As System.EventArgs) Handles optDescripció.Click
        zDGV1Carregar(False)
    End Sub

    Private Sub ComboComptes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboComptes.SelectedIndexChanged
        ' Ignored while a load is in progress or after a failed one, see mDGV1Carregat.
        If mDGV1Carregat = False Then Exit Sub
        zDGV1Carregar(False)
    End Sub

    ''' <summary>
    ''' xOmplirComboComptes is True when the centre changed, so the account list is rebuilt and
    ''' reset to all accounts; False keeps the chosen account and only re-queries, re-sorts and
    ''' rebinds.
    ''' </summary>
    Private Sub zDGV1Carregar(xOmplirComboComptes As Boolean)
        mDGV1Carregat = False

        ' Si no s'ha triat cap Centre, no el carreguem.
        dgv1.DataSource = Nothing
        dgv1.Refresh()
        lblTotalDeure.Text = ""
        lblTotalDeure.Refresh()
        lblTotalHaver.Text = ""
        lblTotalHaver.Refresh()
        lblTotalSaldo.Text = ""
        lblTotalSaldo.Refresh()

        Dim mCentre As String = Trim(txtCentre.Text)
        If Trim(mCentre) = "" Then Exit Sub

        Dim mOkConn As Boolean = False
        Dim mTotalDeure As Double = 0
        Dim mTotalDeureDivisa As Double = 0
        Dim mTotalHaver As Double = 0
        Dim mTotalHaverDivisa As Double = 0

        Try
            Cursor = Cursors.WaitCursor

            ' Creem taula Temporal, buidem i (re)obrim
            If LaTemporal.CreaDbTemporal = True Then
                If LaTemporal.Extracte_BuidariObrir = True Then
                    mOkConn = True
                End If
            End If

            If mOkConn = False Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            If xOmplirComboComptes Then
                ' Sub select pel combo de comptes
                Dim xSQLComptes As String = "SELECT AssentDet.AsdCompte, First(Comptes.ComDescripció) AS xComDescripció, Count(AssentDet.AsdIdDet) AS xQuants " _
                    & "From AssentDet LEFT Join Comptes On AssentDet.AsdCompte = Comptes.ComCodi " _
                    & "Where AssentDet.AsdCentreCost Like ? Group BY " _
                    & "AssentDet.AsdCompte"

                ' A new read-only connection replaces mConn on each rebuild of the combo.
                mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
                mConn.Open()
                Dim xDataAdapter As New OleDb.OleDbDataAdapter(xSQLComptes, mConn)
                xDataAdapter.SelectCommand.Parameters.AddWithValue("@Centre", mCentre & "%")
                Dim xTable As New DataTable
                xDataAdapter.Fill(xTable)

                comboComptes.Items.Clear()
                comboComptes.Items.Add("           " & Trad("TOTS els comptes{ES}TODAS las cuentas"))
                Dim xComptesRow As DataRow
                Dim xVisualitzar As String
                Dim xQuants As String
                For Each xComptesRow In xTable.Rows
                    xVisualitzar = CStr(xComptesRow("AsdCompte"))
                    xVisualitzar = xVisualitzar.PadRight(10)
                    xVisualitzar += xComptesRow("xComDescripció")
                    xVisualitzar = xVisualitzar.PadRight(51)
                    xQuants = Format(xComptesRow("xQuants"), "#,0")
                    xQuants = xQuants.PadLeft(9)
                    xVisualitzar += xQuants
                    comboComptes.Items.Add(xVisualitzar)
                Next
                ' After a rebuild the filter always starts on "all accounts".
                comboComptes.Text = CStr(comboComptes.Items(0))
            End If

            ' Sub select pel DGV1
            Dim xSQL As String = "SELECT AssentCap.*, AssentDet.*, IIf(IsNull(AsdnNota),'',Trim(Left(AsdnNota,200))) AS xHiHaNota, Comptes.ComDescripció FROM ((AssentCap LEFT JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap) LEFT JOIN AssentDetNotes ON AssentDet.AsdIdDet = AssentDetNotes.AsdnIdDet) LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi WHERE AsdCentreCost like ?"
            ' Si s'ha triat un compte, filtrem per aquest compte
            Dim xCompte As String = Trim(Strings.Left(comboComptes.Text, 10))
            ' A chosen account adds an exact match on top of the centre prefix.
            If xCompte <> "" Then
                xSQL &= " And AsdCompte = ?"
            End If

            ' Concatenating AscDiari with '' turns a null journal into an empty string for
            ' sorting.
            xSQL &= " Order by AscData, AscTipus, AscDiari & '', " _
                & "AscNúmero, AsdLínia"

            Dim xDataAdapter2 As New OleDb.OleDbDataAdapter(xSQL, mConn)
            xDataAdapter2.SelectCommand.Parameters.AddWithValue("@Centre", mCentre & "%")
            ' OleDb parameters are positional, so the centre must be added before the account to
            ' match the order of the question marks.
            If xCompte <> "" Then xDataAdapter2.SelectCommand.Parameters.AddWithValue("@Compte", xCompte)
            Dim xTable2 As New DataTable
            xDataAdapter2.Fill(xTable2)

            Dim xAssentamentRow As DataRow
            Dim xCanviDivisa As Double = 0

            ' Per cada registre afegim una Row a la taula temporal
            For Each xAssentamentRow In xTable2.Rows
                With xAssentamentRow

                    ' The exchange rate is worked out only with the currency option; otherwise it
                    ' stays 0. For example, an amount of 100 with a currency amount of 110 gives
                    ' 1.1, and a zero amount gives 0 to avoid dividing by zero.
                    If LaActual.OpcióDivisa Then
                        If NullToZero(.Item("AsdImport")) = 0 Then
                            xCanviDivisa = 0
                        Else
                            xCanviDivisa = Divideix(CDbl(.Item("AsdImportDivisa")), CDbl(.Item("AsdImport")))
                        End If
                    End If

                    ' An empty AscTipus is stored as "Q". A line with AsdDH "D" puts its amount in
                    ' the debit column and 0 in credit, and any other value does the reverse; for
                    ' example, 50 marked "H" gives debit 0 and credit 50. The currency amounts are
                    ' split the same way, and the balance arguments are 0 because the balances are
                    ' written after sorting.
                    LaTemporal.Extracte_AddRecord(0,
                        (.Item("AscDiari") & ""),
                        CDbl(.Item("AscNúmero")),
                        CLng(.Item("AscIdCap")),
                        CDate(.Item("AscData")), CStr(IIf((.Item("AscTipus") & "") = "", "Q", .Item("AscTipus"))),
                        CLng(.Item("AsdIdDet")), CDbl(.Item("AsdLínia")),
                        CStr(.Item("AsdCompte") & ""), CStr(.Item("ComDescripció") & ""),
                        CStr(.Item("AsdCentreCost") & ""), CStr(.Item("AsdDescripció") & ""),
                        Trim(CStr(.Item("AsdControl") & "")),
                        CStr(.Item("AsdDH") & ""),
                        CDbl(.Item("AsdImport")),
                        CDbl(IIf((.Item("AsdDH") & "") = "D", .Item("AsdImport"), 0)),
                        CDbl(IIf((.Item("AsdDH") & "") = "D", 0, .Item("AsdImport"))),
                        0, CBool(.Item("AsdVerificat")),
                        CDbl(.Item("AsdImportDivisa")),
                        CDbl(IIf((.Item("AsdDH") & "") = "D", .Item("AsdImportDivisa"), 0)),
                        CDbl(IIf((.Item("AsdDH") & "") = "D", 0, .Item("AsdImportDivisa"))),
                        0, CStr(.Item("AsdIdDivisa") & ""), CStr(.Item("AsdTipus") & ""),
                        CStr(.Item("xHiHaNota")), xCanviDivisa)

                    ' Totals follow the same rule: only "D" adds to debit, and every other value
                    ' adds to credit.
                    If .Item("AsdDH") = "D" Then
                        mTotalDeure += .Item("AsdImport")
                    Else
                        mTotalHaver += .Item("AsdImport")
                    End If
                End With
            Next

            xTable2.Dispose()
            xDataAdapter2.Dispose()

            ' Ordenació final
            mConn.Close()
            ' The default order is the same as the date option; each checked option replaces it,
            ' and the final keys always keep equal values in journal number and line order.
            Dim xOrdre As String = "Extr_AscData, Extr_AscTipus, Extr_Comparada, Extr_AscDiari & '', " _
                & "Extr_AscNúmero, Extr_AsdLínia"
            If optData.Checked Then
                xOrdre = "Extr_AscData, Extr_AscTipus, Extr_Comparada, Extr_AscDiari & '', " _
                    & "Extr_AscNúmero, Extr_AsdLínia"
            End If
            If optNúmero.Checked Then
                xOrdre = "Extr_Comparada, Extr_AscDiari & '', " _
                    & "Extr_AscNúmero, Extr_AsdLínia"
            End If
            If optImport.Checked Then
                xOrdre = "Extr_AsdImport, Extr_AscData, Extr_Comparada, Extr_AscDiari & '', " _
                    & "Extr_AscNúmero, Extr_AsdLínia"
            End If
            If optControl.Checked Then
                xOrdre = "Extr_AsdControl & '', Extr_AscData, Extr_Comparada, Extr_AscDiari & '', " _
                    & "Extr_AscNúmero, Extr_AsdLínia"
            End If
            If optDescripció.Checked Then
                xOrdre = "Extr_AsdDescripció & '', Extr_AscData, Extr_Comparada, Extr_AscDiari & '', " _
                    & "Extr_AscNúmero, Extr_AsdLínia"
            End If
            ' The running balance below is computed after this sort, so it follows whichever order
            ' was chosen, for example ascending amount when optImport is checked.
            LaTemporal.Extracte_Refrescar(xOrdre)

            ' The currency totals stay 0 in this method, so the labels show base amounts; the
            ' balance is debit minus credit, for example 300 minus 120 gives 180.
            lblTotalDeure.Text = Format(mTotalDeure + mTotalDeureDivisa, LaActual.NumFormat)
            lblTotalDeure.Refresh()
            lblTotalHaver.Text = Format(mTotalHaver + mTotalHaverDivisa, LaActual.NumFormat)
            lblTotalHaver.Refresh()
            lblTotalSaldo.Text = Format(mTotalDeure + mTotalDeureDivisa - mTotalHaver - mTotalHaverDivisa, LaActual.NumFormat)
            lblTotalSaldo.Refresh()

            ' BindingSource
            BS_DGV.DataSource = LaTemporal.ExtracteTable

            ' BindingNavigator
            BN_DGV.BindingSource = BS_DGV

            ' DataGridView 
            dgv1.DataSource = BS_DGV
            zConfigurarDGV()
            dgv1.Refresh()

            ' DataGridView - última fila i primera columna a la vista
            If dgv1.Rows.Count > 0 Then
                mDGV1_Fila = dgv1.Rows.Count - 1
                If Not mDGV1_Fila < 0 Then dgv1.CurrentCell = dgv1.Item(mDGV1_PrimeraColumnaVisible, mDGV1_Fila)
            End If

            ' Extracte de Cost - Txt de Deure, Haver i Saldo
            Dim xID_Grup As String = ""
            Dim xDeure As Double = 0
            Dim xDeureDivisa As Double = 0

            ' Rows are walked in table order: debits add and every other side subtracts, rounding
            ' to two decimals at each step. For example, D 100.00, H 30.25 and D 5.10 give
            ' balances of 100, 69.75 and 74.85.
            For Each LaTemporal.ExtracteRow In LaTemporal.ExtracteTable.Rows
                With LaTemporal.ExtracteRow
                    If .Item("Extr_AsdDH") = "D" Then
                        xDeure = Math.Round(xDeure + .Item("Extr_AsdImport"), 2)
                        xDeureDivisa = Math.Round(xDeureDivisa + .Item("Extr_AsdImportDivisa"), 2)
                    Else
                        xDeure = Math.Round(xDeure - .Item("Extr_AsdImport"), 2)
                        xDeureDivisa = Math.Round(xDeureDivisa - .Item("Extr_AsdImportDivisa"), 2)
                    End If
                    .Item("Extr_Saldo") = Math.Round(xDeure, 2)
                    .Item("Extr_SaldoDivisa") = Math.Round(xDeureDivisa, 2)
                End With
            Next

            ' Repaints so the balances written after binding appear.
            dgv1.Refresh()

            ' Set only after everything succeeded; from here on combo changes trigger reloads.
            mDGV1Carregat = True
            Cursor = Cursors.Default
            dgv1.Focus()

        Catch ex As Exception
            Cursor = Cursors.Default
            ' On failure the connection is closed and mDGV1Carregat stays False, so the combo
            ' stays inert until a load succeeds.
            If Not IsNothing(mConn) Then mConn.Close()
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zConfigurarDGV()
        Try
            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' ordenació desactivada
            For Each xColumna As DataGridViewColumn In dgv1.Columns
                ' Header sorting is disabled because the running balance is valid only for the
                ' order produced by Extracte_Refrescar; ordering is done through the option
                ' buttons.
                xColumna.SortMode = DataGridViewColumnSortMode.NotSortable
                xColumna.ReadOnly = True
            Next
            Dim xI As Integer = 0
            ' Everything is hidden first; each configured column below is then shown and given the
            ' next DisplayIndex, so any column not listed stays hidden.
            For Each xColumna As DataGridViewColumn In dgv1.Columns
                xColumna.Visible = False
            Next
            With dgv1.Columns("Extr_AscData")
                .Width = 70
                .DefaultCellStyle.Format = "dd/MM/yyyy" ' Aixó retorna una data sense hora
                .HeaderText = Trad(8, "Data")
                .Visible = True
                .DisplayIndex = xI
                xI += 1
                ' Recorded for placing the current cell after a load.
                mDGV1_PrimeraColumnaVisible = .Index
            End With

            With dgv1.Columns("Extr_AscDiari")
                .Width = 40
                .HeaderText = Trad(51, "diari", True)
                ' The journal column appears only with the multi-journal option.
                .Visible = LaActual.OpcióMultiDiari
                .DisplayIndex = xI
                xI += 1
            End With

            With dgv1.Columns("Extr_AscNúmero")
                .Width = 50
                .HeaderText = Trad(18.001, "Núm.")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_AsdLínia")
                .Width = 35
                .HeaderText = "lín."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_AsdCompteCodi")
                .Width = 70
                .HeaderText = Trad(9, "Compte")
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_AsdDescripció")
                .Width = 200
                .HeaderText = Trad(10, "Descripció")
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With

            With dgv1.Columns("Extr_AsdControl")
                .Width = 90
                .HeaderText = "Control"
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_Deure")
                .Width = 80
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = Trad(27, "Deure")
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_Haver")
                .Width = 80
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = Trad(28, "Haver")
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_Saldo")
                .Width = 80
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = "Saldo"
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_AsdImportDivisa")
                .Width = 80
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = Trad(16, "Import Divisa")
                ' The currency columns follow the currency option, while the separate currency
                ' debit and credit columns are always hidden.
                .Visible = LaActual.OpcióDivisa
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_Canvi")
                .Width = 80
                .DefaultCellStyle.Format = "0.00000"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = "1 € ="
                .Visible = LaActual.OpcióDivisa
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_DeureDivisa")
                .Width = 80
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = Trad(27, "Deure")
                .Visible = False
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_HaverDivisa")
                .Width = 80
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = Trad(28, "Haver")
                .Visible = False
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_SaldoDivisa")
                .Width = 80
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = "Saldo"
                .Visible = LaActual.OpcióDivisa
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_AsdIdDivisa")
                .HeaderText = Trad(15, "Div.")
                .Width = 35
                .Visible = LaActual.OpcióDivisa
                .DisplayIndex = xI
                xI += 1
            End With

            With dgv1.Columns("Extr_AsdCentreCost")
                .Width = 75
                .HeaderText = Trad(13, "Centre")
                ' The centre column is shown only when the typed code is shorter than the
                ' operational centre length, since only then can the prefix match several centres;
                ' for example, a length of 4 against 6 shows it.
                .Visible = (Len(txtCentre.Text) < LaActual.LongitudCentreCostOperatiu)
                .DisplayIndex = xI
                xI += 1
            End With

            With dgv1.Columns("Extr_Nota")
                .HeaderText = "Nota"
                .Width = 250
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With

            With dgv1.Columns("Extr_AscIdCap")
                .Width = 50
                ' The grey background marks the internal id columns apart from the accounting
                ' data.
                .DefaultCellStyle.BackColor = Color.LightGray
                .HeaderText = Trad(18.001, "Id.As.")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With
            With dgv1.Columns("Extr_AsdIdDet")
                .Width = 50
                .DefaultCellStyle.BackColor = Color.LightGray
                .HeaderText = "Id.Lin."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = True
                .DisplayIndex = xI
                xI += 1
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_CellFormatting1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        ' Only columns named in the cases are restyled; every other cell keeps the default style.
        Dim xColumnName As String = dgv1.Columns(e.ColumnIndex).Name
        Select Case xColumnName

            Case "Extr_Deure" ' 27 Deure

                ' The side that does not apply is hidden by painting its text in the background
                ' colour, so an "H" line shows no 0.00 under debit; a negative amount on the side
                ' that applies is shown in red.
                If dgv1.Rows(e.RowIndex).Cells("Extr_AsdDH").Value = "H" Then
                    e.CellStyle.ForeColor = e.CellStyle.BackColor
                ElseIf NullToZero(dgv1.Rows(e.RowIndex).Cells("Extr_AsdImport").Value) < 0 Then
                    e.CellStyle.ForeColor = Color.Red
                End If

            Case "Extr_Haver" ' 28 Haver

                ' Same rule mirrored for credit: hidden on "D" lines, red when the amount is
                ' negative.
                If dgv1.Rows(e.RowIndex).Cells("Extr_AsdDH").Value = "D" Then
                    e.CellStyle.ForeColor = e.CellStyle.BackColor
                ElseIf NullToZero(dgv1.Rows(e.RowIndex).Cells("Extr_AsdImport").Value) < 0 Then
                    e.CellStyle.ForeColor = Color.Red
                End If

            Case "Extr_AsdImportDivisa" ' Divisa
                ' Información de la divisa. Posem en blanc les columnes que no escauen
                If e.Value = 0 Then e.CellStyle.ForeColor = e.CellStyle.BackColor
            Case "Extr_Canvi" ' Divisa / Canvi
                ' Información de la divisa. Posem en blanc les columnes que no escauen
                If e.Value = 0 Then e.CellStyle.ForeColor = e.CellStyle.BackColor
        End Select
    End Sub
#End Region
End Class
