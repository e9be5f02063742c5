' Lets the user settle discounted bills in one step: it lists portfolio effects in situation 'D'
' due on or before the chosen payment date minus a margin of days, optionally only those from one
' discount account, and records them as finally collected. zCarregaDGV rebuilds the read-only grid
' and its total from the database each time the date, margin or account changes. It also stores
' mDataCobrament, which btnCobrar_Click later uses as the entry date and collection date.
' btnCobrar_Click checks two accounts per row and builds one journal entry holding two balancing
' lines per effect. It then marks each posted effect 'C' and reloads the grid so those effects
' drop out.
Imports System.Data.OleDb

Public Class frmCCBaixaCobramentDescomptats
    ''' <summary>
    ''' Set in Me_Load so that only the first activation loads the grid, after the form has been
    ''' shown.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' mDataCobrament is the picker date with no time part, and it is later reused as the posting
    ''' and collection date. mDataSelecció is the cutoff for due dates, which is that date minus the
    ''' margin in txtDiesMarge.
    ''' </summary>
    Private mDataCobrament, mDataSelecció As Date
    ''' <summary>
    ''' The adapter, the table and the connection are all recreated on every reload, so they only
    ''' hold the last query's state.
    ''' </summary>
    Private mGridAdapt As OleDb.OleDbDataAdapter
    Private mGridTable As DataTable
    Private mConn As OleDbConnection

    ''' <summary>
    ''' Activated fires each time the form regains focus, so the flag limits the grid load to the
    ''' first time. Refresh paints the form before the slow query starts.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mPrimeraActivació Then
            mPrimeraActivació = False
            Me.Refresh()
            Call zCarregaDGV()
        End If
    End Sub
    ''' <summary>
    ''' Saves the window position and size, then closes the connection in case it is still open.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mPrimeraActivació = True
        Try
            ' Restores the saved position and size, each limited by values based on the size of
            ' pbfrmMenúGeneral.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)

            'idioma
            Me.Text = Trad(Me.Tag)
            ' Translates the captions of controls that carry a Tag. Controls named grp or pan are
            ' searched one more level down, so controls nested any deeper keep their designer
            ' text.
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text)
                If LCase(Strings.Left(ctl.name, 3)) = "grp" Or LCase(Strings.Left(ctl.name, 3)) = "pan" Then
                    For Each x In ctl.Controls
                        If x.tag <> "" Then x.text = Trad(x.tag, x.text)
                    Next
                End If
            Next

            ' Carregar ccFacturesComptesDescompteBanc()
            comboCompte.Items.Clear()
            ' Item 0 is the "all" entry. Later code treats any text other than item 0 as a request
            ' to filter by account.
            comboCompte.Items.Add(Trad("Tots{ES}Todos", "Tots"))
            Dim llistaCompte() As String = LaActual.ccFacturesComptesDescompteBanc()
            If (llistaCompte IsNot Nothing) Then
                For numCompte = 0 To llistaCompte.Count - 1
                    comboCompte.Items.Add(llistaCompte(numCompte))
                Next
            End If
            ' Starts with no account filter.
            comboCompte.Text = comboCompte.Items(0)

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'funcions propies
    Private Sub zCarregaDGV()
        Try
            lblProcésEnCurs.Text = Trad("Carregant els efectes a rebaixar.....{ES}Cargando los efectos a rebajar.....")
            lblProcésEnCurs.Visible = True
            lblProcésEnCurs.Refresh()

            ' A new read-only connection is opened on every reload and closed at the end. The grid
            ' then works on a disconnected DataTable. If an error occurs before the close, the
            ' connection is closed in the Finally block.
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()

            ' The payment date is captured at load time, so changing the picker reloads the grid
            ' and refreshes this value too. For example, a payment date of the 20th with a margin
            ' of 5 selects effects due on or before the 15th.
            mDataCobrament = dtpData.Value.Date
            ' CInt throws if the margin text is not numeric. The Catch below then reports the
            ' error and the grid is not reloaded.
            mDataSelecció = mDataCobrament.AddDays(-CInt(txtDiesMarge.Text))

            'recupera els efectes afectats en un query
            Dim comanda As String
            ' Effects with situation 'D' are joined to their invoice, to the discount detail and
            ' header (the remittance, with its discount account) and to the client's description.
            ' The cutoff date is embedded as a literal produced by aSqlDate.
            comanda = "SELECT ccFactures.*, ccCartera.*, Comptes.ComDescripció, ccDescCap.DescCapId ,ccDescCap.DescCapDescompte FROM (ccDescCap RIGHT JOIN (ccFactures RIGHT JOIN (ccCartera LEFT JOIN ccDescDet ON ccCartera.CarId = ccDescDet.DescDetEfecte) ON ccFactures.FacId = ccCartera.CarFactura) ON ccDescCap.DescCapId = ccDescDet.DescDetRemesa) LEFT JOIN Comptes ON ccFactures.FacClient = Comptes.ComCodi WHERE CarSituació='D' And CarVenciment <= " & aSqlDate(mDataSelecció, True)
            If comboCompte.Text <> comboCompte.Items(0) Then
                ' OleDb parameters are positional placeholders, so the name given to AddWithValue
                ' does not matter. Only the single "?" is bound here.
                comanda = comanda & " And DescCapDescompte=?"
            End If
            comanda = comanda & " Order by CarVenciment, FacSerie, FacNúmero, CarFacturaEfecte"
            mGridAdapt = New OleDb.OleDbDataAdapter(comanda, mConn)
            If comboCompte.Text <> comboCompte.Items(0) Then
                ' Only the first nine characters of the combo text are used as the account, with
                ' spaces trimmed. The same expression is used for the total query, so the grid and
                ' the total always agree.
                mGridAdapt.SelectCommand.Parameters.AddWithValue("DescCapDescompte", Trim(Strings.Left(comboCompte.Text, 9)))
            End If
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)
            ' The grid works on a disconnected table, and clearing the filter shows every fetched
            ' row.
            BS_DGV.DataSource = mGridTable
            BS_DGV.Filter = ""
            With BN_DGV
                .BindingSource = BS_DGV
            End With
            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Every column is hidden first, and only the listed ones are shown again in the order
            ' given by n. CarId, FacDescompte and DescCapDescompte remain in the table, and
            ' btnCobrar_Click reads them from the grid cells. A column name missing from the query
            ' result throws here, which is caught below.
            For Each ctl As DataGridViewColumn In dgv1.Columns
                ctl.Visible = False
            Next

            Dim n As Integer = 0
            With dgv1.Columns("FacSerie")
                .DisplayIndex = n
                .Visible = True
                .Width = 55
                .HeaderText = "Sèrie"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            n += 1
            With dgv1.Columns("FacNúmero")
                .DisplayIndex = n
                .Visible = True
                .Width = 62
                .HeaderText = "Fact.Nº"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            n += 1
            With dgv1.Columns("CarFacturaEfecte")
                .DisplayIndex = n
                .Visible = True
                .Width = 30
                .HeaderText = "lín"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            n += 1
            With dgv1.Columns("FacData")
                .DisplayIndex = n
                .Visible = True
                .Width = 70
                .HeaderText = Trad(8, "Data", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            n += 1
            With dgv1.Columns("CarVenciment")
                .DisplayIndex = n
                .Visible = True
                .Width = 70
                .HeaderText = Trad(80, "Venciment", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            n += 1
            With dgv1.Columns("CarImport")
                .DisplayIndex = n
                .Visible = True
                .Width = 75
                .HeaderText = Trad(11, "Import", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            n += 1
            ' The currency amount and currency code columns appear only when LaActual.OpcióDivisa
            ' is true.
            With dgv1.Columns("CarImportDivisa")
                .DisplayIndex = n
                .Width = 78
                .HeaderText = Trad(16, "Import Div.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .Visible = LaActual.OpcióDivisa
            End With

            n += 1
            With dgv1.Columns("FacDivisa")
                .DisplayIndex = n
                .Width = 35
                .HeaderText = Trad(15, "Div.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Visible = LaActual.OpcióDivisa
            End With
            n += 1
            With dgv1.Columns("CarFormaPaga")
                .DisplayIndex = n
                .Visible = True
                .Width = 25
                .HeaderText = "FP"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            n += 1
            With dgv1.Columns("FacClient")
                .DisplayIndex = n
                .Visible = True
                .Width = 68
                .HeaderText = Trad(42, "Client", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            n += 1
            With dgv1.Columns("ComDescripció")
                .DisplayIndex = n
                .Visible = True
                .Width = 250
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            n += 1
            With dgv1.Columns("FacDescompte")
                .DisplayIndex = n
                .Visible = True
                .Width = 68
                .HeaderText = Trad("Cte.Dte.Cli.{ES}Cta.Dto.Cli.")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            n += 1
            With dgv1.Columns("DescCapDescompte")
                .DisplayIndex = n
                .Visible = True
                .Width = 68
                .HeaderText = Trad("Cte.Dte.Bn.{ES}Cta.Dto.Bn.")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            n += 1
            With dgv1.Columns("DescCapId")
                .DisplayIndex = n
                .Visible = True
                .Width = 50
                .HeaderText = "Remesa"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            n += 1
            With dgv1.Columns("CarObservacions")
                .DisplayIndex = n
                .Visible = True
                .Width = 150
                .HeaderText = Trad(82, "Observacions", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            dgv1.Visible = True

            'total
            comanda = "SELECT Sum(ccCartera.CarImport) AS xTotal FROM ccDescCap RIGHT JOIN (ccCartera LEFT JOIN ccDescDet ON ccCartera.CarId = ccDescDet.DescDetEfecte) ON ccDescCap.DescCapId = ccDescDet.DescDetRemesa WHERE CarSituació='D' And CarVenciment <= " & aSqlDate(mDataSelecció, True)
            If comboCompte.Text <> comboCompte.Items(0) Then
                comanda = comanda & " And DescCapDescompte=?"
            End If
            Dim mCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(comanda, mConn)
            If comboCompte.Text <> comboCompte.Items(0) Then
                mCommand.Parameters.AddWithValue("DescCapDescompte", Trim(Strings.Left(comboCompte.Text, 9)))
            End If
            ' NullToZero turns a null sum from an empty selection into zero, so the total then
            ' reads 0.00.
            txtTotal.Text = Format(NullToZero(mCommand.ExecuteScalar), "#,0.00")
            mConn.Close()
            mConn.Dispose()
            lblProcésEnCurs.Visible = False

        Catch ex As Exception
            MsgBox(Me.Name & "_zCarregaDGV" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If mConn IsNot Nothing AndAlso mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so that focus leaves the box. That fires LostFocus, which
    ''' normalises the margin and reloads the grid.
    ''' </summary>
    Private Sub txtDiesMarge_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiesMarge.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub txtDiesMarge_LostFocus(ByVal Sender As Object, ByVal e As System.EventArgs) Handles txtDiesMarge.LostFocus
        ' The text is passed through PuntToComa and then forced to a whole number before the
        ' reload. Non-numeric text throws here, because this line is outside any Try.
        txtDiesMarge.Text = CStr(CInt(PuntToComa(txtDiesMarge.Text, True)))
        Call zCarregaDGV()
    End Sub

    Private Sub dtpData_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpData.ValueChanged
        Call zCarregaDGV()
    End Sub
    Private Sub comboCompte_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboCompte.SelectedIndexChanged
        Call zCarregaDGV()
    End Sub

    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' estat starts at 1, the value of MsgBoxResult.OK. When a row fails a check, the OK/Cancel box
    ''' stores its answer in estat. OK (1) skips that row and continues, Cancel (2) stops the loop
    ''' at the next row, and vbAbort (3) stops it after a posting failure.
    ''' </summary>
    Private Sub btnCobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCobrar.Click
        Dim missatge As String = ""
        Dim NumLin As Integer = 0
        Dim comprovar As Boolean = True
        Dim estat As Integer = 1 'true
        Try
            If dgv1.Rows.Count = 0 Then Exit Sub
            missatge = Trad("Voleu marcar i comptabilitzar aquests efectes com a definitivament cobrats ?{ES}Desea marcar y contabilizar estos efectos como definitivamente cobrados ?")
            If MsgBox(missatge, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

            lblProcésEnCurs.Text = Trad("Comprovant les dades.....{ES}Comprobando los datos.....")
            lblProcésEnCurs.Visible = True

            ' The payment date must fall inside the current fiscal year. It must also be later
            ' than the lock date when one is set, because pbDataBuida stands for no lock.
            If Not LaActual.ÉsExercici(mDataCobrament) Then
                missatge = "(" & mDataCobrament & ")" & fCR(1) & Trad(8.014, "La data és fora de l'exercici.") & fCR(1) & LaActual.DataInici & " - " & LaActual.DataFi
                MsgBox(missatge, MsgBoxStyle.Exclamation)
                lblProcésEnCurs.Visible = False
                Exit Sub
            End If

            If LaActual.DataBloqueig <> pbDataBuida Then
                If mDataCobrament <= LaActual.DataBloqueig Then
                    missatge = Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:", False) & "  " & LaActual.DataBloqueig & fCR(1) & Trad(3.002, "Procés cancelat.", False)
                    MsgBox(missatge, MsgBoxStyle.Exclamation)
                    lblProcésEnCurs.Visible = False
                    Exit Sub
                End If
            End If

            'crea l'assentament amb la caràtula
            Dim comptaDesc As String = ""
            ' The header is only cleared here. It is created in the database when the first row
            ' passes both checks, so no entry exists if every row fails.
            Dim CapAssentament As New clsGwAssentCap
            CapAssentament.Buidar()
            Dim DetAssentament As New clsGwAssentDet
            DetAssentament.Buidar()

            'Per a la linea de l'efecte
            Dim LiniaEfecte As New clsGwCCEfecte
            ' The loop walks the rows as the grid shows them. The wait cursor is set again for
            ' each row because the message boxes reset it to the default.
            For Each f As DataGridViewRow In dgv1.Rows
                Me.Cursor = Cursors.WaitCursor
                If estat <> 1 Then Exit For
                LiniaEfecte.Carregar(LaActual, CLng(f.Cells("CarId").Value))

                ' The series/number label, limited to 60 characters, is used in the messages and
                ' as the control text of both journal lines.
                comptaDesc = Strings.Left(LTrim(Trim(LiniaEfecte.ClsFactura.FacSerie) & "/" & Trim(LiniaEfecte.ClsFactura.FacNúmero)), 60)

                'comprova compte del descompte
                lblProcésEnCurs.Text = Trad("Comprovant les dades.....{ES}Comprobando los datos.....") & comptaDesc
                lblProcésEnCurs.Refresh()

                ' The invoice's discount account is checked first, and the remittance's account is
                ' checked only if that one passes. An empty or null account counts as a failure.
                If Not IsDBNull(f.Cells("FacDescompte").Value) AndAlso f.Cells("FacDescompte").Value <> "" Then
                    comprovar = zComprovarCompte(f.Cells("FacDescompte").Value, False, True, "", "", True)
                Else
                    comprovar = False
                End If

                If Not comprovar Then
                    Me.Cursor = Cursors.Default
                    missatge = Trad("A la factura {ES}En la factura ") & comptaDesc & Trad(", no hi figura o és incorrecte el compte de Descompte {ES}, no figura o es incorrecta la cuenta de Descuento ") & fCR(1) & Trad("on es va comptabilitzar la remesa.{ES}donde se contabilizó la remesa.") & fCR(2) & Trad("No es pot fer el procés de cobrament definitiu.{ES}No se puede ejecutar el proceso de cobro definitivo.")
                    estat = MsgBox(missatge, vbCritical + vbOKCancel + vbQuestion)
                Else
                    'comprova compte cobrament
                    If Not IsDBNull(f.Cells("DescCapDescompte").Value) AndAlso f.Cells("DescCapDescompte").Value <> "" Then
                        comprovar = zComprovarCompte(f.Cells("DescCapDescompte").Value, False, True, "", "", True)
                    Else
                        comprovar = False
                    End If

                    If Not comprovar Then
                        Me.Cursor = Cursors.Default
                        missatge = Trad("A l'efecte {ES}En el efecto ") & comptaDesc & Trad(", no hi figura o és incorrecte el compte de Descompte {ES}, no figura o es incorrecta la cuenta de Descuento ") & fCR(1) & Trad("de la remesa on va ser descomptat.{ES}de la remesa donde fué descontado.") & fCR(2) & Trad("No es pot fer el procés de cobrament definitiu.{ES}No se puede ejecutar el proceso de cobro definitivo.")
                        estat = MsgBox(missatge, vbCritical + vbOKCancel + vbQuestion)
                    End If
                End If

                If comprovar Then
                    ' AscIdCap equal to 0 means the header has not been created yet. After
                    ' creation it keeps its id, so every effect in the run goes into the same
                    ' entry.
                    If CapAssentament.AscIdCap = 0 Then
                        With CapAssentament
                            .Buidar()
                            .ClsComptabilitat = LaActual
                            .BuscarNouAscNúmero(LaActual.DiariActiuId, False, Nothing)
                            .AscData = mDataCobrament
                            .AscDiari = LaActual.DiariActiuId
                            If Not .CrearNouAssentCap() Then
                                MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                                comprovar = False
                                estat = vbAbort
                            End If
                        End With
                    End If
                End If

                If comprovar Then
                    ' The effect is loaded again by CarId before its amount is used for the
                    ' journal lines.
                    LiniaEfecte.Carregar(LaActual, CLng(f.Cells("CarId").Value))
                    With DetAssentament
                        NumLin += 1
                        .Buidar()
                        .AsdIdCap = CapAssentament.AscIdCap
                        .AsdLínia = NumLin
                        ' The credit (H) line goes to the invoice's discount account for the
                        ' effect amount.
                        .AsdCompte = LiniaEfecte.ClsFactura.FacDescompte
                        .AsdCentreCost = ""
                        .AsdDH = "H"
                        .AsdDescripció = Trad("Cobr. efecte descomptat{ES}Cobro efecto descontado")
                        .AsdControl = comptaDesc
                        .AsdImport = LiniaEfecte.CarImport
                        .AsdIdDivisa = ""
                        .AsdImportDivisa = 0
                        .AsdTipus = "C"
                        .clsAssentCap = CapAssentament
                    End With
                    If Not DetAssentament.CrearNouAssentDet(Nothing) Then
                        MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                        comprovar = False
                        estat = vbAbort
                    Else
                        ' AcumularAssentament is called after each line is created, and a false
                        ' result aborts the run like a creation failure.
                        If Not DetAssentament.AcumularAssentament(1) Then
                            MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                            comprovar = False
                            estat = vbAbort
                        End If
                    End If
                End If

                If comprovar Then
                    With DetAssentament
                        NumLin += 1
                        .Buidar()
                        .AsdIdCap = CapAssentament.AscIdCap
                        .AsdLínia = NumLin
                        ' The debit (D) line goes to the remittance's discount account for the
                        ' same amount. Each effect therefore adds a balanced pair to the entry.
                        .AsdCompte = f.Cells("DescCapDescompte").Value
                        .AsdCentreCost = ""
                        .AsdDH = "D"
                        .AsdDescripció = Trad("Cobr. efecte descomptat{ES}Cobro efecto descontado")
                        .AsdControl = comptaDesc
                        .AsdImport = LiniaEfecte.CarImport
                        .AsdIdDivisa = ""
                        .AsdImportDivisa = 0
                        .AsdTipus = "C"
                        .clsAssentCap = CapAssentament
                    End With
                    If Not DetAssentament.CrearNouAssentDet(Nothing) Then
                        MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                        comprovar = False
                        estat = vbAbort
                    Else
                        If Not DetAssentament.AcumularAssentament(1) Then
                            MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                            comprovar = False
                            estat = vbAbort
                        End If
                    End If
                End If

                ' The effect is marked 'C' with the payment date only when both lines were
                ' created. Once it is no longer in situation 'D', the reload below stops listing
                ' it.
                If comprovar Then
                    With LiniaEfecte
                        .CarSituació = "C"
                        .CarDataSituació = mDataCobrament
                        .Desar(LaActual)
                    End With
                End If

            Next

            Me.Cursor = Cursors.Default
            lblProcésEnCurs.Visible = False
            Call zCarregaDGV()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " btnCobrar_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Sub

End Class
