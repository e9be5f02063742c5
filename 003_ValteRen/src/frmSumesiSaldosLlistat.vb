' Builds a trial balance ("sumes i saldos") report in Crystal Reports from the filters on this
' form: account code range, level range, balance range, period, and optionally a second accounting
' to compare against. Loading the form restores its saved geometry, translates captions and fills
' the filter controls with defaults taken from the global LaActual accounting. The print button
' chooses one of four paths. A single period without comparison points the report straight at the
' accounting database. All periods, all quarters, or any comparison first write per-account rows
' into BalSumComparTable in the LaTemporal database and point the report there. LaComparada is
' loaded by the browse and FTP handlers and must hold the compared accounting before a comparative
' print.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmSumesiSaldosLlistat

    ''' <summary>
    ''' Saves the window position and size under the form's name and clears the menu item's check
    ''' mark, so the general menu shows the listing as closed; any error is only reported and the
    ''' form still closes.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Name, Left, Top, Width, Height)
            pbfrmMenúGeneral.mnuLlistatsSumesiSaldos.Checked = False
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Restores geometry, translates captions and fills the filter controls; the default ranges set
    ''' here are the values btnLlistar later compares against to decide the "límits" report flags.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Position is requested with a default of 10 and bounds of 0 and three quarters of
            ' pbYmax/pbXmax; size uses the designer size as default, MinimumSize as lower bound
            ' and the full pbXmax/pbYmax extent as upper bound.
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, Size.Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Name, Size.Height, MinimumSize.Height, pbYmax)

            ' When the language is not "CA", the form and every control with a non-empty Tag get
            ' their text from Trad using the Tag as key and the current text alongside; only one
            ' nested level is walked, and only inside controls whose name starts with "grp", so
            ' controls in other containers keep their design-time text.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each CrtlForm As Object In Controls
                    If CrtlForm.Tag <> "" Then CrtlForm.text = Trad(CrtlForm.tag, CrtlForm.text, False)
                    If Microsoft.VisualBasic.LCase(Microsoft.VisualBasic.Left(CrtlForm.Name, 3)) = "grp" Then
                        For Each CtrlContingut As Object In CrtlForm.Controls
                            If CtrlContingut.tag <> "" Then
                                CtrlContingut.text = Trad(CtrlContingut.tag, CtrlContingut.text, False)
                            End If
                        Next
                    End If
                Next
            End If
            ' The progress label stays empty and hidden until a print run starts walking accounts.
            lblProcésEnCurs.Text = ""
            lblProcésEnCurs.Visible = False

            Dim tx() As String = New String(1) {}
            ' CompteMinMax gives the lowest and highest account codes of the current accounting;
            ' they become the default code range, and the print code treats a range as
            ' user-defined only when the box text differs from these two values.
            tx = LaActual.CompteMinMax

            txtCodiA.Text = tx(0)
            txtCodiA.MaxLength = LaActual.NivellMaxLong
            txtCodiZ.Text = tx(1)
            txtCodiZ.MaxLength = LaActual.NivellMaxLong
            ' ±99999999.99 is the "no balance filter" default; pSaldoLímits is sent as true only
            ' when either box holds a different value.
            txtSaldoA.Text = Format(-99999999.99, "0.00")
            txtSaldoZ.Text = Format(99999999.99, "0.00")
            ' Each level of LaActual.Nivells (zero-based) goes into both combos; A starts at the
            ' first level and Z at the last, so by default every level is included. The account
            ' query compares these values with Len(ComCodi), so a level value acts as a code
            ' length.
            For nivell As Integer = 1 To LaActual.NivellsQuants
                comboNivellsA.Items.Add(LaActual.Nivells(nivell - 1))
                comboNivellsZ.Items.Add(LaActual.Nivells(nivell - 1))
            Next
            comboNivellsA.SelectedIndex = 0
            comboNivellsZ.SelectedIndex = LaActual.NivellsQuants - 1
            ' Indexes 0 to 13 are the real periods of LaActual.Periodes. ListPeriodes then gets
            ' two extra entries, 14 for all periods and 15 for all quarters, and btnLlistar
            ' branches on these exact indexes. comboMesos holds only the 14 real periods and
            ' selects the compared accounting's period.
            For Mes As Integer = 1 To 14
                ListPeriodes.Items.Add(CStr(Mes - 1) & " - " & UCase(LaActual.Periodes(Mes - 1)))
                comboMesos.Items.Add(CStr(Mes - 1) & " - " & UCase(LaActual.Periodes(Mes - 1)))
            Next
            ListPeriodes.Items.Add("14 - " & Trad(3200.021, "Tots els periodes", False))
            ListPeriodes.Items.Add("15 - " & Trad(3200.022, "Tots els trimestres", False))
            ' Preselects whatever period MesToPer maps the current month to and mirrors it in
            ' comboMesos, so by default both accountings are compared on the same period.
            ListPeriodes.SelectedIndex = LaActual.MesToPer(CByte(Today.Month))
            comboMesos.SelectedIndex = ListPeriodes.SelectedIndex

            ' The print date is a global shared with other listings; btnLlistar writes the picked
            ' date back to it.
            DateTimePicker1.Value = pbDataImpressió

        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnLlistar_Click(sender As Object, e As EventArgs) Handles btnLlistar.Click
        ' The viewer form is created up front so every exit path after a failed verification can
        ' dispose it.
        Dim fCrV As New frmCrViewer
        Dim myTableLogonInfos As New TableLogOnInfos
        Dim myTableLogonInfo As New TableLogOnInfo
        Dim myConn As New ConnectionInfo
        Dim CrTable As Table
        Dim pMesOCompta As Integer
        Dim ConnObert As System.Data.OleDb.OleDbConnection = Nothing
        Try
            ' segons combo, un període o tots els períodes
            Dim PerAmesA As Integer
            Dim PerAmesZ As Integer
            If ListPeriodes.SelectedIndex < 14 Then
                PerAmesA = ListPeriodes.SelectedIndex
                PerAmesZ = ListPeriodes.SelectedIndex
            Else   ' 14.... tots els periodes
                PerAmesA = 0 ' del primer
                PerAmesZ = 13 ' al darrer
            End If

            ' Comparison path: LaTemporal.BalSumComparTable gets one row per code and period, with
            ' the A columns filled from LaActual first and the B columns from LaComparada second.
            ' The report then reads the temporary database.
            If chkComparatiu.Checked = True Then    ' COMPARAR-LI UNA ALTRA COMPTABILITAT
                ' Recorrem tots els períodes de A primer, inserim a temporal tota la info de A
                ' Després recorrem tots els periodes de B, si ja existeix el compte a la temporal només injectem la info de la comptabilitat B
                ' i si no existeix el compte a la temporal injectem la estructura següent: amb Codi,descripció (la de B ja que A no en té)
                ' i info de B
                Me.Cursor = Cursors.WaitCursor

                pMesOCompta = PerAmesA

                ' períodes de la comptabilitat comparada
                Dim PerAmesZIni As Integer
                Dim PerAmesZFin As Integer
                If ListPeriodes.SelectedIndex < 14 Then
                    PerAmesZIni = comboMesos.SelectedIndex
                    PerAmesZFin = comboMesos.SelectedIndex
                Else
                    PerAmesZIni = 0
                    PerAmesZFin = 13
                End If

                ' creem una taula temporal
                If Not LaTemporal.CreaDbTemporal Then Me.Cursor = Cursors.Default : Exit Sub
                ' obrim la base de dades temporal, les taules de treball dels informes del balanç de sumes i saldos.
                If Not LaTemporal.BalSumCompar_BuidariObrir Then Me.Cursor = Cursors.Default : Exit Sub

                ' Canviem els rangs de nivells dels dos balancos ja que poden ser diferents. es quedak amb els maxims
                ' comprovem a veure si cal canviar els rangs de nivells dels dos comptes
                Dim tPlaA() As String
                Dim tPlaZ() As String
                tPlaA = LaActual.CompteMinMax
                tPlaZ = LaComparada.CompteMinMax
                ' The range is widened only when the user left a box at A's own min or max, and
                ' the test is a string comparison. For example, an A minimum of "100" and a B
                ' minimum of "0999" give "0999" because '0' sorts before '1'. A range typed by the
                ' user is left alone.
                If txtCodiA.Text = tPlaA(0) Then ' si l'usuari no ha definit rang de comptes... 
                    If tPlaZ(0) < tPlaA(0) Then txtCodiA.Text = tPlaZ(0) ' la de la comptabilitat comparada amb codi mes petit
                End If
                If txtCodiZ.Text = tPlaA(1) Then ' si l'usuari no ha definit rang de comptes... 
                    If tPlaZ(1) > tPlaA(1) Then txtCodiZ.Text = tPlaZ(1) ' la de la comptabilitat comparada amb codi mes gros
                End If

                If Not LaTemporal.CreaDbTemporal Then Me.Cursor = Cursors.Default : Exit Sub
                If Not LaTemporal.BalSumCompar_BuidariObrir Then Me.Cursor = Cursors.Default : Exit Sub

                ' Preparem la query dels comptes de A
                Dim cSQL As String = "Select * From Comptes" &
                    " Where ComCodi >= ?" &
                    "   And ComCodi <= ?" &
                    "   And Len(ComCodi)>= ?" &
                    "  And Len(ComCodi)<= ?" &
                    " Order by ComCodi"
                Dim Conn As New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexió)
                Conn.Open()
                ' ConnObert always refers to the last opened connection, so the Catch block can
                ' close it whichever phase failed.
                ConnObert = Conn
                Dim Adapter As New System.Data.OleDb.OleDbDataAdapter(cSQL, Conn)
                AfegirParametresComptes(Adapter)
                Dim dtComptes As New DataTable
                Adapter.Fill(dtComptes)

                ' ** recorrem tots els períodes (o no) de A ******************************************
                Dim Deure(14) As Double
                Dim Haver(14) As Double
                Dim Saldo As Double
                Dim Filtre As Boolean
                lblProcésEnCurs.Visible = True
                For pMesOCompta = PerAmesA To PerAmesZ ' si són trimestres que modifiqui el bucle...
                    ' Filtre first decides whether this period is printed at all: every period for
                    ' indexes up to 14, and only 0, 3, 6, 9, 12 and 13 for the quarter mode (15).
                    ' Inside the account loop it is reused as the "exclude this account" flag.
                    If ListPeriodes.SelectedIndex <= 14 Then
                        Filtre = True
                    Else
                        Select Case pMesOCompta
                            Case 0, 3, 6, 9, 12, 13 : Filtre = True
                            Case Else : Filtre = False
                        End Select
                    End If
                    If Filtre Then
                        For Each rPG As DataRow In dtComptes.Rows
                            Load_Deure(Deure, rPG)
                            Load_Haver(Haver, rPG)
                            lblProcésEnCurs.Text = "(" & LaActual.Periodes(pMesOCompta) & ") " & rPG.Item("ComCodi") & " " & rPG.Item("ComDescripció")
                            lblProcésEnCurs.Refresh()
                            '   comprovem si s'ha de llistar o no en funció del saldo (UTILITZEM FUNCIONS PER AL DEURE I EL HABER)
                            Saldo = Math.Round(Deure(pMesOCompta) - Haver(pMesOCompta), 0) ' les funcions de carrega de valors al balanç retornen càntims i cal fer un round al int.
                            Filtre = False
                            If Saldo < CDbl(txtSaldoA.Text) Or Saldo > CDbl(txtSaldoZ.Text) Then Filtre = True
                            ' Because the test uses the rounded balance, hiding zero balances also
                            ' drops accounts whose balance is below 0.5 in absolute value.
                            If chkOcultarSaldoZero.Checked = True And Saldo = 0 Then Filtre = True

                            If Filtre = False Then
                                ' injectem el compte de A al temporal
                                LaTemporal.BalSumComparRow = LaTemporal.BalSumComparTable.NewRow
                                With LaTemporal.BalSumComparRow
                                    .Item("BSC_Codi") = rPG.Item("ComCodi")
                                    .Item("BSC_ADescripció") = rPG.Item("ComDescripció")
                                    .Item("BSC_Periode") = pMesOCompta
                                    ' Quarter mode: period 0 keeps its own accumulated figures;
                                    ' periods 3, 6, 9 and 12 subtract the slot three places back,
                                    ' so period 6 gives Deure(6) − Deure(3), covering periods 4 to
                                    ' 6. It is labelled "Trimestre <Periodes(4)>-<Periodes(6)>
                                    ' <year>", and the start year is added only when it differs.
                                    ' Period 13 subtracts period 12.
                                    If ListPeriodes.SelectedIndex = 15 Then
                                        Select Case pMesOCompta
                                            Case 0
                                                ' primer trimestre
                                                .Item("BSC_PeriodeText") = LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                                .Item("BSC_ADeureMes") = Deure(pMesOCompta)
                                                .Item("BSC_AHaverMes") = Haver(pMesOCompta)
                                            Case 3, 6, 9, 12 ' segon, tercer o quart trimestre. o tots els de sota
                                                .Item("BSC_PeriodeText") = "Trimestre " & LaActual.Periodes(pMesOCompta - 2) & IIf(LaActual.PeriodesAny(pMesOCompta - 2) = LaActual.PeriodesAny(pMesOCompta), "", " " & LaActual.PeriodesAny(pMesOCompta - 2)) & "-" & LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                                .Item("BSC_ADeureMes") = Deure(pMesOCompta) - Deure(pMesOCompta - 3)
                                                .Item("BSC_AHaverMes") = Haver(pMesOCompta) - Haver(pMesOCompta - 3)
                                            Case 13
                                                ' acumulat de tot l'any. (compta d'obertura)
                                                .Item("BSC_PeriodeText") = LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                                .Item("BSC_ADeureMes") = Deure(pMesOCompta) - Deure(pMesOCompta - 1)
                                                .Item("BSC_AHaverMes") = Haver(pMesOCompta) - Haver(pMesOCompta - 1)
                                        End Select
                                    Else
                                        .Item("BSC_PeriodeText") = LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                        If pMesOCompta = 0 Then
                                            .Item("BSC_ADeureMes") = Deure(pMesOCompta)
                                            .Item("BSC_AHaverMes") = Haver(pMesOCompta)
                                        Else
                                            .Item("BSC_ADeureMes") = Deure(pMesOCompta) - Deure(pMesOCompta - 1)
                                            .Item("BSC_AHaverMes") = Haver(pMesOCompta) - Haver(pMesOCompta - 1)
                                        End If
                                    End If
                                    ' The accumulated columns always carry the running totals,
                                    ' whatever the period mode.
                                    .Item("BSC_ADeureAcum") = Deure(pMesOCompta)
                                    .Item("BSC_AHaverAcum") = Haver(pMesOCompta)
                                End With
                                ' Each row is written to the temporary database at once through
                                ' the adapter; AcceptChanges then marks the table unchanged, so
                                ' the next Update sends only the rows added or edited after it.
                                LaTemporal.BalSumComparTable.Rows.Add(LaTemporal.BalSumComparRow)
                                LaTemporal.BalSumComparAdapter.Update(LaTemporal.BalSumComparTable)
                                LaTemporal.BalSumComparTable.AcceptChanges()
                            End If
                        Next
                    End If
                Next

                ' A is finished; B is read with the same SQL and the same four parameters, which
                ' include any code range widened above.
                Conn.Close()

                ' ** injectem elscomptes que no hi hagi a la temporal i corresponguin a B i recorrem tots els períodes (o no) de B ****
                Conn = New System.Data.OleDb.OleDbConnection(LaComparada.CadenaConnexió)
                Conn.Open()
                ConnObert = Conn
                Adapter = New System.Data.OleDb.OleDbDataAdapter(cSQL, Conn)
                AfegirParametresComptes(Adapter)
                dtComptes = New DataTable
                Adapter.Fill(dtComptes)

                ' Rows.Find with an array matches values to the table's primary key columns in
                ' order, so this relies on a key of code then period; "& """ forces the code to a
                ' string.
                Dim keys(1) As Object
                For pMesOCompta = PerAmesZIni To PerAmesZFin ' si són trimestres que modifiqui el bucle...
                    If ListPeriodes.SelectedIndex <= 14 Then
                        Filtre = True
                    Else
                        Select Case pMesOCompta
                            Case 0, 3, 6, 9, 12, 13 : Filtre = True
                            Case Else : Filtre = False
                        End Select
                    End If
                    If Filtre Then
                        For Each rPG As DataRow In dtComptes.Rows
                            Load_Deure(Deure, rPG)
                            Load_Haver(Haver, rPG)
                            lblProcésEnCurs.Text = "B(" & LaActual.Periodes(pMesOCompta) & ") " & rPG.Item("ComCodi") & " " & rPG.Item("ComDescripció")
                            lblProcésEnCurs.Refresh()
                            keys(0) = rPG.Item("ComCodi") & ""
                            ' In single-period mode the key uses A's period (ListPeriodes) and not
                            ' B's loop index, so B's month 5 lands on A's rows for month 3. In the
                            ' multi-period modes both loops use the same index.
                            If ListPeriodes.SelectedIndex < 14 Then keys(1) = ListPeriodes.SelectedIndex Else keys(1) = pMesOCompta ' ojo a com enviem la clau al mètode
                            Dim Inserir As Boolean = False
                            LaTemporal.BalSumComparRow = LaTemporal.BalSumComparTable.Rows.Find(keys)

                            ' The B pass applies no balance or zero filter, so any B account
                            ' inside the code and level ranges appears. A row missing from A is
                            ' created with "??" as A's description and an empty period text.
                            If IsNothing(LaTemporal.BalSumComparRow) Then ' no està creat posem només el codi a la temporal
                                Inserir = True
                                LaTemporal.BalSumComparRow = LaTemporal.BalSumComparTable.NewRow
                                With LaTemporal.BalSumComparRow
                                    .Item("BSC_Codi") = rPG.Item("ComCodi")
                                    .Item("BSC_ADescripció") = "??" ' descripció de A
                                    If ListPeriodes.SelectedIndex < 14 Then .Item("BSC_Periode") = ListPeriodes.SelectedIndex Else .Item("BSC_Periode") = pMesOCompta
                                    .Item("BSC_PeriodeText") = "" ' període de A
                                End With
                            End If

                            ' B's columns are derived exactly as A's are above. The period text is
                            ' rebuilt from LaActual's period names using B's loop index.
                            With LaTemporal.BalSumComparRow
                                .Item("BSC_BDescripció") = rPG.Item("ComDescripció") ' descripció de B
                                If ListPeriodes.SelectedIndex = 15 Then
                                    Select Case pMesOCompta
                                        Case 0
                                            ' primer trimestre
                                            .Item("BSC_PeriodeText") = LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                            .Item("BSC_BDeureMes") = Deure(pMesOCompta)
                                            .Item("BSC_BHaverMes") = Haver(pMesOCompta)
                                        Case 3, 6, 9, 12 ' segon, tercer o quart trimestre. o tots els de sota
                                            .Item("BSC_PeriodeText") = "Trimestre " & LaActual.Periodes(pMesOCompta - 2) & IIf(LaActual.PeriodesAny(pMesOCompta - 2) = LaActual.PeriodesAny(pMesOCompta), "", " " & LaActual.PeriodesAny(pMesOCompta - 2)) & "-" & LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                            .Item("BSC_BDeureMes") = Deure(pMesOCompta) - Deure(pMesOCompta - 3)
                                            .Item("BSC_BHaverMes") = Haver(pMesOCompta) - Haver(pMesOCompta - 3)
                                        Case 13
                                            ' acumulat de tot l'any. (compta d'obertura)
                                            .Item("BSC_PeriodeText") = LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                            .Item("BSC_BDeureMes") = Deure(pMesOCompta) - Deure(pMesOCompta - 1)
                                            .Item("BSC_BHaverMes") = Haver(pMesOCompta) - Haver(pMesOCompta - 1)
                                    End Select
                                Else
                                    .Item("BSC_PeriodeText") = LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                    If pMesOCompta = 0 Then
                                        .Item("BSC_BDeureMes") = Deure(pMesOCompta)
                                        .Item("BSC_BHaverMes") = Haver(pMesOCompta)
                                    Else
                                        .Item("BSC_BDeureMes") = Deure(pMesOCompta) - Deure(pMesOCompta - 1)
                                        .Item("BSC_BHaverMes") = Haver(pMesOCompta) - Haver(pMesOCompta - 1)
                                    End If
                                End If
                                .Item("BSC_BDeureAcum") = Deure(pMesOCompta)
                                .Item("BSC_BHaverAcum") = Haver(pMesOCompta)
                                ' Only new rows are added; a row found by Find already belongs to
                                ' the table and is just edited before Update.
                                If Inserir Then LaTemporal.BalSumComparTable.Rows.Add(LaTemporal.BalSumComparRow)
                                LaTemporal.BalSumComparAdapter.Update(LaTemporal.BalSumComparTable)
                                LaTemporal.BalSumComparTable.AcceptChanges()
                            End With

                        Next
                    End If
                Next
                Conn.Close()
                ' The temporary database is closed before the report opens the same file.
                LaTemporal.TancarConnexió()

                ' Checks the accumulated values of each period in A's range and then in B's. When
                ' one fails the user chooses whether to continue: No, the default button, disposes
                ' the viewer and stops, while Yes goes on checking the remaining periods.
                If chkVerificació.Checked Then ' Verificar comprovar la integritat dels saldos acumulats del periode
                    lblProcésEnCurs.Visible = True
                    For pMesOCompta = PerAmesA To PerAmesZ
                        Me.Cursor = Cursors.WaitCursor
                        lblProcésEnCurs.Text = "(" & pMesOCompta & ") " & Trad(3200.002, "Comprovant els valors acumulats...", False)
                        lblProcésEnCurs.Refresh()
                        If LaActual.ComprovarAcumulats(pMesOCompta) = False Then
                            Me.Cursor = Cursors.Default
                            If MsgBox(Trad(3200.011, "Hi ha errors en els acumulats.", False) & fCR(1) & Trad(3200.012, "Voleu imprimir de totes maneres el balanç ?", False), MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then fCrV.Dispose() : Exit Sub
                        End If
                    Next
                End If

                If chkVerificació.Checked Then ' Verificar comprovar la integritat dels saldos acumulats del periode
                    lblProcésEnCurs.Visible = True
                    For pMesOCompta = PerAmesZIni To PerAmesZFin
                        Me.Cursor = Cursors.WaitCursor
                        lblProcésEnCurs.Text = "B(" & pMesOCompta & ") " & Trad(3200.002, "Comprovant els valors acumulats...", False)
                        lblProcésEnCurs.Refresh()
                        If LaComparada.ComprovarAcumulats(pMesOCompta) = False Then
                            Me.Cursor = Cursors.Default
                            If MsgBox(Trad(3200.011, "Hi ha errors en els acumulats.", False) & fCR(1) & Trad(3200.012, "Voleu imprimir de totes maneres el balanç ?", False), MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then fCrV.Dispose() : Exit Sub
                        End If
                    Next
                End If

                ' Single-period comparison and multi-period comparison use different report files,
                ' and both read the temporary table.
                If ListPeriodes.SelectedIndex < 14 Then
                    fCrV.mCryRpt.Load(Application.StartupPath & "\SumesiSaldosCompar.rpt")
                Else
                    fCrV.mCryRpt.Load(Application.StartupPath & "\SumesiSaldosCompar14.rpt")
                End If

                lblProcésEnCurs.Visible = False

                ' Only the database path is set. Applying it to every table's logon info points
                ' the whole report at the temporary file, whatever path was stored in the .rpt.
                With myConn
                    .DatabaseName = LaTemporal.Camí
                End With

                For Each CrTable In fCrV.mCryRpt.Database.Tables
                    myTableLogonInfo = CrTable.LogOnInfo
                    myTableLogonInfo.ConnectionInfo = myConn
                    CrTable.ApplyLogOnInfo(myTableLogonInfo)
                Next

                ' tx is taken from LaActual again, so a code range widened to B's codes counts as
                ' a user limit and pCompteLímits becomes true.
                Dim tx() As String = New String(1) {}
                tx = LaActual.CompteMinMax
                PasParamCR(fCrV.mCryRpt, "pColorSigne", CBool(chkColorSigne.Checked))
                PasParamCR(fCrV.mCryRpt, "pCompteA", Trim(txtCodiA.Text))
                PasParamCR(fCrV.mCryRpt, "pCompteZ", Trim(txtCodiZ.Text))
                PasParamCR(fCrV.mCryRpt, "pCompteLímits", CBool(tx(0) <> txtCodiA.Text Or tx(1) <> txtCodiZ.Text))
                PasParamCR(fCrV.mCryRpt, "pEuros", CBool(LaActual.Euros))
                PasParamCR(fCrV.mCryRpt, "pIdioma", LaActual.Idioma)
                PasParamCR(fCrV.mCryRpt, "pInactius", CBool(chkInactius.Checked))
                PasParamCR(fCrV.mCryRpt, "pNivell0", LaActual.Nivells(0))
                PasParamCR(fCrV.mCryRpt, "pNivellA", CInt(comboNivellsA.Text))
                PasParamCR(fCrV.mCryRpt, "pNivellZ", CInt(comboNivellsZ.Text))
                ' The level range counts as limited when A differs from the first level or Z
                ' differs from NivellMaxLong.
                PasParamCR(fCrV.mCryRpt, "pNivellLímits", CBool(CDbl(comboNivellsA.Text) <> LaActual.Nivells(0) Or CDbl(comboNivellsZ.Text) <> LaActual.NivellMaxLong))
                PasParamCR(fCrV.mCryRpt, "pNomComptabilitatA", LaActual.Nom)
                PasParamCR(fCrV.mCryRpt, "pNomComptabilitatB", LaComparada.Nom)
                PasParamCR(fCrV.mCryRpt, "pOcultarSaldoZero", CBool(chkOcultarSaldoZero.Checked))
                PasParamCR(fCrV.mCryRpt, "pSaldoA", CDbl(txtSaldoA.Text))
                PasParamCR(fCrV.mCryRpt, "pSaldoZ", CDbl(txtSaldoZ.Text))
                PasParamCR(fCrV.mCryRpt, "pSaldoLímits", CBool(CDbl(txtSaldoA.Text) <> -99999999.99 Or CDbl(txtSaldoZ.Text) <> 99999999.99))
                ' Period name parameters are sent only for a single period; the multi-period
                ' report takes its labels from BSC_PeriodeText.
                If ListPeriodes.SelectedIndex < 14 Then
                    PasParamCR(fCrV.mCryRpt, "pPeriodeA", LaActual.Periodes(PerAmesA) & "/" & LaActual.PeriodesAny(PerAmesA)) '(pText) 
                    PasParamCR(fCrV.mCryRpt, "pPeriodeB", LaComparada.Periodes(PerAmesZIni) & "/" & LaComparada.PeriodesAny(PerAmesZIni)) '(pText) 
                End If
                PasParamCR(fCrV.mCryRpt, "pNum1aPag", Val(txtNum1aPag.Text))
                ' The chosen print date is stored back in the global, so the next listing opens
                ' with it.
                pbDataImpressió = DateTimePicker1.Value
                PasParamCR(fCrV.mCryRpt, "pDataImpressió", pbDataImpressió)

                ' Shows the group tree panel, binds the loaded report and renders it.
                With fCrV.CrystalReportViewer1
                    .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
                    .ReportSource = fCrV.mCryRpt
                    .Refresh()
                End With

                With fCrV
                    ' The viewer title is extended with this form's title; Show is non-modal, so
                    ' this form stays usable while the report is open.
                    .Text = .Text & ":  " & Me.Text  ' (títol del formulari)
                End With
                fCrV.Show()

                Me.Cursor = Cursors.Default
            Else
                ' Path without comparison: verification first, then either the temporary table
                ' (multi-period) or the accounting database directly (single period).
                Me.Cursor = Cursors.WaitCursor

                If chkVerificació.Checked Then ' Verificar comprovar la integritat dels saldos acumulats del periode
                    lblProcésEnCurs.Visible = True
                    For pMesOCompta = PerAmesA To PerAmesZ
                        Me.Cursor = Cursors.WaitCursor
                        lblProcésEnCurs.Text = "(" & pMesOCompta & ") " & Trad(3200.002, "Comprovant els valors acumulats...", False)
                        lblProcésEnCurs.Refresh()
                        If LaActual.ComprovarAcumulats(pMesOCompta) = False Then
                            Me.Cursor = Cursors.Default
                            If MsgBox(Trad(3200.011, "Hi ha errors en els acumulats.", False) & fCR(1) & Trad(3200.012, "Voleu imprimir de totes maneres el balanç ?", False), MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then fCrV.Dispose() : Exit Sub
                        End If
                    Next
                End If

                ' All periods or all quarters: the same temporary table and the same period and
                ' balance logic as the comparison path are used, but only the A columns are
                ' filled.
                If ListPeriodes.SelectedIndex >= 14 Then ' 14.... tots els periodes o tots els trimestres
                    fCrV.mCryRpt.Load(Application.StartupPath & "\SumesiSaldos14.rpt")
                    ' crear taula temporal
                    If Not LaTemporal.CreaDbTemporal Then Me.Cursor = Cursors.Default : Exit Sub
                    ' obrim la base de dades temporal, les taules de treball dels informes del balanç de sumes i saldos.
                    If Not LaTemporal.BalSumCompar_BuidariObrir Then Me.Cursor = Cursors.Default : Exit Sub
                    Dim cSQL As String = "Select * From Comptes" &
                        " Where ComCodi >= ?" &
                        "   And ComCodi <= ?" &
                        "   And Len(ComCodi)>= ?" &
                        "  And Len(ComCodi)<= ?" &
                        " Order by ComCodi"
                    Dim Conn As New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexió)
                    Conn.Open()
                    ConnObert = Conn
                    Dim Adapter As New System.Data.OleDb.OleDbDataAdapter(cSQL, Conn)
                    AfegirParametresComptes(Adapter)
                    Dim dtComptes As New DataTable
                    Adapter.Fill(dtComptes)
                    ' ** recorrem tots els comptes picats********************************************
                    Dim Deure(14) As Double
                    Dim Haver(14) As Double
                    Dim Saldo As Double
                    Dim Filtre As Boolean
                    lblProcésEnCurs.Visible = True
                    For pMesOCompta = PerAmesA To PerAmesZ ' si són trimestres que modifiqui el bucle...
                        'PerAmesA...PerAmesZ, són els únics períodes a imprimir...
                        If ListPeriodes.SelectedIndex <= 14 Then
                            Filtre = True
                        Else
                            Select Case pMesOCompta
                                Case 0, 3, 6, 9, 12, 13 : Filtre = True
                                Case Else : Filtre = False
                            End Select
                        End If
                        If Filtre Then
                            For Each rPG As DataRow In dtComptes.Rows
                                Load_Deure(Deure, rPG)
                                Load_Haver(Haver, rPG)
                                lblProcésEnCurs.Text = "(" & LaActual.Periodes(pMesOCompta) & ") " & rPG.Item("ComCodi") & " " & rPG.Item("ComDescripció")
                                lblProcésEnCurs.Refresh()
                                '   comprovem si s'ha de llistar o no en funció del saldo (UTILITZEM FUNCIONS PER AL DEURE I EL HABER)
                                Saldo = Math.Round(Deure(pMesOCompta) - Haver(pMesOCompta), 0) ' les funcions de carrega de valors al balanç retornen càntims i cal fer un round al int.
                                Filtre = False
                                If Saldo < CDbl(txtSaldoA.Text) Or Saldo > CDbl(txtSaldoZ.Text) Then Filtre = True
                                If chkOcultarSaldoZero.Checked = True And Saldo = 0 Then Filtre = True

                                If Filtre = False Then
                                    LaTemporal.BalSumComparRow = LaTemporal.BalSumComparTable.NewRow
                                    With LaTemporal.BalSumComparRow
                                        .Item("BSC_Codi") = rPG.Item("ComCodi")
                                        .Item("BSC_ADescripció") = rPG.Item("ComDescripció")
                                        .Item("BSC_Periode") = pMesOCompta
                                        If ListPeriodes.SelectedIndex = 15 Then
                                            Select Case pMesOCompta
                                                Case 0
                                                    ' primer trimestre
                                                    .Item("BSC_PeriodeText") = LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                                    .Item("BSC_ADeureMes") = Deure(pMesOCompta)
                                                    .Item("BSC_AHaverMes") = Haver(pMesOCompta)
                                                Case 3, 6, 9, 12 ' segon, tercer o quart trimestre. o tots els de sota
                                                    .Item("BSC_PeriodeText") = "Trimestre " & LaActual.Periodes(pMesOCompta - 2) & IIf(LaActual.PeriodesAny(pMesOCompta - 2) = LaActual.PeriodesAny(pMesOCompta), "", " " & LaActual.PeriodesAny(pMesOCompta - 2)) & "-" & LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                                    .Item("BSC_ADeureMes") = Deure(pMesOCompta) - Deure(pMesOCompta - 3)
                                                    .Item("BSC_AHaverMes") = Haver(pMesOCompta) - Haver(pMesOCompta - 3)
                                                Case 13
                                                    ' acumulat de tot l'any. (compta d'obertura)
                                                    .Item("BSC_PeriodeText") = LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                                    .Item("BSC_ADeureMes") = Deure(pMesOCompta) - Deure(pMesOCompta - 1)
                                                    .Item("BSC_AHaverMes") = Haver(pMesOCompta) - Haver(pMesOCompta - 1)
                                            End Select
                                        Else
                                            .Item("BSC_PeriodeText") = LaActual.Periodes(pMesOCompta) & " " & LaActual.PeriodesAny(pMesOCompta)
                                            If pMesOCompta = 0 Then
                                                .Item("BSC_ADeureMes") = Deure(pMesOCompta)
                                                .Item("BSC_AHaverMes") = Haver(pMesOCompta)
                                            Else
                                                .Item("BSC_ADeureMes") = Deure(pMesOCompta) - Deure(pMesOCompta - 1)
                                                .Item("BSC_AHaverMes") = Haver(pMesOCompta) - Haver(pMesOCompta - 1)
                                            End If
                                        End If
                                        .Item("BSC_ADeureAcum") = Deure(pMesOCompta)
                                        .Item("BSC_AHaverAcum") = Haver(pMesOCompta)
                                    End With
                                    LaTemporal.BalSumComparTable.Rows.Add(LaTemporal.BalSumComparRow)
                                    LaTemporal.BalSumComparAdapter.Update(LaTemporal.BalSumComparTable)
                                    LaTemporal.BalSumComparTable.AcceptChanges()
                                End If
                            Next
                        End If
                    Next

                    Conn.Close()

                    LaTemporal.TancarConnexió()

                    lblProcésEnCurs.Visible = False
                    With myConn
                        .DatabaseName = LaTemporal.Camí
                    End With
                Else 'selecció d'un període concret:  mes=0 apertura de companyia; mes=1.. Gener, Febrer...
                    pMesOCompta = PerAmesA
                    fCrV.mCryRpt.Load(Application.StartupPath & "\SumesiSaldos.rpt")

                    With myConn
                        .DatabaseName = LaActual.Camí
                        .Password = LaActual.PasswordMDB
                    End With
                End If

                For Each CrTable In fCrV.mCryRpt.Database.Tables
                    myTableLogonInfo = CrTable.LogOnInfo
                    myTableLogonInfo.ConnectionInfo = myConn
                    CrTable.ApplyLogOnInfo(myTableLogonInfo)
                Next

                Dim tx() As String = New String(1) {}
                tx = LaActual.CompteMinMax
                PasParamCR(fCrV.mCryRpt, "pColorSigne", CBool(chkColorSigne.Checked))
                PasParamCR(fCrV.mCryRpt, "pCompteA", Trim(txtCodiA.Text))
                PasParamCR(fCrV.mCryRpt, "pCompteZ", Trim(txtCodiZ.Text))
                ' Code limits are flagged only when the boxes differ from the accounting's own
                ' min/max, as set by default in Load.
                PasParamCR(fCrV.mCryRpt, "pCompteLímits", CBool(tx(0) <> txtCodiA.Text Or tx(1) <> txtCodiZ.Text))
                PasParamCR(fCrV.mCryRpt, "pEuros", CBool(LaActual.Euros))
                PasParamCR(fCrV.mCryRpt, "pIdioma", LaActual.Idioma)
                PasParamCR(fCrV.mCryRpt, "pNivell0", LaActual.Nivells(0))
                PasParamCR(fCrV.mCryRpt, "pNivellA", CInt(comboNivellsA.Text))
                PasParamCR(fCrV.mCryRpt, "pNivellZ", CInt(comboNivellsZ.Text))
                PasParamCR(fCrV.mCryRpt, "pNivellLímits", CBool(CDbl(comboNivellsA.Text) <> LaActual.Nivells(0) Or CDbl(comboNivellsZ.Text) <> LaActual.NivellMaxLong))
                ' The single-accounting reports receive one accounting name, pNomComptabilitat,
                ' instead of the A/B pair.
                PasParamCR(fCrV.mCryRpt, "pNomComptabilitat", LaActual.Nom)
                PasParamCR(fCrV.mCryRpt, "pInactius", CBool(chkInactius.Checked))
                PasParamCR(fCrV.mCryRpt, "pOcultarSaldoZero", CBool(chkOcultarSaldoZero.Checked))
                If ListPeriodes.SelectedIndex < 14 Then
                    ' pPeriode passes the numeric period index and pPeriodeText its name and year;
                    ' both are sent only for index 0 to 13.
                    PasParamCR(fCrV.mCryRpt, "pPeriode", pMesOCompta)
                    PasParamCR(fCrV.mCryRpt, "pPeriodeText", LaActual.Periodes(pMesOCompta) & "/" & LaActual.PeriodesAny(pMesOCompta)) '(pText) 
                End If
                PasParamCR(fCrV.mCryRpt, "pSaldoA", CDbl(txtSaldoA.Text))
                PasParamCR(fCrV.mCryRpt, "pSaldoZ", CDbl(txtSaldoZ.Text))
                PasParamCR(fCrV.mCryRpt, "pSaldoLímits", CBool(CDbl(txtSaldoA.Text) <> -99999999.99 Or CDbl(txtSaldoZ.Text) <> 99999999.99))

                PasParamCR(fCrV.mCryRpt, "pNum1aPag", Val(txtNum1aPag.Text))
                pbDataImpressió = DateTimePicker1.Value
                PasParamCR(fCrV.mCryRpt, "pDataImpressió", pbDataImpressió)

                With fCrV.CrystalReportViewer1
                    .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
                    .ReportSource = fCrV.mCryRpt
                    .Refresh()
                End With

                With fCrV
                    .Text = .Text & ":  " & Me.Text  ' (títol del formulari)
                End With
                fCrV.Show()

                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' Closes whichever connection was opened last and restores the cursor before reporting
            ' the error.
            If ConnObert IsNot Nothing Then ConnObert.Close()
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' OleDb binds parameters by position and ignores their names, so the add order must match the
    ''' ? order: code from, code to, minimum length, maximum length. CInt throws on non-numeric
    ''' combo text, and the caller's Catch reports it.
    ''' </summary>
    Private Sub AfegirParametresComptes(ByVal Adapter As System.Data.OleDb.OleDbDataAdapter)
        ' paràmetres posicionals, en l'ordre dels ? de la consulta de comptes
        Adapter.SelectCommand.Parameters.AddWithValue("@CodiA", txtCodiA.Text)
        Adapter.SelectCommand.Parameters.AddWithValue("@CodiZ", txtCodiZ.Text)
        Adapter.SelectCommand.Parameters.AddWithValue("@NivellA", CInt(comboNivellsA.Text))
        Adapter.SelectCommand.Parameters.AddWithValue("@NivellZ", CInt(comboNivellsZ.Text))
    End Sub

    Private Sub btnTriaCompteA_Click(sender As Object, e As EventArgs) Handles btnTriaCompteA.Click
        ' An empty result from TriaCompte leaves the box unchanged; any other value replaces it.
        Dim vCompte As String = txtCodiA.Text
        vCompte = TriaCompte(vCompte)
        If vCompte = "" Then Exit Sub
        txtCodiA.Text = vCompte
    End Sub

    Private Sub btnTriaCompteZ_Click(sender As Object, e As EventArgs) Handles btnTriaCompteZ.Click
        ' Same as the A button but for the upper code bound.
        Dim vCompte As String = txtCodiZ.Text
        vCompte = TriaCompte(vCompte)
        If vCompte = "" Then Exit Sub
        txtCodiZ.Text = vCompte
    End Sub

    ''' <summary>
    ''' PuntToComa converts the typed text before IsNumeric, and numeric input is reformatted to two
    ''' decimals. Non-numeric text stays as typed, and CDbl in btnLlistar then raises an error that
    ''' its Catch reports.
    ''' </summary>
    Private Sub txtSaldoA_LostFocus(sender As Object, e As EventArgs) Handles txtSaldoA.LostFocus
        Dim vText As String = PuntToComa(txtSaldoA.Text, True)
        If IsNumeric(vText) Then txtSaldoA.Text = Format(CDbl(vText), "0.00")
    End Sub

    ''' <summary>
    ''' Same normalisation for the upper balance bound.
    ''' </summary>
    Private Sub txtSaldoZ_LostFocus(sender As Object, e As EventArgs) Handles txtSaldoZ.LostFocus
        Dim vText As String = PuntToComa(txtSaldoZ.Text, True)
        If IsNumeric(vText) Then txtSaldoZ.Text = Format(CDbl(vText), "0.00")
    End Sub

    ''' <summary>
    ''' Enables the comparison group. The first time, with no path yet, it either downloads the
    ''' compared accounting into FtpComparada.mdb in the startup folder (when btnFTP is visible) or
    ''' opens the browser. The text box is filled only when the download reports success.
    ''' </summary>
    Private Sub chkComparatiu_CheckedChanged(sender As Object, e As EventArgs) Handles chkComparatiu.CheckedChanged
        Try
            grpComparatiu.Enabled = chkComparatiu.Checked
            If chkComparatiu.Checked = True Then
                If txtComparada.Text = "" Then
                    If btnFTP.Visible Then
                        If DescarregarAuxiliarFTP(LaComparada, System.IO.Path.Combine(Application.StartupPath, "FtpComparada.mdb")) Then txtComparada.Text = System.IO.Path.Combine(Application.StartupPath, "FtpComparada.mdb")
                    Else
                        xExplorar()
                    End If
                Else
                End If
            Else
            End If
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnExplorar_Click(sender As Object, e As EventArgs) Handles btnExplorar.Click
        xExplorar()
    End Sub

    ''' <summary>
    ''' Browsing starts from the current compared path, or from LaActual's path when there is none,
    ''' and an empty result cancels without touching LaComparada. Otherwise LaComparada is emptied
    ''' before loading, and the text box is updated only when Carregar succeeds.
    ''' </summary>
    Private Sub xExplorar()
        Try
            ' funció que permet buscar una comptabilitat i carregar els paràmetres de "l'altra comptabilitat"
            Dim vCamí As String = LaComparada.Explorar(IIf(txtComparada.Text = "", LaActual.Camí, txtComparada.Text))
            If vCamí = "" Then Exit Sub
            LaComparada.Buidar()
            If LaComparada.Carregar(vCamí, False, False, True, "") Then txtComparada.Text = LaComparada.Camí
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' comboMesos matters only for a single period. Each change in ListPeriodes resets it to the
    ''' same index, so B's month has to be picked after A's period is chosen.
    ''' </summary>
    Private Sub ListPeriodes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListPeriodes.SelectedIndexChanged
        Try
            If ListPeriodes.SelectedIndex < 14 Then
                comboMesos.Visible = True
                comboMesos.SelectedIndex = ListPeriodes.SelectedIndex
            Else
                comboMesos.Visible = False
            End If
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
