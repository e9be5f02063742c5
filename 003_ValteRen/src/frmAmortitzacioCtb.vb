' Lists depreciation instalments that have not yet been posted to the ledger and turns the
' selected ones into one journal entry. The grid is filled on first activation by zCarregarDGV,
' which reads the pending rows through a read-only connection held in mConn; each reload replaces
' that connection, and closing the form disposes it. Editing goes through a modal detail form and
' deleting goes through the record class, and both then reload the grid. Posting first validates
' every selected row, then creates one entry header and writes debit and credit lines in one of
' three grouping modes. The option buttons that choose the mode also re-sort the grid by that
' mode's grouping key.
Imports System.Data.OleDb

''' <summary>
''' Keeps no instalment data of its own beyond the open connection and the first-activation flag;
''' every posting step reloads the records from the database by id.
''' </summary>
Public Class frmAmortitzacioCtb

    'Esta variable se utiliza para reconocer la primera activación del formulario
    Dim mPrimeraActivació As Boolean

    ''' <summary>
    ''' Backs the grid's data adapter and stays open while the form is shown; zCarregarDGV disposes
    ''' any previous instance before opening a new one, and FormClosing disposes the last.
    ''' </summary>
    Dim mConn As OleDbConnection


#Region ""
    ''' <summary>
    ''' The grid is filled here rather than in Load, and only once: the flag is cleared before
    ''' zCarregarDGV, so later activations (for example returning from the modal detail form) do not
    ''' reload; reloads after changes are requested explicitly by xEditar and xEliminarDet.
    ''' </summary>
    Private Sub frmAmortitzacioCtb_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False
                zCarregarDGV()
            End If
        Catch ex As Exception
            ' Also reports a failure to open the connection, because zCarregarDGV opens it outside
            ' its own Try block.
            MsgBox(Name & "_Activated" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmAmortitzacioCtb_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the current geometry under the form's Name so the FormSetting calls in Load can
        ' restore it next time.
        FormSettingsDesar(Name, Left, Top, Width, Height)
        ' mConn is Nothing if the form closes before its first activation, hence the check.
        If mConn IsNot Nothing Then mConn.Dispose()
    End Sub

    ''' <summary>
    ''' Prepares layout, translated captions and the diary combo, but leaves the grid empty; data
    ''' only arrives on first activation.
    ''' </summary>
    Private Sub frmAmortitzacioCtb_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Must be set before checking optAgrupNo, whose CheckedChanged handler then skips
            ' sorting: the grid has no columns yet, so dgvDet.Columns("ADId") would return
            ' Nothing.
            mPrimeraActivació = True

            ' Default mode is one debit/credit pair per instalment; this also fires
            ' optAgrupNo_CheckedChanged, which finds no rows to select yet.
            optAgrupNo.Checked = True

            ' Restores geometry saved in FormClosing; the position calls receive three quarters of
            ' pbYmax and pbXmax, the size calls the full values.
            Me.Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Name, 1000, 700, pbXmax)
            Me.Height = FormSettingHeight(Name, 600, 600, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, True)
            'traducció dels controls del formulari
            For Each ctl In Me.Controls
                ' Controls with an empty Tag keep their designer text.
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                ' Only direct children of the form and one level inside controls whose name starts
                ' with "grp" are translated; LCase makes that prefix test case-insensitive, and
                ' deeper nesting is not visited.
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                    For Each c In ctl.Controls
                        If c.tag <> "" Then
                            c.text = Trad(c.tag, c.text, False)
                        End If
                    Next
                End If
            Next

            mPrimeraActivació = True

            ' Posting later reads the diary id from the first two characters of this combo's text,
            ' so each item's text must begin with that id.
            LaActual.DiarisOmplirCombo(comboDiaris)


            ' The combo is only shown with the multi-diary option, but posting still reads
            ' comboDiaris.Text when it is hidden.
            comboDiaris.Visible = LaActual.OpcióMultiDiari
            LabelDiaris.Visible = LaActual.OpcióMultiDiari

        Catch ex As Exception
            MsgBox(Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Carregar DGV"
    ''' <summary>
    ''' Rebuilds the grid from scratch on every call: new connection, query, column layout, then
    ''' moves the current cell to the row whose ADId equals xAdId, if one is shown.
    ''' </summary>
    Private Sub zCarregarDGV(Optional xAcId As Long = 0, Optional xAdId As Long = 0)

        If mConn IsNot Nothing Then mConn.Dispose()
        ' The connection is opened outside the Try below, so an open failure goes to the caller's
        ' handler instead of this method's message.
        mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
        mConn.Open()

        Dim mSQLSelect As String

        Try
            Dim mDataTable As New DataTable
            Dim mDataAdapter As New OleDbDataAdapter

            ' Only instalments with ADAsdIdDet = 0 are returned; posting stores the created entry
            ' line id there, so posted rows drop out on the next load. The LEFT JOIN keeps
            ' instalments whose header row is missing, with null header columns. xDespesaCC joins
            ' expense account and cost centre into one sort key for the expense grouping. xPercent
            ' annualises the instalment: import 100, acquisition 1200, 6 months gives
            ' 100/1200*100*(6/12) = 4.17, and an acquisition value of 0 yields 0 instead of
            ' dividing by zero.
            mSQLSelect = "SELECT AmortDet.*, AmortCap.ACValorAdquisicio, AmortCap.AcMesos, AmortCap.ACCompteAmortAcum, AmortCap.ACCompteDespesa, AmortCap.ACCentreCost, " &
                          " AmortCap.ACCompteDespesa & AmortCap.ACCentreCost as xDespesaCC, " &
                          " iif([ACValorAdquisicio]=0,0,[ADImport]/[ACValorAdquisicio]*100*(AmortCap.AcMesos/12))AS xPercent" &
                          " FROM AmortDet LEFT JOIN AmortCap ON AmortDet.ADACId = AmortCap.ACId" &
                          " Where ADAsdIdDet=0 "

            ' Fill uses the already open mConn and leaves it open.
            mDataAdapter = New OleDbDataAdapter(mSQLSelect, mConn)

            mDataTable = New DataTable
            mDataAdapter.Fill(mDataTable)

            'Configurem BindingNavigator y BindingSource
            With BN_Detall
                ' Adding is hidden on the navigator, and so is its delete button; deletion goes
                ' through xEliminarDet, which asks for confirmation.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_Detall
            End With

            'Configurem el DataGridView
            dgvDet.ReadOnly = True

            'Definim el Dataview
            mDataTable.DefaultView.Sort = "ADId DESC"

            'Enllacem el BindingSourceCap amb la DataTable de l'Assentament
            BS_Detall.DataSource = mDataTable

            'Enllacem el DataGridView amb el BindingSource()
            dgvDet.DataSource = BS_Detall

            'Amaguem tots els camps
            For Each mDataGridViewColumn As DataGridViewColumn In dgvDet.Columns
                ' Every column from the query is hidden first, so AmortDet.* fields and the
                ' computed xPercent and xDespesaCC stay invisible unless a block below shows them;
                ' the hidden sort keys remain usable by the option handlers.
                mDataGridViewColumn.Visible = False
            Next
            ' mOrdre hands each shown column the next DisplayIndex, so the order of the blocks
            ' below is the order on screen; inserting a block shifts the ones after it.
            Dim mOrdre As Integer = 0

            ' Column names must match the query's field names exactly; an unknown name returns
            ' Nothing, the With block throws, and the Catch below reports it.
            With dgvDet.Columns("ADId")
                .DisplayIndex = mOrdre
                .Visible = True
                .Width = 40
                .HeaderText = "ID"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            mOrdre = mOrdre + 1
            With dgvDet.Columns("ADData")
                .DisplayIndex = mOrdre
                .Visible = True
                .Width = 68
                ' Header captions go through Trad, some with a numeric tag and Catalan fallback,
                ' others with a "{ES}"-separated Catalan/Spanish string.
                .HeaderText = Trad(8, "Data", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            mOrdre = mOrdre + 1
            With dgvDet.Columns("ACCompteAmortAcum")
                .DisplayIndex = mOrdre
                .Visible = True
                .Width = 80
                .HeaderText = "Amort. Acum."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            mOrdre = mOrdre + 1
            With dgvDet.Columns("ACCompteDespesa")
                .DisplayIndex = mOrdre
                .Visible = True
                .Width = 80
                .HeaderText = Trad("Despesa{ES}Gasto", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            mOrdre = mOrdre + 1

            With dgvDet.Columns("ACCentreCost")
                .DisplayIndex = mOrdre
                .Visible = True
                .Width = 80
                .HeaderText = Trad("Centre cost{ES}Centro coste", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            mOrdre = mOrdre + 1
            With dgvDet.Columns("ADImport")
                .DisplayIndex = mOrdre
                .Visible = True
                .Width = 80
                .HeaderText = Trad(11, "Import", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Amounts show a thousands separator and always two decimals.
                .DefaultCellStyle.Format = "#,0.00"
            End With
            mOrdre = mOrdre + 1
            With dgvDet.Columns("ADObservacio")
                .DisplayIndex = mOrdre
                .Visible = True
                .Width = 150
                .HeaderText = Trad(82, "Observacions", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            dgvDet.Visible = True

            'Seleccionem l el Id d'Amortització que ens passin
            If mDataTable.Rows.Count > 0 Then
                'Posem el CurrentRow.
                Dim xRowIndex As Integer = mDataTable.DefaultView.Find(xAdId)
                ' DefaultView.Find searches on the view's sort key, which is why "ADId DESC" is
                ' set before binding; it returns the row's position in that sorted view, which is
                ' also the grid row index because the grid shows that view. It gives -1 when no
                ' ADId matches, for instance after a deletion or when xAdId is 0, and then the
                ' current cell is left where binding put it.
                If xRowIndex >= 0 Then
                    dgvDet.CurrentCell = dgvDet.Item(dgvDet.Columns("ADId").Index, Math.Max(0, xRowIndex))
                End If
            End If
        Catch ex As Exception
            ' The connection stays open even when this fails, and the next call disposes it.
            MsgBox(Name & " zCarregarDGV" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Opens the detail form modally for the current row, passing the header id, detail id and edit
    ''' flag, then reloads and asks for the same ADId; if the detail form removed or posted that
    ''' row, Find fails and no row is reselected. Does nothing when the grid has no current row.
    ''' </summary>
    Private Sub xEditar(xEdit As Boolean)
        Try
            If Not IsNothing(dgvDet.CurrentRow) Then
                ' DBNull ids become 0, so a row with empty ids passes 0 to the detail form.
                Dim mAdId As Long = IIf(IsDBNull(dgvDet.CurrentRow.Cells("ADId").Value), 0, dgvDet.CurrentRow.Cells("ADId").Value)
                Dim mAcid As Long = IIf(IsDBNull(dgvDet.CurrentRow.Cells("ADACId").Value), 0, dgvDet.CurrentRow.Cells("ADACId").Value)

                Dim mfrmAmortitzacioDet As New frmAmortitzacioDet
                With mfrmAmortitzacioDet
                    .mAcId = mAcid
                    .mAdId = mAdId
                    .mEditar = xEdit
                    .ShowDialog()
                End With

                ' Reloads after the dialog closes whatever the user did there, since the detail
                ' form may have changed the data shown.
                zCarregarDGV(mAcid, mAdId)

            End If
        Catch ex As Exception
            MsgBox("frmAmortitzacions.xEditar" & fCR(1) & ex.Message,
                MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button and a double-click on the grid both open the detail form in edit mode.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        xEditar(True)

    End Sub

    Private Sub dgvDet_DoubleClick(sender As Object, e As EventArgs) Handles dgvDet.DoubleClick

        xEditar(True)

    End Sub

    ''' <summary>
    ''' Loads the instalment again by id instead of trusting the grid values; an ADId of 0 after
    ''' Carregar is treated as not found and nothing is asked.
    ''' </summary>
    Private Sub xEliminarDet()
        Try
            'Si la línea del que estem situats és =0 avortem el procès
            If Not IsNothing(dgvDet.CurrentRow) Then
                ' The cell value is converted to Long implicitly; a DBNull here throws and is
                ' reported by the Catch below.
                Dim mId As Long = dgvDet.CurrentRow.Cells("ADId").Value
                Dim mAmortDet As New clsGWAmortDet
                Dim mAmortDetAux As New clsGWAmortDet
                With mAmortDet
                    .Carregar(LaActual, mId)

                    If .ADId <> 0 Then

                        Dim mMissatge As String = Trad("Segur que voleu eliminar TOTA aquesta amortització ?{ES}Seguro que desea eliminar TODA esta amortización ?", "", False) & fCR(1)
                        ' The confirmation shows number, date, observation and amount with the
                        ' currency symbol, so the user can check the row before deleting.
                        mMissatge = mMissatge & "Num. " & .ADId & fCR(1) & .ADData & fCR(1) & .ADObservacio & Format(.ADImport, "#,0.00") & " " & LaActual.SímbolMoneda

                        ' DefaultButton2 makes No the default, so pressing Enter cancels; the grid
                        ' is reloaded only when Eliminar reports success.
                        If MsgBox(mMissatge, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            If .Eliminar(LaActual) Then
                                zCarregarDGV()
                            End If
                        End If

                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(Name & " btnEliminar_Click" & fCR(1) & ex.Message,
                MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        xEliminarDet()
    End Sub

    ''' <summary>
    ''' Works in two passes over SelectedRows: the first only validates accounts and cost centres,
    ''' so a rejected row stops the process before any header or line exists; the second creates the
    ''' header and lines in the chosen grouping mode.
    ''' </summary>
    Private Sub btGeneraAssentament_Click(sender As Object, e As EventArgs) Handles btGeneraAssentament.Click

        Try
            ' With no current row the user is warned only if the grid has rows; an empty grid
            ' exits silently.
            If IsNothing(dgvDet.CurrentRow) Then
                If dgvDet.Rows.Count > 0 Then MsgBox(Trad("Seleccioneu una o més amortitzacions a comptabilitzar{ES}Seleccione una o más amortizaciones a contabilizar", "", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim mClsGWAmortCap As New clsGwAmortCap
            Dim mClsGwAmortDet As New clsGWAmortDet
            Dim mClsGwAssentCap As New clsGwAssentCap
            Dim mClsGwAssentDet As New clsGwAssentDet
            Dim mLiniaDetall As Integer = 1
            Dim mClsGwAssentDetADespeses As New clsGwAssentDet
            Dim mClsGwAssentDetAAmortAcum As New clsGwAssentDet
            ' Remembers a Yes to the default cost centre question, so it is asked at most once per
            ' posting run.
            Dim mRespostaCentresCost As Boolean = False

            Dim mMissatge As String

            'Si no hi ha cap fila marcada, marquem la que apunta
            If dgvDet.SelectedRows.Count = 0 Then dgvDet.CurrentRow.Selected = True

            'Preguntem si en vol generar un
            mMissatge = Trad("Nombre d'amortitzacions seleccionades: {ES}Número de amortizaciones seleccionadas: ", "", False) & dgvDet.SelectedRows.Count & fCR(2) &
                Trad("Voleu fer-ne la comptabilització?{ES}Desea proceder a su contabilización ?", "", False)

            If MsgBox(mMissatge, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

            ' Every exit and message below first resets the cursor, so a cancelled or failed run
            ' does not leave the wait cursor showing.
            Cursor = Cursors.WaitCursor

            Dim mCompte As New clsGwCompte
            Dim mCentreCost As New clsGwCentreCost

            For Each mFilaSel As DataGridViewRow In dgvDet.SelectedRows
                ' The validation pass reloads each instalment and then its header by id from the
                ' database.
                mClsGwAmortDet.Carregar(LaActual, mFilaSel.Cells("ADId").Value)
                'Carreguem Fitxa de comptabilització i Assentament i comptes
                mClsGWAmortCap.Carregar(LaActual, mClsGwAmortDet.ADACId, Nothing)

                ' A rejected accumulated-depreciation account ends the whole run; nothing has been
                ' written at this point.
                mCompte.Carregar(LaActual, mClsGWAmortCap.ACCompteAmortAcum, Nothing)
                If Not mCompte.ComÉsOperatiu Then
                    Cursor = Cursors.Default
                    MsgBox(Trad("Compte incorrecte: {ES}Cuenta incorrecta: ", "", False) & mClsGWAmortCap.ACCompteAmortAcum & " partida: " & mClsGWAmortCap.ACDescripcioBe, MsgBoxStyle.OkOnly)
                    Exit Sub
                End If

                ' After this call mCompte holds the expense account, so the cost centre test below
                ' applies to the expense account, the only side that gets a cost centre.
                mCompte.Carregar(LaActual, mClsGWAmortCap.ACCompteDespesa, Nothing)
                If Not mCompte.ComÉsOperatiu Then
                    Cursor = Cursors.Default
                    MsgBox(Trad("Compte incorrecte: {ES}Cuenta incorrecta: ", "", False) & mClsGWAmortCap.ACCompteDespesa & " partida: " & mClsGWAmortCap.ACDescripcioBe, MsgBoxStyle.OkOnly)
                    Exit Sub
                End If

                'Mirem si ha de dur centre de cost i si el te
                If LaActual.OpcióCostos Then
                    ' Checked only with the cost option on and an expense account that requires a
                    ' centre; an empty CenCodi after loading counts as missing. No cancels the
                    ' whole run; Yes is remembered, later missing codes pass without asking, and
                    ' their lines take CentreCostPredeterminat.
                    If mCompte.ComCalCentreCost Then
                        mCentreCost.Carregar(LaActual, mClsGWAmortCap.ACCentreCost, Nothing)
                        If mCentreCost.CenCodi = "" And Not mRespostaCentresCost Then
                            Cursor = Cursors.Default
                            If MsgBox(Trad(157.201, "Falta un codi de centre de cost", False) & " partida: " & mClsGWAmortCap.ACDescripcioBe & fCR(1) &
                                      Trad(1054.853, "Voleu aplicar-hi el centre de cost predeterminat?", False), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                Exit Sub
                            Else
                                mRespostaCentresCost = True
                            End If
                        End If
                    End If
                End If
            Next

            mClsGwAssentCap.ClsComptabilitat = LaActual
            ' The diary id is the trimmed first two characters of the combo text, e.g. "3 -
            ' General" gives "3"; it is written into LaActual.DiariActiuId before the new entry
            ' number is looked up for that diary.
            LaActual.DiariActiuId = Trim(Microsoft.VisualBasic.Left(comboDiaris.Text, 2))
            mClsGwAssentCap.BuscarNouAscNúmero(LaActual.DiariActiuId, False, Nothing)
            ' The entry date comes from the current row's ADData, not from each selected row, so
            ' all posted instalments land on that single date.
            mClsGwAssentCap.AscData = dgvDet.CurrentRow.Cells("ADData").Value

            mClsGwAssentCap.AscDiari = LaActual.DiariActiuId

            'Creem nou assentament capçalera i línies de detall 
            If mClsGwAssentCap.CrearNouAssentCap() Then

                'Opció 1 generem un assentatment per cada operació
                If optAgrupNo.Checked Then
                    For Each mFilaSel As DataGridViewRow In dgvDet.SelectedRows

                        mClsGwAmortDet.Carregar(LaActual, mFilaSel.Cells("ADId").Value)
                        'Carreguem Fitxa de comptabilització i Assentament i comptes
                        mClsGWAmortCap.Carregar(LaActual, mClsGwAmortDet.ADACId, Nothing)

                        ' An ADId of 0 after Carregar is treated as not found and the row is
                        ' skipped without writing any line.
                        If mClsGwAmortDet.ADId <> 0 Then

                            With mClsGwAssentDet
                                .Buidar()
                                .AsdIdCap = mClsGwAssentCap.AscIdCap        'referència a la capçalera
                                .AsdLínia = mLiniaDetall
                                .AsdCompte = mClsGWAmortCap.ACCompteDespesa
                                ' A cost centre is set only with the cost option on; an empty
                                ' header value falls back to CentreCostPredeterminat.
                                If LaActual.OpcióCostos Then .AsdCentreCost = IIf(mClsGWAmortCap.ACCentreCost = "", LaActual.CentreCostPredeterminat, mClsGWAmortCap.ACCentreCost)
                                .AsdDH = "D"
                                ' Left(…, 35) cuts the text: the prefix and the two-digit-year
                                ' date take 24 characters, leaving 11 for the asset description.
                                .AsdDescripció = Microsoft.VisualBasic.Left("( Datainici - " & Format(mClsGwAmortDet.ADData, "dd/MM/yy") & " )" & mClsGWAmortCap.ACDescripcioBe, 35)
                                ' The control text links the line to the header and instalment
                                ' ids, e.g. "7 / 42".
                                .AsdControl = mClsGwAmortDet.ADACId & " / " & mClsGwAmortDet.ADId
                                .AsdImport = mClsGwAmortDet.ADImport
                                .AsdTipus = "" 'Si poso una "A" em fa el asentament com que és per centre de cost. A banda em canvia el debe o haber.
                                .clsAssentCap = mClsGwAssentCap

                                ' Exiting here leaves the header, lines and instalment updates
                                ' saved earlier in this run in place; nothing in this method
                                ' removes them.
                                If Not .CrearNouAssentDet(Nothing) Then
                                    Cursor = Cursors.Default
                                    Exit Sub
                                End If
                            End With
                            mClsGwAssentDet.AcumularAssentament(1)
                            mLiniaDetall += 1

                            'Creem l'altre apunt amb el compte d'amortització acumulada
                            With mClsGwAssentDet
                                .Buidar()
                                .AsdIdCap = mClsGwAssentCap.AscIdCap        'referència a la capçalera
                                .AsdLínia = mLiniaDetall
                                .AsdCompte = mClsGWAmortCap.ACCompteAmortAcum
                                ' The credit side never carries a cost centre.
                                .AsdCentreCost = ""
                                .AsdDH = "H"
                                .AsdDescripció = Microsoft.VisualBasic.Left("( Datainici - " & Format(mClsGwAmortDet.ADData, "dd/MM/yy") & " )" & mClsGWAmortCap.ACDescripcioBe, 35)
                                .AsdControl = mClsGwAmortDet.ADACId & " / " & mClsGwAmortDet.ADId
                                .AsdImport = mClsGwAmortDet.ADImport
                                .AsdTipus = "A" 'Si poso una "A" em fa el asentament com que és per centre de cost. A banda em canvia el debe o haber.
                                .clsAssentCap = mClsGwAssentCap

                                If Not .CrearNouAssentDet(Nothing) Then
                                    Cursor = Cursors.Default
                                    Exit Sub
                                End If
                            End With
                            'Acumulem l'assentament
                            mClsGwAssentDet.AcumularAssentament(1)
                            mLiniaDetall += 1

                            'Actualitzem la taula de l'amortització perqué sapiga que s'ha comptabilitzat, si hem sobrepassat l'import declarem la fitxa finalitzada.
                            If mClsGWAmortCap.ACTotalAmortitzat >= mClsGWAmortCap.ACValorAdquisicio Then
                                mClsGWAmortCap.ACFinalitzada = True
                                mClsGWAmortCap.Desar(LaActual)
                            End If

                            With mClsGwAssentDet
                                ' The instalment receives the id of the last line created for it,
                                ' the credit line; once saved, the grid query's ADAsdIdDet = 0
                                ' filter excludes it.
                                mClsGwAmortDet.ADAsdIdDet = .AsdIdDet
                            End With

                            ' mImportAnterior is set to the current amount just before saving the
                            ' instalment.
                            mClsGwAmortDet.mImportAnterior = mClsGwAmortDet.ADImport
                            mClsGwAmortDet.Desar(LaActual)
                        End If
                    Next
                End If

                'Opció 2 Agrupem per comptes de despeses
                If optAgrupDespesa.Checked Then

                    'Recorrem tots els apunts de despesa
                    With mClsGwAssentDetADespeses
                        .Buidar()
                        ' "@" marks that no group is open yet, so the first row opens a group
                        ' without writing anything.
                        .AsdCompte = "@"
                    End With

                    For Each mFilaSel As DataGridViewRow In dgvDet.SelectedRows

                        mClsGwAmortDet.Carregar(LaActual, mFilaSel.Cells("ADId").Value)
                        'Carreguem Fitxa de comptabilització i Assentament i comptes
                        mClsGWAmortCap.Carregar(LaActual, mClsGwAmortDet.ADACId, Nothing)

                        With mClsGwAssentDetADespeses
                            'Mirem si es un compte i centre de cost diferent grabem i obrim un de nou

                            If .AsdCompte <> mClsGWAmortCap.ACCompteDespesa Or .AsdCentreCost <> IIf(LaActual.OpcióCostos And mClsGWAmortCap.ACCentreCost = "", LaActual.CentreCostPredeterminat, mClsGWAmortCap.ACCentreCost) Then

                                If .AsdCompte <> "@" Then

                                    ' The merged debit line takes the current mLiniaDetall, so it
                                    ' is numbered among the credit lines already written.
                                    .AsdIdCap = mClsGwAssentCap.AscIdCap        'referència a la capçalera
                                    .AsdLínia = mLiniaDetall
                                    .AsdDH = "D"
                                    .AsdDescripció = ""
                                    .AsdControl = ""
                                    .AsdTipus = "" 'Si poso una "A" em fa el asentament com que és per centre de cost. A banda em canvia el debe o haber.
                                    .clsAssentCap = mClsGwAssentCap
                                    If Not .CrearNouAssentDet(Nothing) Then
                                        Cursor = Cursors.Default
                                        Exit Sub
                                    End If
                                    .AcumularAssentament(1)
                                    mLiniaDetall += 1
                                End If

                                'Obrim un de nou
                                .Buidar()
                                .AsdCompte = mClsGWAmortCap.ACCompteDespesa
                                If LaActual.OpcióCostos Then .AsdCentreCost = IIf(mClsGWAmortCap.ACCentreCost = "", LaActual.CentreCostPredeterminat, mClsGWAmortCap.ACCentreCost)

                            End If
                            'Acumulem import
                            .AsdImport += mClsGwAmortDet.ADImport

                        End With

                        'Creem l'altre apunt amb el compte d'amortització acumulada
                        With mClsGwAssentDet
                            .Buidar()
                            .AsdIdCap = mClsGwAssentCap.AscIdCap        'referència a la capçalera
                            .AsdLínia = mLiniaDetall
                            .AsdCompte = mClsGWAmortCap.ACCompteAmortAcum
                            .AsdCentreCost = ""
                            .AsdDH = "H"
                            .AsdDescripció = Microsoft.VisualBasic.Left("( Datainici - " & Format(mClsGwAmortDet.ADData, "dd/MM/yy") & " )" & mClsGWAmortCap.ACDescripcioBe, 35)
                            .AsdControl = mClsGwAmortDet.ADACId & " / " & mClsGwAmortDet.ADId
                            .AsdImport = mClsGwAmortDet.ADImport
                            .AsdTipus = "A" 'Si poso una "A" em fa el asentament com que és per centre de cost. A banda em canvia el debe o haber.
                            .clsAssentCap = mClsGwAssentCap

                            If Not .CrearNouAssentDet(Nothing) Then
                                Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End With

                        'Acumulem l'assentament
                        mClsGwAssentDet.AcumularAssentament(1)
                        mLiniaDetall += 1

                        'Actualitzem la taula de l'amortització perquè sapiga que s'ha comptabilitzat.
                        If mClsGWAmortCap.ACTotalAmortitzat >= mClsGWAmortCap.ACValorAdquisicio Then
                            mClsGWAmortCap.ACFinalitzada = True
                            mClsGWAmortCap.Desar(LaActual)
                        End If

                        With mClsGwAssentDet
                            mClsGwAmortDet.ADAsdIdDet = .AsdIdDet
                        End With

                        mClsGwAmortDet.mImportAnterior = mClsGwAmortDet.ADImport
                        mClsGwAmortDet.Desar(LaActual)
                    Next

                    ' Writes the last open group after the loop, e.g. the 30 on Y from the example
                    ' above; it is skipped when that total is 0, which includes the case where no
                    ' row was processed.
                    If mClsGwAssentDetADespeses.AsdImport <> 0 Then
                        With mClsGwAssentDetADespeses
                            .AsdIdCap = mClsGwAssentCap.AscIdCap        'referència a la capçalera
                            .AsdLínia = mLiniaDetall
                            .AsdDH = "D"
                            .AsdDescripció = ""
                            .AsdControl = ""
                            .AsdTipus = "" 'Si poso una "A" em fa el asentament com que és per centre de cost. A banda em canvia el debe o haber.
                            .clsAssentCap = mClsGwAssentCap
                            If Not .CrearNouAssentDet(Nothing) Then
                                Cursor = Cursors.Default
                                Exit Sub
                            End If
                            .AcumularAssentament(1)
                        End With
                    End If
                End If

                'Opció 3 Agrupem per comptes d'amortització acumulada
                If optAgrupAmortAcum.Checked Then

                    With mClsGwAssentDetAAmortAcum
                        .Buidar()
                        .AsdCompte = "@"
                    End With

                    For Each mFilaSel As DataGridViewRow In dgvDet.SelectedRows

                        mClsGwAmortDet.Carregar(LaActual, mFilaSel.Cells("ADId").Value)
                        'Carreguem Fitxa de comptabilització i Assentament i comptes
                        mClsGWAmortCap.Carregar(LaActual, mClsGwAmortDet.ADACId, Nothing)

                        With mClsGwAssentDetAAmortAcum
                            'Mirem si es un compte diferent grabem i obrim un de nou

                            If .AsdCompte <> mClsGWAmortCap.ACCompteAmortAcum Then

                                ' "@" again means no group is open, so the first row only opens
                                ' one.
                                If .AsdCompte <> "@" Then

                                    .AsdIdCap = mClsGwAssentCap.AscIdCap        'referència a la capçalera
                                    .AsdLínia = mLiniaDetall
                                    .AsdDH = "H"
                                    .AsdDescripció = ""
                                    .AsdControl = ""
                                    .AsdTipus = "" 'Si poso una "A" em fa el asentament com que és per centre de cost. A banda em canvia el debe o haber.
                                    .clsAssentCap = mClsGwAssentCap
                                    If Not .CrearNouAssentDet(Nothing) Then
                                        Cursor = Cursors.Default
                                        Exit Sub
                                    End If
                                    .AcumularAssentament(1)
                                    mLiniaDetall += 1
                                End If

                                'Obrim un de nou
                                .Buidar()
                                .AsdCompte = mClsGWAmortCap.ACCompteAmortAcum

                            End If
                            'Acumulem import
                            .AsdImport += mClsGwAmortDet.ADImport

                        End With

                        'Al compte de despesa no agrupem l'import per apunt
                        With mClsGwAssentDet
                            .Buidar()
                            .AsdIdCap = mClsGwAssentCap.AscIdCap        'referència a la capçalera
                            .AsdLínia = mLiniaDetall
                            .AsdCompte = mClsGWAmortCap.ACCompteDespesa
                            If LaActual.OpcióCostos Then .AsdCentreCost = IIf(mClsGWAmortCap.ACCentreCost = "", LaActual.CentreCostPredeterminat, mClsGWAmortCap.ACCentreCost)
                            .AsdDH = "D"
                            .AsdDescripció = Microsoft.VisualBasic.Left("( Datainici - " & Format(mClsGwAmortDet.ADData, "dd/MM/yy") & " )" & mClsGWAmortCap.ACDescripcioBe, 35)
                            .AsdControl = mClsGwAmortDet.ADACId & " / " & mClsGwAmortDet.ADId
                            .AsdImport = mClsGwAmortDet.ADImport
                            .AsdTipus = "A" 'Si poso una "A" em fa el asentament com que és per centre de cost. A banda em canvia el debe o haber.
                            .clsAssentCap = mClsGwAssentCap

                            If Not .CrearNouAssentDet(Nothing) Then
                                Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End With

                        'Acumulem l'assentament
                        mClsGwAssentDet.AcumularAssentament(1)
                        mLiniaDetall += 1

                        'Actualitzem la taula de l'amortització perquè sapiga que s'ha comptabilitzat.
                        If mClsGWAmortCap.ACTotalAmortitzat >= mClsGWAmortCap.ACValorAdquisicio Then
                            mClsGWAmortCap.ACFinalitzada = True
                            mClsGWAmortCap.Desar(LaActual)
                        End If

                        With mClsGwAssentDet
                            mClsGwAmortDet.ADAsdIdDet = .AsdIdDet
                        End With

                        mClsGwAmortDet.mImportAnterior = mClsGwAmortDet.ADImport
                        mClsGwAmortDet.Desar(LaActual)
                    Next

                    'Últim apunt d'haber
                    If mClsGwAssentDetAAmortAcum.AsdImport <> 0 Then
                        With mClsGwAssentDetAAmortAcum
                            .AsdIdCap = mClsGwAssentCap.AscIdCap        'referència a la capçalera
                            .AsdLínia = mLiniaDetall
                            .AsdDH = "H"
                            .AsdDescripció = ""
                            .AsdControl = ""
                            .AsdTipus = "" 'Si poso una "A" em fa el asentament com que és per centre de cost. A banda em canvia el debe o haber.
                            .clsAssentCap = mClsGwAssentCap
                            If Not .CrearNouAssentDet(Nothing) Then
                                Cursor = Cursors.Default
                                Exit Sub
                            End If
                            .AcumularAssentament(1)
                        End With
                    End If
                End If

            Else
                Cursor = Cursors.Default
                ' Header creation failed, so this run has written no lines and updated no
                ' instalments.
                MsgBox(Trad("Error al crear la capçalera de l'assentament{ES}Error al crear la cabecera del asiento", "", False), MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            Cursor = Cursors.Default
            ' On success the form closes; FormClosing then saves its geometry and disposes the
            ' connection.
            MsgBox(Trad(201, "Procés finalitzat", False), MsgBoxStyle.OkOnly)

            Me.Close()

        Catch ex As Exception
            MsgBox(Name & " btGeneraAssentament" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub optAgrupDespesa_CheckedChanged(sender As Object, e As EventArgs) Handles optAgrupDespesa.CheckedChanged
        ' Sorting by the bound column reorders the grid's rows, replacing the "ADId DESC" order,
        ' so rows sharing an expense account and cost centre end up next to each other. This also
        ' runs when the option is unchecked.
        dgvDet.Sort(dgvDet.Columns("xDespesaCC"), System.ComponentModel.ListSortDirection.Ascending)
        If dgvDet.Rows.Count > 0 Then dgvDet.Rows(0).Selected = True
    End Sub

    Private Sub optAgrupAmortAcum_CheckedChanged(sender As Object, e As EventArgs) Handles optAgrupAmortAcum.CheckedChanged
        ' Sorts by accumulated-depreciation account, so rows that option 3 merges end up next to
        ' each other.
        dgvDet.Sort(dgvDet.Columns("ACCompteAmortAcum"), System.ComponentModel.ListSortDirection.Ascending)
        If dgvDet.Rows.Count > 0 Then dgvDet.Rows(0).Selected = True
    End Sub

    Private Sub optAgrupNo_CheckedChanged(sender As Object, e As EventArgs) Handles optAgrupNo.CheckedChanged
        ' Skipped while Load sets the default option, because the grid has no columns then;
        ' afterwards it restores the ADId descending order of the initial load.
        If Not mPrimeraActivació Then
            dgvDet.Sort(dgvDet.Columns("ADId"), System.ComponentModel.ListSortDirection.Descending)
        End If
        ' The first row is marked selected, so posting has a selection to work with after the
        ' sort.
        If dgvDet.Rows.Count > 0 Then dgvDet.Rows(0).Selected = True
    End Sub

End Class
