' Imports two fixed-width text exports, a journal file and a subaccount file, into accounting
' entries. Load restores the window layout, translates captions and restores the import options
' from settings in the "ImportarContaPlus" section; the picker buttons store the file paths there
' too. btnLlegir must run first: it scans the journal for its entry-number range, rebuilds the
' temporary tables through LaTemporal, loads subaccounts (one row per code) and journal lines, and
' binds both grids. btnGenerarAssentaments then works from those temporary tables. It checks
' account lengths, creates missing parent levels, accounts and fiscal data, and validates cost
' centres. Only after those checks does it write entry headers, detail lines and VAT records. The
' mCancelar flag carries a user's cancel choice out of the generation loop.
Imports System.IO
Imports MySql.Data
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmImportarContaPlus
    'Importación desde ficheros de texto de ContaPlus
    'Version inicial      : febrero 2016
    Dim mCancelar As Boolean = False

    ''' <summary>
    ''' Pairs with the FormSetting* reads in Load; both use Me.Name as the key.
    ''' </summary>
    Private Sub frmImportarContaPlus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Save the form's location and size before closing.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    End Sub

    Private Sub frmImportarContaPlus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '· restaura posición del formulario

        Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
        Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
        Me.Width = FormSettingWidth(Me.Name, 770, 770, pbXmax)
        Me.Height = FormSettingHeight(Me.Name, 520, 400, pbYmax)

        '· recorre los controles del formulario y los de sus grupos
        '· fija en cada uno el idioma
        If (Me.Tag <> "") Then Me.Text = Trad(Me.Tag, Me.Text, False)
        ' Only controls whose names start with "grp" (case-insensitive) are searched for children,
        ' and only one level deep. Controls nested any deeper keep their design-time text.
        For Each CTL In Me.Controls
            If (CTL.tag <> "") Then CTL.text = Trad(CTL.tag, CTL.text, False)
            If LCase(Microsoft.VisualBasic.Left(CTL.name, 3)) = "grp" Then
                For Each GRP In CTL.Controls
                    If (GRP.tag <> "") Then GRP.text = Trad(GRP.tag, GRP.text, False)
                Next
            End If

        Next

        ' The saved "Diari" value defaults to the first combo item, so DiarisOmplirCombo must
        ' leave at least one item or Items(0) throws. The loop below selects the saved journal
        ' only on an exact match with an item.
        If LaActual.OpcióMultiDiari Then
            LaActual.DiarisOmplirCombo(comboDiaris)
            Dim sAux As String = GetSetting(Application.ProductName, "ImportarContaPlus", "Diari", comboDiaris.Items(0))
            For Each i In comboDiaris.Items
                If sAux = i Then comboDiaris.Text = i : Exit For
            Next
        Else
            grpDiari.Enabled = False
        End If

        ' The item order is a contract. Index 0 means no column; 1 to 4 map to DiaDepartament,
        ' DiaClave, DiaSerieFactura and DiaSucursal. btnLlegir and btnGenerarAssentaments find the
        ' chosen column by comparing Text with Items(n), so changing this wording or order changes
        ' which journal column is read.
        If LaActual.OpcióCostos Then
            ' Caps the default cost-centre code at the operational length of the current company's
            ' cost centres.
            txtDefCCost.MaxLength = LaActual.LongitudCentreCostOperatiu
            comboCampCentreCost.Items.Add(" 0 - " & Trad("Cap{ES}Ninguno", "", False))
            comboCampCentreCost.Items.Add(" 1 - " & "Departamento (long.=3)")
            comboCampCentreCost.Items.Add(" 2 - " & "Clave        (long.=6)")
            comboCampCentreCost.Items.Add(" 3 - " & "Serie        (long.=1)")
            comboCampCentreCost.Items.Add(" 4 - " & "Sucursal     (long.=4)")
            ' Restored by setting Text directly, so later comparisons only match if the saved text
            ' equals an item's text exactly.
            comboCampCentreCost.Text = GetSetting(Application.ProductName, "ImportarContaPlus", "CampCentreCost", comboCampCentreCost.Items(0))
            txtDefCCost.Text = GetSetting(Application.ProductName, "ImportarContaPlus", "CentreCostPerDefecte", LaActual.CentreCostPredeterminat)
        Else
            grpCCost.Enabled = False
        End If

        ' Only restored here; btnLlegir checks that both files exist before reading.
        txtArxiuDiariCamí.Text = GetSetting(Application.ProductName, "ImportarContaPlus", "FitxerDiario", "")
        txtArxiuSubcomptesCamí.Text = GetSetting(Application.ProductName, "ImportarContaPlus", "FitxerSubcuentas", "")

        ' Defaults 0 and 999999 cover every number that fits in the 6-character entry-number field
        ' read by btnLlegir, so an untouched range imports everything.
        txtImportarNumAssA.Text = GetSetting(Application.ProductName, "ImportarContaPlus", "PrimerAss", "0")
        txtImportarNumAssZ.Text = GetSetting(Application.ProductName, "ImportarContaPlus", "UltimAss", "999999")
        ' Stays hidden until a journal file has been read and its own range shown.
        grpNúmerosAssent.Visible = False

    End Sub

    ''' <summary>
    ''' The dialog opens in the current file's folder if that file exists, otherwise in the company
    ''' folder LaActual.CarpetaUbicació. The chosen path is saved at once, so it persists even if no
    ''' import follows.
    ''' </summary>
    Private Sub btnTriaArxiuDiari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaArxiuDiari.Click
        With OpenFileDialog1
            .FileName = txtArxiuDiariCamí.Text
            If IO.File.Exists(.FileName) Then
                .InitialDirectory = IO.Path.GetDirectoryName(.FileName)
            Else
                .InitialDirectory = LaActual.CarpetaUbicació
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtArxiuDiariCamí.Text = .FileName
                SaveSetting(Application.ProductName, "ImportarContaPlus", "FitxerDiario", .FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shares OpenFileDialog1 with the journal picker; FileName and InitialDirectory are reset on
    ''' every call, so one picker's state never leaks into the other.
    ''' </summary>
    Private Sub btnTriaArxiuSubcomptes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaArxiuSubComptes.Click
        With OpenFileDialog1
            .FileName = txtArxiuSubcomptesCamí.Text
            If IO.File.Exists(.FileName) Then
                .InitialDirectory = IO.Path.GetDirectoryName(.FileName)
            Else
                .InitialDirectory = LaActual.CarpetaUbicació
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtArxiuSubcomptesCamí.Text = .FileName
                SaveSetting(Application.ProductName, "ImportarContaPlus", "FitxerSubcuentas", .FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' An empty return from TriaCentre leaves the code and label untouched. On a pick, the
    ''' description is read from the global pbTriatCentreDescripció.
    ''' </summary>
    Private Sub btnTriaCCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCCost.Click
        Dim sCentre As String = TriaCentre(txtDefCCost.Text)
        If sCentre <> "" Then
            txtDefCCost.Text = sCentre
            lblDefCCostDescripció.Text = pbTriatCentreDescripció
        End If
    End Sub

    ''' <summary>
    ''' Makes three sequential passes. The first scans the journal for the entry-number range, the
    ''' second loads the subaccount file into CP2GW_Comptes, and the third loads every journal line
    ''' into CP2GW_Diari. bFile always holds the last line read, so the Catch message shows where
    ''' reading stopped.
    ''' </summary>
    Private Sub btnLlegir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlegir.Click
        Dim iFile As Integer = 0
        Dim bFile As String = ""
        Dim i As Long = 0

        Dim lAux As Long = 0
        Dim lAssentamentPrimer As Long = 0
        Dim lAssentamentUltim As Long = 0
        Dim MissatgeError As String = ""

        Try
            If Not File.Exists(txtArxiuDiariCamí.Text) Then
                MsgBox(Trad("El fitxer de Diari no existeix.{ES}El fichero de Diario no existe", "", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not File.Exists(txtArxiuSubcomptesCamí.Text) Then
                MsgBox(Trad("El fitxer de Subcomptes no existeix.{ES}El fichero de Subcuentas no existe", "", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' First pass: each line's entry number is Val of its first 6 characters. For lines
            ' starting "000012", "000010" and "000015" the range is 10 to 15. Because 0 doubles as
            ' "not set yet", a line whose number parses to 0 is replaced as minimum by the
            ' following line's number.
            iFile = FreeFile()
            FileOpen(iFile, txtArxiuDiariCamí.Text, OpenMode.Input)
            Do While Not EOF(iFile)
                bFile = LineInput(iFile)
                ' This pass only sets the status text without refreshing the strip, unlike the
                ' later passes.
                ToolStripProcésEnCurs.Text = Microsoft.VisualBasic.Left(bFile, 80)
                i += 1
                lAux = Val(Mid(bFile, 1, 6))
                If lAux < lAssentamentPrimer Or lAssentamentPrimer = 0 Then lAssentamentPrimer = lAux
                If lAux > lAssentamentUltim Then lAssentamentUltim = lAux
            Loop
            FileClose(iFile)

            ' i counts every line, so an empty file stops here before the temporary tables are
            ' touched.
            If i = 0 Then 'No hay asientos en el fichero
                MissatgeError = Trad("No hi ha assentaments al fitxer de Diari{ES}No hay asientos en el fichero Diario", "", False)
                MsgBox(MissatgeError, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The file's own range is shown for reference. The import range is reloaded from
            ' settings, not copied from the file, so a saved range can still narrow or miss it.
            txtFitxerNumAssA.Text = lAssentamentPrimer
            txtFitxerNumAssZ.Text = lAssentamentUltim
            txtImportarNumAssA.Text = GetSetting(Application.ProductName, "ImportarContaPlus", "PrimerAss", "0")
            txtImportarNumAssZ.Text = GetSetting(Application.ProductName, "ImportarContaPlus", "UltimAss", "999999")
            grpNúmerosAssent.Visible = True

            '----------------------------------------------------------------------
            'Crea taules temporals al GemWin buides
            '----------------------------------------------------------------------

            Me.Cursor = Cursors.WaitCursor
            ' Runs before the subaccount and journal tables are opened below, and only after both
            ' files have been checked and the journal scanned.
            LaTemporal.CreaDbTemporal()

            '----------------------------------------------------------------------
            'Realitza lectura del fitxer de SubComptes
            '----------------------------------------------------------------------

            ToolStripProcésEnCurs.Text = Trad("Lectura del fitxer de SubComptes{ES}Lectura del fichero de Subcuentas", "", False) : StatusStrip1.Refresh()
            ' Second pass: if CP2GW_Comptes_BuidariObrir returns False, the file is opened and
            ' closed without being read.
            iFile = FreeFile()
            FileOpen(iFile, txtArxiuSubcomptesCamí.Text, OpenMode.Input)
            i = 0
            If LaTemporal.CP2GW_Comptes_BuidariObrir Then
                ' One parser object is reused; CarregarDeTxt reloads all its fields from each
                ' line.
                Dim cpSubC1 As New clsGwCP2GW_Subcompte
                Do While Not EOF(iFile)
                    bFile = LineInput(iFile)
                    ToolStripProcésEnCurs.Text = Microsoft.VisualBasic.Left(bFile, 80) : StatusStrip1.Refresh()
                    cpSubC1.CarregarDeTxt(bFile)
                    ' Rows.Find searches by the table's primary key, so CP2GW_ComptesTable must
                    ' have one on the account code. A repeated code in the file keeps only its
                    ' first occurrence.
                    LaTemporal.CP2GW_ComptesRow = LaTemporal.CP2GW_ComptesTable.Rows.Find(cpSubC1.ComCodi)
                    If IsNothing(LaTemporal.CP2GW_ComptesRow) Then 'No existe, el creamos
                        LaTemporal.CP2GW_ComptesRow = LaTemporal.CP2GW_ComptesTable.NewRow

                        With cpSubC1
                            LaTemporal.CP2GW_ComptesRow.Item("ComCodi") = .ComCodi
                            LaTemporal.CP2GW_ComptesRow.Item("ComDescripció") = .ComDescripció
                            LaTemporal.CP2GW_ComptesRow.Item("ComNif") = .ComNif
                            LaTemporal.CP2GW_ComptesRow.Item("ComDomicili") = .ComDomicili
                            LaTemporal.CP2GW_ComptesRow.Item("ComPoblació") = .ComPoblació
                            LaTemporal.CP2GW_ComptesRow.Item("ComProvíncia") = .ComProvíncia
                            LaTemporal.CP2GW_ComptesRow.Item("ComCodiPostal") = .ComCodiPostal
                            LaTemporal.CP2GW_ComptesRow.Item("ComDivisa") = .ComDivisa
                            LaTemporal.CP2GW_ComptesRow.Item("ComCodiDivisa") = .ComCodiDivisa
                            LaTemporal.CP2GW_ComptesRow.Item("ComDocumento") = .ComDocumento
                        End With

                        ' Each new row is written through the adapter as soon as it is added, so
                        ' it exists in the temporary database as well as in memory for the SQL
                        ' queries in btnGenerarAssentaments.
                        LaTemporal.CP2GW_ComptesTable.Rows.Add(LaTemporal.CP2GW_ComptesRow)
                        LaTemporal.CP2GW_ComptesAdapter.Update(LaTemporal.CP2GW_ComptesTable)
                        LaTemporal.CP2GW_ComptesTable.AcceptChanges()
                        ' Counts created accounts only; the count is reset before the journal pass
                        ' and not shown.
                        i += 1
                    Else
                        'Ya existe
                    End If
                Loop

            End If
            FileClose(iFile)

            '------------------------------------------------------------------------------------------
            'Preparar la malla de visualización de Subcomptes
            '------------------------------------------------------------------------------------------
            With dgvSubComptes
                .ReadOnly = True
                .RowTemplate.Height = 18
                ' Binding to the live table means later Find calls and grid display share the same
                ' rows.
                .DataSource = LaTemporal.CP2GW_ComptesTable
            End With

            'Camps : ComCodi, ComDescripció, ComNif, ComDomicili, ComPoblació, ComProvíncia, ComCodiPostal, ComDivisa, ComCodiDivisa, ComDocumento
            For Each dgvColumna As DataGridViewColumn In dgvSubComptes.Columns
                With dgvColumna
                    ' Only code, description, NIF, address, town and postcode are shown; province,
                    ' currency fields and ComDocumento stay in the table but are hidden.
                    Select Case .Name
                        Case Is = "ComCodi"
                            .HeaderText = Trad(9, "Compte", False)
                            .Width = 72
                        Case Is = "ComDescripció"
                            .HeaderText = Trad(10, "Descripció", False)
                            .Width = 150
                        Case Is = "ComNif"
                            .HeaderText = "Nif"
                            .Width = 100
                        Case Is = "ComDomicili"
                            .HeaderText = Trad(3020.112, "Domicili", False)
                            .Width = 150
                        Case Is = "ComPoblació"
                            .HeaderText = Trad(3020.114, "Població", False)
                            .Width = 150
                        Case Is = "ComCodiPostal"
                            .HeaderText = Trad(3020.116, "Cod.Pos.", False)
                            .Width = 70
                        Case Else
                            .Visible = False
                    End Select
                End With
            Next

            '----------------------------------------------------------------------
            'Realitza lectura del fitxer de Diari
            '----------------------------------------------------------------------

            ToolStripProcésEnCurs.Text = Trad("Lectura del fitxer de Diari{ES}Lectura del fichero de Diario", "", False) : StatusStrip1.Refresh()
            ' Third pass: unlike subaccounts, every journal line becomes a row with no duplicate
            ' check. File order is preserved, and that order later decides where entries begin and
            ' end.
            iFile = FreeFile()
            FileOpen(iFile, txtArxiuDiariCamí.Text, OpenMode.Input)
            i = 0
            If LaTemporal.CP2GW_Diari_BuidariObrir Then
                Dim cpDiari1 As New clsGwCP2GW_Diari
                Do While Not EOF(iFile)
                    bFile = LineInput(iFile)
                    ToolStripProcésEnCurs.Text = Microsoft.VisualBasic.Left(bFile, 80) : StatusStrip1.Refresh()
                    cpDiari1.CarregarDeTxt(bFile)
                    LaTemporal.CP2GW_DiariRow = LaTemporal.CP2GW_DiariTable.NewRow
                    ' i is read before its increment, so DiaId runs 1, 2, 3… in file order.
                    cpDiari1.DiaId = i + 1
                    ' OmplirDataRow copies the parsed fields into the new row; the DiaId set just
                    ' above must precede it to be included.
                    cpDiari1.OmplirDataRow(LaTemporal.CP2GW_DiariRow)
                    LaTemporal.CP2GW_DiariTable.Rows.Add(LaTemporal.CP2GW_DiariRow)
                    LaTemporal.CP2GW_DiariAdapter.Update(LaTemporal.CP2GW_DiariTable)
                    LaTemporal.CP2GW_DiariTable.AcceptChanges()
                    i += 1
                Loop
            End If
            FileClose(iFile)

            '------------------------------------------------------------------------------------------
            'Preparar la malla de visualización del Diari
            '------------------------------------------------------------------------------------------
            With dgvDiari
                .ReadOnly = True
                .RowTemplate.Height = 18
                .DataSource = LaTemporal.CP2GW_DiariTable
            End With

            'DiaNumero, DiaData, DiaDocument, DiaCompte, DiaDescripció, DiaEurosD, DiaEurosH, DiaContrapartida, DiaEurBase, DiaIvaPerc, DiaDepartament, DiaClave, DiaSerieFactura, DiaSucursal, DiaIvaClave, DiaTiquetsPrimer, DiaTiquetsÚltim, DiaTiquetsQuants

            For Each dgvColumn As DataGridViewColumn In dgvDiari.Columns
                With dgvColumn
                    Select Case .Name
                        Case Is = "DiaNúmero"
                            .HeaderText = "Número"
                            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Width = 50

                        Case Is = "DiaData"
                            .HeaderText = Trad(8, "Data", False)
                            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            ' Shows dates as day/month/year, e.g. 5 March as 05/03/…, whatever the
                            ' system culture.
                            .DefaultCellStyle.Format = "dd/MM/yyyy"
                            .Width = 70

                        Case Is = "DiaDocument"
                            .HeaderText = Trad(70, "Document", False)
                            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Width = 120

                        Case Is = "DiaCompte"
                            .HeaderText = Trad(9, "Compte", False)
                            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Width = 72

                        Case Is = "DiaDescripció"
                            .HeaderText = Trad(10, "Descripció", False)
                            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Width = 150

                        Case Is = "DiaEurosD"
                            .HeaderText = Trad(27, "Deure", False)
                            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            ' Thousands separator and two decimals, e.g. 1234.5 shows as 1,234.50
                            ' with the separators of the current culture.
                            .DefaultCellStyle.Format = "#,0.00"
                            .Width = 75

                        Case Is = "DiaEurosH"
                            .HeaderText = Trad(28, "Haver", False)
                            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .DefaultCellStyle.Format = "#,0.00"
                            .Width = 75

                        ' With the cost option on, the column matching the chosen combo item gets
                        ' the "C. Cost" header and width 50. With the option off, all four
                        ' cost-centre source columns are hidden.
                        Case Is = "DiaDepartament"
                            If LaActual.OpcióCostos Then
                                If comboCampCentreCost.Text = comboCampCentreCost.Items(1) Then
                                    .HeaderText = Trad(13, "C. Cost", False)
                                    .Visible = True
                                    .Width = 50
                                End If
                            Else
                                .Visible = False
                            End If
                        Case Is = "DiaClave"
                            If LaActual.OpcióCostos Then
                                If comboCampCentreCost.Text = comboCampCentreCost.Items(2) Then
                                    .HeaderText = Trad(13, "C. Cost", False)
                                    .Visible = True
                                    .Width = 50
                                End If
                            Else
                                .Visible = False
                            End If
                        Case Is = "DiaSerieFactura"
                            If LaActual.OpcióCostos Then
                                If comboCampCentreCost.Text = comboCampCentreCost.Items(3) Then
                                    .HeaderText = Trad(13, "C. Cost", False)
                                    .Visible = True
                                    .Width = 50
                                End If
                            Else
                                .Visible = False
                            End If
                        Case Is = "DiaSucursal"
                            If LaActual.OpcióCostos Then
                                If comboCampCentreCost.Text = comboCampCentreCost.Items(4) Then
                                    .HeaderText = Trad(13, "C. Cost", False)
                                    .Visible = True
                                    .Width = 50
                                End If
                            Else
                                .Visible = False
                            End If
                        ' Every column not named above is hidden, including base, VAT percent, VAT
                        ' key, counterpart and ticket fields that generation still reads.
                        Case Else
                            .Visible = False
                    End Select
                End With
            Next

            ' The cursor is also reset in the Catch, so an error while reading leaves the wait
            ' cursor off.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(Me.Name & "Llegir" & fCR(1) & bFile & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Purely visual; nothing here changes cell values.
    ''' </summary>
    Private Sub dgvDiari_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvDiari.CellFormatting
        'Si en la fila actual y el valor de DiaEurosD és 0, activa el ColorFont a BackColor
        'Si en la fila actual y el valor de DiaEurosH és 0, activa el ColorFont a BackColor
        'Si en la fila actual i el valor de DiaCompte és "", activa el ColorBackground a rojo
        Dim sCampNom As String = dgvDiari.Columns(e.ColumnIndex).Name

        Select Case sCampNom
            Case "DiaEurosD", "DiaEurosH"
                ' A zero amount is painted in the background colour, so on each line only the
                ' non-zero Deure or Haver figure is readable.
                If e.Value = 0 Then e.CellStyle.ForeColor = e.CellStyle.BackColor
                Exit Sub
            Case "DiaCompte"
                ' Lines with an empty account are shown in red; btnGenerarAssentaments would stop
                ' at them during the account-length check.
                If e.Value = "" Then e.CellStyle.BackColor = Color.Red
        End Select
    End Sub

    ''' <summary>
    ''' Works in three phases. Phase 1 checks accounts and creates what is missing, phase 2 checks
    ''' cost centres, and phase 3 writes entries. Any validation failure shows a message and exits
    ''' before phase 3, so entry headers and lines are written only after every account and cost
    ''' centre in the range has passed.
    ''' </summary>
    Private Sub btnGenerarAssentaments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerarAssentaments.Click

        ' Holds the current phase and, inside the loops, the account or journal line being
        ' processed; the Catch shows it to locate a failure.
        Dim fase As String = "fase 0"
        mCancelar = False
        Try

            '----------------------------------------------------------------------
            'Rotllana
            '----------------------------------------------------------------------

            Dim AdoConnexio As New OleDbConnection(LaActual.CadenaConnexió)
            AdoConnexio.Open()


            ' Options are saved before any validation, so they persist even when the process is
            ' cancelled.
            SaveSetting(Application.ProductName, "ImportarContaPlus", "CampCentreCost", comboCampCentreCost.Text)
            SaveSetting(Application.ProductName, "ImportarContaPlus", "CentreCostPerDefecte", txtDefCCost.Text)
            SaveSetting(Application.ProductName, "ImportarContaPlus", "PrimerAss", txtImportarNumAssA.Text)
            SaveSetting(Application.ProductName, "ImportarContaPlus", "UltimAss", txtImportarNumAssZ.Text)
            SaveSetting(Application.ProductName, "ImportarContaPlus", "Diari", comboDiaris.Text)

            '----------------------------------------------------------------------
            'declaraciones
            '----------------------------------------------------------------------

            Dim clsGwC As New clsGwCompte
            Dim clsGwD As New clsGwDadesFiscals
            Dim clsGwCentreCost As New clsGwCentreCost

            Dim sCompte, sNif, sNom As String
            sNif = "" : sNom = ""
            Dim iLongitud As Integer
            Dim sCodi As String = ""
            Dim sCalCentreCost, EntradaBuidaComplert As Boolean
            sCalCentreCost = False : EntradaBuidaComplert = False
            Dim SqlCmd As String
            Dim MissatgeError As String
            Dim dtC As DataTable
            Dim clsGwAC As clsGwAssentCap
            Dim clsGwAD As clsGwAssentDet
            Dim clsGwIvaRep As clsGwIvaRep
            Dim clsGwIvaSup As clsGwIvaSup

            Dim sDiari As String
            Dim lAss As Long
            Dim lAssentaments As Long
            Dim lLínies As Long
            Dim lLíniaAux As Long

            '----------------------------------------------------------------------
            'RECERCA I GENERACIÓ DE SUBCOMPTES MARE
            '----------------------------------------------------------------------
            fase = "fase 1"

            ' Lists each distinct account in the chosen range from the temporary database. Val
            ' turns non-numeric text into 0, so with A="10" and Z="20" the filter is DiaNúmero >=
            ' 10 And DiaNúmero <= 20.
            SqlCmd = "SELECT DiaCompte" & _
                     " FROM CP2GW_Diari" & _
                     " WHERE DiaNúmero >= " & Val(txtImportarNumAssA.Text) & _
                     " And DiaNúmero <= " & Val(txtImportarNumAssZ.Text) & _
                     " GROUP BY DiaCompte"

            Dim dad As New OleDbDataAdapter(SqlCmd, LaTemporal.Connexió)
            dtC = New DataTable
            dad.Fill(dtC)
            ' No account in the range means no line in the range, so nothing is generated.
            If dtC.Rows.Count = 0 Then
                MsgBox("No hi ha cap línia entre els números seleccionats")
                AdoConnexio.Close() : AdoConnexio.Dispose()
                Exit Sub
            End If

            'Bucle de lectura del Diari

            Me.Cursor = Cursors.WaitCursor
            For Each d As DataRow In dtC.Rows
                ToolStripProcésEnCurs.Text = d.Item("DiaCompte") : StatusStrip1.Refresh()
                fase = "fase 1 " & d.Item("DiaCompte")
                sCompte = d.Item("DiaCompte")
                EntradaBuidaComplert = False
                'Comprobamos que comiencen con los dígitos del PGC
                If Len(sCompte) >= 3 Then
                    For Each iLongitud In LaActual.Nivells
                        If Len(sCompte) = iLongitud Then EntradaBuidaComplert = True
                    Next
                End If

                If Not EntradaBuidaComplert Then
                    'fallamos
                    Me.Cursor = Cursors.Default
                    ' An empty code and a wrong digit count get different messages; both stop the
                    ' process.
                    If Len(sCompte) = 0 Then
                        MissatgeError = Trad(9.03, "El codi de compte és buit", False)
                    Else
                        MissatgeError = Trad(9.035, "El nombre de dígits del codi de compte no és correcte.", False) & fCR(2) & sCompte
                    End If
                    MissatgeError &= fCR(2) & Trad(3.002, "Procés cancelat.", False)
                    MsgBox(MissatgeError, MsgBoxStyle.Exclamation)
                    AdoConnexio.Close() : AdoConnexio.Dispose()
                    Exit Sub
                End If

                'OK. Pasamos a verificar los niveles. Para cada uno de los niveles activos, verificamos su existencia. Si no existe lo creamos.

                'Verificación de niveles de PGC
                For Each iLongitud In LaActual.Nivells
                    ' Each configured length shorter than the account defines a parent code, its
                    ' leading characters. For "43000001" with lengths 1, 2, 3, 4 and 8 the parents
                    ' are 4, 43, 430 and 4300. Lengths of 0 and lengths not shorter than the
                    ' account are skipped.
                    If iLongitud = 0 Then GoTo saltar1
                    If Len(sCompte) <= iLongitud Then GoTo saltar1
                    sCodi = Microsoft.VisualBasic.Left(sCompte, iLongitud)
                    clsGwC.Carregar(LaActual, sCodi, Nothing)
                    ' An empty ComCodi after Carregar is how this code detects a missing record.
                    ' The description comes from the PGC helper for the company's PGC and
                    ' language, falling back to the code itself.
                    If clsGwC.ComCodi = "" Then
                        'Falta. Así que lo creamos
                        clsGwC.ComCodi = sCodi
                        clsGwC.ComDescripció = GwMissatges.PGCComDescripció(LaActual.PGC, sCodi, LaActual.Idioma)
                        If clsGwC.ComDescripció = "" Then clsGwC.ComDescripció = sCodi
                        clsGwC.Crear(Nothing)
                    End If
saltar1:
                Next

                ' An account already in the accounting is used as it is; nothing from the
                ' subaccount file updates it.
                clsGwC.Carregar(LaActual, sCompte, Nothing)
                If clsGwC.ComCodi = "" Then
                    LaTemporal.CP2GW_ComptesRow = LaTemporal.CP2GW_ComptesTable.Rows.Find(sCompte)
                    If Not IsNothing(LaTemporal.CP2GW_ComptesRow) Then
                        ' Name and NIF come from the temporary row loaded by btnLlegir, so this
                        ' relies on that table still holding the file's subaccounts.
                        sNif = LaTemporal.CP2GW_ComptesRow.Item("ComNif")
                        sNom = LaTemporal.CP2GW_ComptesRow.Item("ComDescripció")
                        'Falta. Así que lo creamos
                        With clsGwC
                            .ComCodi = sCompte
                            .ComDescripció = sNom
                            .ComNif = sNif
                            .Crear(Nothing)
                        End With
                        'Y también si hay Nif lo buscamos en DadesFiscals
                        If sNif <> "" Then
                            clsGwD.Carregar(LaActual, sNif, Nothing)
                            If clsGwD.DadFisNif = "" Then
                                With clsGwD
                                    .DadFisNif = sNif
                                    .DadFisNom = sNom
                                    .DadFisCarrer = LaTemporal.CP2GW_ComptesRow.Item("ComDomicili")
                                    .DadFisPoblació = LaTemporal.CP2GW_ComptesRow.Item("ComPoblació")
                                    .DadFisCodiPostal = LaTemporal.CP2GW_ComptesRow.Item("ComCodiPostal")
                                    .Crear(LaActual, Nothing)
                                End With
                            End If
                        End If
                    Else
                        ' An account missing from both the accounting and the subaccount file
                        ' stops the process. Parent levels and accounts created in earlier
                        ' iterations are not removed here.
                        Me.Cursor = Cursors.Default
                        MissatgeError = sCompte & ":  " & Trad("Aquest compte no existeix a la comptabilitat i tampoc està informat al fitxer de subcomptes{ES}Esta cuenta no existe en la contabilidad y tampoco está informada en el fichero de subcuentas.", "", False)
                        MissatgeError &= fCR(2) & Trad(3.002, "Procés cancelat.", False)
                        MsgBox(MissatgeError, MsgBoxStyle.Exclamation)
                        AdoConnexio.Close() : AdoConnexio.Dispose()
                        Exit Sub
                    End If
                End If

            Next

            '----------------------------------------------------------------------
            'CENTRES DE COST
            '----------------------------------------------------------------------

            If LaActual.OpcióCostos Then
                ' Whenever the cost option is on, the default centre must exist, even if no
                ' journal line ends up using it.
                fase = "fase 2 - Cost"
                'Comprobamos en primer lugar que nos informen un Centre de Cost predeterminat
                If LaActual.OpcióCostos Then
                    clsGwCentreCost.Carregar(LaActual, txtDefCCost.Text, Nothing)
                    If clsGwCentreCost.CenCodi = "" Then
                        'No existe el valor por defecto
                        MissatgeError = txtDefCCost.Text & fCR(2) & Trad("El centre de cost per defecte és incorrecte.{ES}El centro de coste por defecto es incorrecto.", "", False)
                        MissatgeError = MissatgeError & fCR(2) & Trad(3.002, "Procés cancelat.", False)
                        MsgBox(MissatgeError, MsgBoxStyle.Exclamation)
                        AdoConnexio.Close() : AdoConnexio.Dispose()
                        Exit Sub
                    End If

                End If

                'Comprobamos que nos informen el centro de Coste en caso de que se haya informado en las líneas de DIARI
                If comboCampCentreCost.Text <> comboCampCentreCost.Items(0) Then
                    'Solo si nos informan la columna del fichero, verificamos que todas las líneas del DIARI traigan informado un CentreCost
                    Dim sCampCentreCostNom As String = "" 'Contiene el nombre del campo con el valor del Centre de Cost
                    ' #CC# is a placeholder swapped for the chosen column name below. For item 2
                    ' the query becomes SELECT DiaCompte, DiaClave as xCentreCost … And
                    ' Trim(DiaClave) <> '' GROUP BY DiaCompte, DiaClave, giving each
                    ' account/centre pair once.
                    SqlCmd = "SELECT DiaCompte, #CC# as xCentreCost" & _
                             " FROM CP2GW_Diari" & _
                             " WHERE DiaNúmero >= " & Val(txtImportarNumAssA.Text) & _
                             " And DiaNúmero <= " & Val(txtImportarNumAssZ.Text) & _
                             " And Trim(#CC#) <> '' " & _
                             " GROUP BY DiaCompte, #CC#"

                    If comboCampCentreCost.Text = comboCampCentreCost.Items(1) Then sCampCentreCostNom = "DiaDepartament"
                    If comboCampCentreCost.Text = comboCampCentreCost.Items(2) Then sCampCentreCostNom = "DiaClave"
                    If comboCampCentreCost.Text = comboCampCentreCost.Items(3) Then sCampCentreCostNom = "DiaSerieFactura"
                    If comboCampCentreCost.Text = comboCampCentreCost.Items(4) Then sCampCentreCostNom = "DiaSucursal"
                    SqlCmd = Replace(SqlCmd, "#CC#", sCampCentreCostNom)

                    Dim dad1 As New OleDbDataAdapter(SqlCmd, LaTemporal.Connexió)
                    Dim dt1 As New DataTable
                    dad1.Fill(dt1)

                    ' Only accounts flagged ComCalCentreCost have their centre checked. Lines with
                    ' a blank centre never reach this loop because generation gives them the
                    ' already-checked default.
                    For Each d1 As DataRow In dt1.Rows
                        clsGwC.Carregar(LaActual, d1.Item("DiaCompte"), Nothing)
                        sCalCentreCost = clsGwC.ComCalCentreCost
                        If sCalCentreCost Then
                            clsGwCentreCost.Carregar(LaActual, d1.Item("xCentreCost"), Nothing)
                            If clsGwCentreCost.CenCodi = "" Then
                                'No existe
                                Me.Cursor = Cursors.Default
                                MissatgeError = Trad("Aquest centre de cost no existeix:{ES}Este centro de coste no existe:", "", False) & fCR(2) & d1.Item("xCentreCost") & _
                                                fCR(2) & Trad(3.002, "Procés cancelat.", False)
                                MsgBox(MissatgeError, MsgBoxStyle.Exclamation)
                                AdoConnexio.Close() : AdoConnexio.Dispose()
                                Exit Sub
                            End If
                        End If

                    Next
                    dt1.Dispose()
                    dad1.Dispose()

                End If

            End If

            'Les taules temporals no es destrueixen. Ja es cuiden elles mateixes de buidar-se
            AdoConnexio.Close()
            AdoConnexio.Dispose()


            '----------------------------------------------------------------------
            'GENERACIÓ D'ASSENTAMENTS
            '----------------------------------------------------------------------

            fase = "fase 3 - generar"

            'DECLARACION DE VARIABLES
            '----------------------------

            clsGwAC = New clsGwAssentCap
            clsGwAD = New clsGwAssentDet
            clsGwIvaRep = New clsGwIvaRep
            clsGwIvaSup = New clsGwIvaSup

            ' The journal code is the first two characters of the combo text, trimmed, e.g. "01 -
            ' …" gives "01".
            sDiari = Trim(Microsoft.VisualBasic.Left(comboDiaris.Text, 2))
            lAss = 0
            lAssentaments = 0
            lLínies = 0
            lLíniaAux = 0
            ' The progress bar is a 10-character text: filled blocks followed by dots.
            Dim iBarra As Integer = 0
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure : ToolStripBarraProgrés.Text = StrDup(10, "·")
            ToolStripBarraProgrés.Visible = True

            'Recorremos el Diario

            For Each d As DataRow In LaTemporal.CP2GW_DiariTable.Rows

                fase = "fase 3 - generar " & d.Item("DiaNúmero") & "   " & d.Item("DiaData") & "   " & d.Item("DiaCompte")

                ' Rows are visited in DiaId order, the file order; rows outside the saved range
                ' are skipped without counting.
                If d.Item("DiaNúmero") >= Val(txtImportarNumAssA.Text) And d.Item("DiaNúmero") <= Val(txtImportarNumAssZ.Text) Then
                    'Mostramos el estado
                    ToolStripProcésEnCurs.Text = d.Item("DiaNúmero") & "   " & d.Item("DiaData") & "   " & d.Item("DiaCompte") & "    " & d.Item("DiaDescripció") & "   " & (d.Item("DiaEurosD") + d.Item("DiaEurosH"))
                    ' Counts processed lines against all rows in the table, including those
                    ' outside the range. With 250 rows and lLínies = 49, Int(10 * 50 / 250) = 2
                    ' gives "██········", so a narrow range never fills the bar.
                    iBarra = Int(10 * (lLínies + 1) / LaTemporal.CP2GW_DiariTable.Rows.Count)
                    ' Blocks are prefixed to ten dots and cut to 10 characters, so the text length
                    ' stays fixed as iBarra grows.
                    ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(iBarra, "█") & StrDup(10, "·"), 10)
                    StatusStrip1.Refresh()

                    ' ASSENTAMENT CAP
                    '-------------------

                    If d.Item("DiaNúmero") <> lAss Then 'Nuevo asiento
                        ' A new header starts whenever the entry number differs from the previous
                        ' processed row. lAss starts at 0, so the first row always opens one. The
                        ' header takes the next free number in the chosen journal and the date of
                        ' its first line, so file numbers are not kept. Numbers 5, 5, 6, 5 in that
                        ' order give three headers.
                        With clsGwAC
                            .Buidar()
                            .ClsComptabilitat = LaActual
                            .BuscarNouAscNúmero(sDiari, False, Nothing)
                            .AscData = d.Item("DiaData")
                            .AscDiari = sDiari
                            .CrearNouAssentCap()
                        End With
                        lAss = d.Item("DiaNúmero")
                        lAssentaments += 1
                        lLíniaAux = 0
                    End If

                    ' ASSENTAMENT DETALL
                    '-----------------------

                    With clsGwAD
                        ' The line number restarts at 1 after each new header and increases by one
                        ' per detail within it.
                        lLíniaAux += 1
                        .Buidar()
                        .AsdIdCap = clsGwAC.AscIdCap
                        .AsdLínia = lLíniaAux
                        .AsdCompte = d.Item("DiaCompte")
                        .AsdCentreCost = ""
                        ' Cost centre: accounts without ComCalCentreCost get "". Flagged accounts
                        ' get the default centre, replaced by the selected column's trimmed value
                        ' when that is non-blank, which phase 2 has already checked.
                        If LaActual.OpcióCostos Then
                            clsGwC.Carregar(LaActual, .AsdCompte, Nothing)
                            If clsGwC.ComCalCentreCost Then
                                'Hemos verificado anteriormente si es obligatorio asignar centros de coste
                                .AsdCentreCost = txtDefCCost.Text
                                If comboCampCentreCost.Text = comboCampCentreCost.Items(1) And Trim(d.Item("DiaDepartament")) <> "" Then .AsdCentreCost = Trim(d.Item("DiaDepartament"))
                                If comboCampCentreCost.Text = comboCampCentreCost.Items(2) And Trim(d.Item("DiaClave")) <> "" Then .AsdCentreCost = Trim(d.Item("DiaClave"))
                                If comboCampCentreCost.Text = comboCampCentreCost.Items(3) And Trim(d.Item("DiaSerieFactura")) <> "" Then .AsdCentreCost = Trim(d.Item("DiaSerieFactura"))
                                If comboCampCentreCost.Text = comboCampCentreCost.Items(4) And Trim(d.Item("DiaSucursal")) <> "" Then .AsdCentreCost = Trim(d.Item("DiaSucursal"))
                            End If
                        End If
                        .AsdDescripció = d.Item("DiaDescripció")
                        .AsdControl = d.Item("DiaDocument")

                        .AsdIdDivisa = ""
                        .AsdImportDivisa = 0
                        ' Side and amount: a non-zero Haver wins, otherwise a non-zero Deure. For
                        ' D=100 and H=0 the line is D 100. When both are zero the line is D 0, or
                        ' H 0 for accounts that are exceptional of kind "R".
                        If d.Item("DiaEurosH") <> 0 Then
                            .AsdDH = "H"
                            .AsdImport = d.Item("DiaEurosH")
                        Else
                            If d.Item("DiaEurosD") <> 0 Then
                                .AsdDH = "D"
                                .AsdImport = d.Item("DiaEurosD")
                            Else
                                .AsdDH = "D"
                                .AsdImport = 0
                                If LaActual.ÉsExcepcional(.AsdCompte, "R") Then .AsdDH = "H"
                            End If
                        End If

                        .AsdTipus = ""
                        ' VAT type is "R" only for an "R" exceptional account on the H side and
                        ' "S" only for an "S" exceptional account on the D side; otherwise "". The
                        ' Select below creates a VAT record only for these two values.
                        If LaActual.OpcióIva Then
                            If LaActual.ÉsExcepcional(.AsdCompte, "R") And .AsdDH = "H" Then
                                .AsdTipus = "R"
                            Else
                                If LaActual.ÉsExcepcional(.AsdCompte, "S") And .AsdDH = "D" Then
                                    .AsdTipus = "S"
                                End If
                            End If
                        End If

                        ' Links the detail to the current header object, whose AscIdCap was also
                        ' copied into AsdIdCap above.
                        .clsAssentCap = clsGwAC

                    End With
                    ' On a failed write the user is asked whether to cancel. Yes sets mCancelar
                    ' and leaves the row loop; No moves on to the next row. Entries already
                    ' written stay in place either way.
                    If Not clsGwAD.CrearNouAssentDet(Nothing) Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            mCancelar = True
                            Exit For
                        End If
                    Else
                        If Not clsGwAD.AcumularAssentament(1) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                mCancelar = True
                                Exit For
                            End If
                        End If
                        ' Counts successfully created details, including those whose accumulation
                        ' failed, and drives the progress bar.
                        lLínies += 1

                        Select Case clsGwAD.AsdTipus

                            Case Is = "R" 'Repercutido. Automático. Introduccion automática de Iva Repercutido
                                ' CrearNouRegistre returns the new record's id; 0 means it was not
                                ' created and the record is skipped. Name and NIF come from the
                                ' counterpart account and are blank if it does not exist. Base,
                                ' percent, VAT key and ticket range come from the journal line.
                                With clsGwIvaRep
                                    .Buidar()
                                    .IvRId = .CrearNouRegistre(LaActual)
                                    If .IvRId <> 0 Then
                                        .BuscarNouIvRNúmero()
                                        .IvRAsdIdDet = clsGwAD.AsdIdDet
                                        clsGwC.Carregar(LaActual, d.Item("DiaContrapartida"), Nothing)
                                        If clsGwC.ComCodi = "" Then
                                            .IvRNom = "" : .IvRNif = ""
                                        Else
                                            .IvRNom = clsGwC.ComDescripció
                                            .IvRNif = clsGwC.ComNif
                                        End If
                                        .IvRBase = d.Item("DiaEurBase")
                                        .IvRPercent = d.Item("DiaIvaPerc")
                                        .IvRResum = "1"

                                        .IvRDocument = clsGwAD.AsdControl
                                        .IvRSerieFactura = ""
                                        .IvRClaveOper = d.Item("DiaIvaClave")

                                        .IvRTiquetsN = d.Item("DiaTiquetsQuants")
                                        .IvRTiquetsA = d.Item("DiaTiquetsPrimer")
                                        .IvRTiquetsZ = d.Item("DiaTiquetsÚltim")
                                        ' Exit For here leaves the For Each over journal rows, not
                                        ' only the Select, so a cancel stops the whole generation.
                                        If Not .Desar(LaActual, Nothing) Then
                                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                                mCancelar = True
                                                Exit For
                                            End If
                                        End If
                                    End If
                                End With

                            Case Is = "S" 'Soportado. Automático
                                ' Same pattern as the output-VAT branch, but no series, tickets or
                                ' operation key are taken from the journal line.
                                With clsGwIvaSup
                                    .Buidar()
                                    .IvSId = .CrearNouRegistre(LaActual)
                                    If .IvSId <> 0 Then
                                        .BuscarNouIvSNúmero()
                                        .IvSAsdIdDet = clsGwAD.AsdIdDet

                                        clsGwC.Carregar(LaActual, d.Item("DiaContrapartida"), Nothing)
                                        If clsGwC.ComCodi = "" Then
                                            .IvSNom = "" : .IvSNif = ""
                                        Else
                                            .IvSNom = clsGwC.ComDescripció
                                            .IvSNif = clsGwC.ComNif
                                        End If

                                        .IvSBase = d.Item("DiaEurBase")
                                        .IvSPercent = d.Item("DiaIvaPerc")
                                        .IvSResum = "1"

                                        .IvSDocument = clsGwAD.AsdControl
                                        .IvSClaveOper = ""

                                        If Not .Desar(LaActual, Nothing) Then
                                            If MsgBox(Trad(3.001, pbVoleuCancelar, False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                                mCancelar = True
                                                Exit For
                                            End If
                                        End If
                                    End If

                                End With

                        End Select

                    End If
                End If

            Next

            Me.Cursor = Cursors.Default

            '----------------------------------------------------------------------
            'FIN DE GENETACIÓN DE ASIENTOS
            '----------------------------------------------------------------------
            If mCancelar Then
                ' The final message reports only whether the user cancelled; skipped lines where
                ' the user chose to continue still end as finished.
                MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
            Else
                MsgBox(Trad(201, "Procés finalitzat", False), MsgBoxStyle.OkOnly)
            End If

        Catch ex As Exception
            ' fase in the message identifies the phase and the account or line where the exception
            ' occurred.
            MsgBox(Me.Name & "_btnGenerarAssentaments " & fCR(1) & fase & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


End Class
