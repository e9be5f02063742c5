' Imports rows of a fixed-format accounting text file into a grid, checks each row against the
' current accounting set `laActual`, and then writes journal entries from the rows. `zLlegirTxt`
' parses the file with `clsTxtTraspàsKaisLínia`, fills `DGV1` and stores a status code per row in
' the hidden "Depuració" column. `zComptesCrear` and `zComptesModificar` read those codes, change
' accounts and fiscal data, and then call `zLlegirTxt` again so the codes are recomputed.
' `btnGenerarAssentaments` is shown only after a read with no serious errors and no missing
' accounts, and its handler turns the sorted rows into headers, lines, VAT records and customer
' invoices. Twelve checkboxes hold a mask of account-code digit positions to drop while reading.
' The mask and the file path are kept between sessions through `GetSetting`/`SaveSetting`.
Imports System.IO

Public Class frmImportarTxtKais

    'Format de l'arxiu txt traspassat des d'Aplicació Gestió KAIS

    'Variables mòdul
    Private mSupresDig As String
    ''' <summary>
    ''' Guard flag: `zOmplirChkDg` sets it to False while it sets the checkboxes, so the
    ''' CheckedChanged handlers do not rebuild `mSupresDig` from a half-updated set of boxes before
    ''' all twelve positions have been read.
    ''' </summary>
    Private mSupresDigPle As Boolean
    ''' <summary>
    ''' Shared account object reused by `zLlegirTxt` for every row's lookup; after the validation
    ''' loop it holds whichever account was loaded last.
    ''' </summary>
    Private mClsCompte As New clsGwCompte
    ''' <summary>
    ''' Reset at the start of each validation pass in `zLlegirTxt`: the number of rows with a
    ''' positive status code, which blocks generation.
    ''' </summary>
    Private mHiHaErrorsGreus As Integer
    ''' <summary>
    ''' Reset in `zLlegirTxt`: the number of rows with code -1, where the account is missing but can
    ''' be created.
    ''' </summary>
    Private mHiHaComptesNous As Integer
    ''' <summary>
    ''' Reset in `zLlegirTxt`: incremented once for each difference found, so one row can add 2 (a
    ''' description or NIF mismatch plus a fiscal-data mismatch); only whether it is zero is tested.
    ''' </summary>
    Private mHiHaModificacions As Integer

    Private Sub frmImportarTxtKais_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Tancant el formulari

        ' Tancant el formulari
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        ' Saves the file path and the digit mask so the next Load restores them.
        Call zDesarSettings()

    End Sub

    ''' <summary>
    ''' Restores the form's position and size through the `FormSetting*` helpers, passing a default,
    ''' a minimum and a maximum derived from `pbXmax`/`pbYmax`. It then translates the captions,
    ''' fills the journal combo and restores the saved path and mask.
    ''' </summary>
    Private Sub frmImportarTxtKais_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Carregar el formulari

        ' Ubicació i mida del formulari
        Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
        Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
        Me.Width = FormSettingWidth(Me.Name, 770, 770, pbXmax)
        Me.Height = FormSettingHeight(Me.Name, 520, 400, pbYmax)

        'Traduccions d'idioma
        If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
        ' Each control with a non-empty Tag gets its text from `Trad`; children are translated
        ' only for controls whose name starts with "grp", and only one level deep.
        For Each ctl In Me.Controls
            If ctl.tag <> "" Then
                ctl.text = Trad(ctl.tag, ctl.text, False)
            End If
            If LCase(Strings.Left(ctl.name, 3)) = "grp" Then
                For Each ctlGrp In ctl.Controls
                    If ctlGrp.tag <> "" Then
                        ctlGrp.text = Trad(ctlGrp.tag, ctlGrp.text, False)
                    End If
                Next
            End If
        Next

        ' Definició de columnes
        DGV1.Rows.Clear()

        ' Afegir camps al combo del diari destinació
        laActual.DiarisOmplirCombo(comboDiaris)

        ' Kept hidden until a read of the file passes validation; `zLlegirTxt` decides when it is
        ' shown.
        btnGenerarAssentaments.Visible = False
        txtArxiuTxtCamí.Text = GetSetting(Application.ProductName, "TxtKaisImport", "Arxiu", "")
        ' The default is twelve "0" characters, so by default no position is dropped.
        mSupresDig = GetSetting(Application.ProductName, "TxtKaisImport", "SupresDig", "000000000000")
        ' Pads and cuts the stored mask to exactly 12 characters: a stored "xx0" becomes "xx0"
        ' followed by twelve zeros, cut to "xx0000000000". This way `Mid` at positions 1 to 12
        ' always finds a character.
        mSupresDig = Strings.Left(mSupresDig & "000000000000", 12)
        ' Copies the mask onto the checkboxes; the mask has to be set first, because
        ' `zOmplirChkDg` reads `mSupresDig`.
        zOmplirChkDg()

    End Sub

    Private Sub btnTriaArxiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaArxiu.Click
        ' amb botó al click
        With OpenFileDialog1
            ' Starts the dialog on the current path; if that file exists its folder is used,
            ' otherwise the accounting set's folder from `laActual.CarpetaUbicació`.
            .FileName = txtArxiuTxtCamí.Text
            .DefaultExt = "txt"
            If File.Exists(.FileName) Then
                .InitialDirectory = Path.GetDirectoryName(.FileName)
            Else
                .InitialDirectory = laActual.CarpetaUbicació
            End If
            .Filter = "Text Files(*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            If .ShowDialog = DialogResult.OK Then
                txtArxiuTxtCamí.Text = .FileName
            End If
        End With

    End Sub

    Private Sub pictVeureDocument_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictVeureDocument.Click

        ' Opens the selected file with the system's default program; an empty path does nothing
        ' and a missing file only shows a message.
        If txtArxiuTxtCamí.Text <> "" Then
            If File.Exists(txtArxiuTxtCamí.Text) Then
                ObrirAmbElSistema(txtArxiuTxtCamí.Text)
            Else
                MsgBox(Trad(9010.002, "L'arxiu no existeix.", False))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns every grid row into journal entries in the journal chosen in `comboDiaris`. A new
    ''' header starts whenever the entry number changes. Each row becomes one detail line, and
    ''' depending on the line type a VAT record or a customer invoice with one portfolio item
    ''' follows.
    ''' </summary>
    Private Sub btnGenerarAssentaments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerarAssentaments.Click

        ' Generant assentaments al diari destinació
        Try

            ' Sortir si no hi ha res
            If DGV1.Rows.Count = 0 Then Exit Sub

            ' Prepara assentament
            DGV1.Sort(DGV1.Columns("Ordenació"), System.ComponentModel.ListSortDirection.Ascending)
            Dim ClsAsi As New clsGwAssentCap
            Dim clsAsd As New clsGwAssentDet
            Dim clsIvR As New clsGwIvaRep
            Dim clsCCFac As New clsGwCCFactura
            Dim clsCCExc As New clsGwCCEfecte
            Dim mMostrar As Integer
            Dim mQuant As Integer
            ' Holds the entry number of the current header; it starts at 0, so the first row with
            ' a non-zero number opens a header.
            Dim mComptador As Integer = 0
            Dim mQuantassents As Integer = 0
            Dim mQuantAssentsdet As Integer = 0
            Dim mDiari As String
            ' The journal code is the first two characters of the combo text, trimmed; for
            ' example, a text starting "03 " gives "03".
            mDiari = Trim(Strings.Left(comboDiaris.Text, 2))

            ' Colors barra progrés
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure

            ' Progress is shown as ten characters: filled blocks for the work done, followed by
            ' "·" for the rest.
            ToolStripBarraProgrés.Text = StrDup(10, "·")
            ToolStripBarraProgrés.Visible = True
            mQuant = 0
            ClsAsi.Buidar()

            For Each FILA As DataGridViewRow In DGV1.Rows
                mQuant += 1
                ' Number of filled blocks, from 0 to 10. Example with 25 rows at row 10:
                ' Int(10*10/25) = 4, so the next line shows 4 blocks followed by 6 dots after
                ' cutting to 10 characters.
                mMostrar = Int(10 * mQuant / DGV1.Rows.Count)
                ToolStripBarraProgrés.Text = Strings.Left(StrDup(mMostrar, "█") & StrDup(10, "·"), 10)
                ToolStripProcésEnCurs.Text = FILA.Cells("AssentNúmero").Value & "   " & FILA.Cells("AssentLínia").Value & "   " & FILA.Cells("AssentData").Value & "   " & FILA.Cells("CompteCodi").Value
                ' Forces the status strip to repaint, because the loop runs on the UI thread and
                ' would otherwise show nothing until it ends.
                StatusStrip1.Refresh()
                ' A different entry number from the previous row starts a new header in `mDiari`,
                ' dated with this row's entry date. Later rows of the same number reuse
                ' `ClsAsi.AscIdCap`.
                If FILA.Cells("AssentNúmero").Value <> mComptador Then
                    With ClsAsi
                        mComptador = FILA.Cells("AssentNúmero").Value
                        .Buidar()
                        .ClsComptabilitat = laActual
                        ' Asks for a new header number in the target journal before the header is
                        ' created, so entry numbers come from the destination journal and not from
                        ' the file.
                        .BuscarNouAscNúmero(mDiari, False, Nothing)
                        .AscData = FILA.Cells("AssentData").Value
                        .AscDiari = mDiari
                        .CrearNouAssentCap()
                        mQuantassents = mQuantassents + 1

                    End With
                End If
                ' Factures
                With clsAsd
                    .Buidar()
                    ' Links the line to the header created for this row's entry.
                    .AsdIdCap = ClsAsi.AscIdCap
                    .AsdLínia = FILA.Cells("AssentLínia").Value
                    .AsdCompte = FILA.Cells("CompteCodi").Value
                    ' The cost centre is filled only when the accounting set uses cost centres;
                    ' otherwise it is stored as an empty string.
                    .AsdCentreCost = IIf(laActual.OpcióCostos, Trim(FILA.Cells("CentreCost").Value), "") '431 Grups Act.TIC

                    .AsdDescripció = Trim(FILA.Cells("Descripció").Value)
                    .AsdControl = Trim(FILA.Cells("Document").Value)

                    ' Loads the owning header into the detail object by the id just created,
                    ' before the amounts and type are set.
                    .clsAssentCap.Carregar(ClsAsi.ClsComptabilitat, ClsAsi.AscIdCap, Nothing)

                    ' The amount and side come from whichever column is non-zero. If both are
                    ' non-zero, the Haver test runs second and wins. If both are zero, neither
                    ' `AsdImport` nor `AsdDH` is set here.
                    If FILA.Cells("ImportDeure").Value <> 0 Then
                        .AsdImport = FILA.Cells("ImportDeure").Value
                        .AsdDH = "D"
                    End If
                    If FILA.Cells("ImportHaver").Value <> 0 Then
                        .AsdImport = FILA.Cells("ImportHaver").Value
                        .AsdDH = "H"
                    End If


                    ' For a credit-only row, the VAT marker can still change the side: "IS" forces
                    ' debit and "IR" keeps credit. The amount stays the Haver value.
                    If FILA.Cells("ImportDeure").Value = 0 And FILA.Cells("ImportHaver").Value <> 0 Then
                        If FILA.Cells("Iva_IR_IS").Value = "IS" Then .AsdDH = "D"
                        If FILA.Cells("Iva_IR_IS").Value = "IR" Then .AsdDH = "H"
                    End If

                    ' Picks the line type; later tests override earlier ones. A "CC" row gets "C"
                    ' when customer portfolio is on, even if due-date collection is also on ("V").
                    ' Only "R" and "C" create extra records below.
                    If FILA.Cells("Iva_IR_IS").Value = "IR" And laActual.OpcióIva Then .AsdTipus = "R"
                    If FILA.Cells("Car_CC_CP").Value = "CC" And laActual.OpcióVencimCobr Then .AsdTipus = "V"
                    If FILA.Cells("Car_CC_CP").Value = "CC" And laActual.OpcióCarCli Then .AsdTipus = "C"
                    If FILA.Cells("Car_CC_CP").Value = "CP" And laActual.OpcióVencimPaga Then .AsdTipus = "W"


                    ' The detail must exist before the VAT or invoice records, because they store
                    ' its `AsdIdDet`.
                    .CrearNouAssentDet(Nothing)

                    .AcumularAssentament(1)
                    mQuantAssentsdet = mQuantAssentsdet + 1

                    'Crear assentaments en funció del tacte
                    Select Case .AsdTipus
                        ' "S", "V", "W" and any other type only produce the detail line already
                        ' created.
                        Case "S"
                        Case "R"
                            With clsIvR
                                .Buidar()
                                ' A zero id from `CrearNouRegistre` means no record was created;
                                ' the VAT data for this row is then skipped and the detail line
                                ' remains.
                                .IvRId = .CrearNouRegistre(laActual)
                                If .IvRId <> 0 Then
                                    .BuscarNouIvRNúmero()
                                    .IvRAsdIdDet = clsAsd.AsdIdDet
                                    .IvRNom = FILA.Cells("Iva_Nom").Value
                                    .IvRNif = FILA.Cells("Iva_Nif").Value
                                    .IvRSerieFactura = ""
                                    .IvRDocument = FILA.Cells("Document").Value

                                    ' Only the first VAT slot of the row (`Iva0_*`) is
                                    ' transferred.
                                    .IvRBase = FILA.Cells("Iva0_Base").Value
                                    .IvRPercent = FILA.Cells("Iva0_Percent").Value
                                    .IvRResum = "1"
                                    .Desar(laActual, Nothing)
                                End If
                            End With

                        Case "C"
                            With clsCCFac
                                .Buidar()
                                ' The series is always empty, the same key `zLlegirTxt` uses when
                                ' it looks for duplicate invoices.
                                .FacSerie = ""
                                .FacNúmero = FILA.Cells("Document").Value
                                .FacData = FILA.Cells("DocumentData").Value
                                .FacClient = FILA.Cells("CompteCodi").Value
                                .FacImportTotal = FILA.Cells("Car0_VencimImport").Value
                                .FacAsdIdDet = clsAsd.AsdIdDet
                                .ClsComptabilitat = laActual
                                ' The invoice is created first so that `clsCCFac.FacId` is
                                ' available to the portfolio item below.
                                .CrearNovaFactura(laActual)
                            End With

                            'Cartera de clients
                            With clsCCExc
                                .Buidar()
                                .ClsFactura = clsCCFac
                                .CarFactura = clsCCFac.FacId
                                ' Each invoice gets a single portfolio item, number 1, carrying
                                ' the whole first due amount and date.
                                .CarFacturaEfecte = 1
                                .CarImport = FILA.Cells("Car0_VencimImport").Value
                                .CarVenciment = FILA.Cells("Car0_VencimData").Value

                                ' The payment method is set to "GI" only when an IBAN is present;
                                ' otherwise it keeps whatever `Buidar` left.
                                If FILA.Cells("Car_IBAN").Value <> "" Then .CarFormaPaga = "GI"
                                .CarDataSituació = FILA.Cells("DocumentData").Value
                                ' Splits the IBAN: characters 5 to 24 go to the bank account field
                                ' and the first 4 characters (country and check digits) go to the
                                ' prefix.
                                .CarCCBanc = Mid(FILA.Cells("Car_IBAN").Value, 5, 20)
                                .CarIbanPrefix = Strings.Left(FILA.Cells("Car_IBAN").Value, 4)
                                .CarBic = FILA.Cells("Car_BIC").Value
                                ' Receipt concept: "Fra. ", then the invoice number, a space, and
                                ' the invoice date converted to text.
                                .CarConcepteDescriptiuRebut = "Fra. " & clsCCFac.FacNúmero & " " & clsCCFac.FacData

                                .CrearNouEfecte()
                            End With

                        Case "V"
                        Case "W"
                        Case Else

                    End Select

                End With
            Next
            ' Shown only when every row has been processed without an exception.
            MsgBox(Trad(201, "Procés finalitzat", False))

        Catch eX As Exception
            ' Any exception stops the loop at the current row; the headers, lines and records
            ' created for earlier rows stay written.
            MsgBox(eX.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnLlegir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlegir.Click
        ' Reading the file also rebuilds the grid and runs the whole validation.
        zLlegirTxt()
    End Sub

    Private Sub chkDg1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg1.CheckedChanged
        ' Every `chkDg` handler does the same thing: it rebuilds the whole mask from all twelve
        ' boxes, so the handler that fires does not matter.
        zGenerarMSupresDig()
    End Sub

    Private Sub chkDg2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg2.CheckedChanged
        zGenerarMSupresDig()
    End Sub

    Private Sub chkDg3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg3.CheckedChanged
        zGenerarMSupresDig()

    End Sub

    Private Sub chkDg4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg4.CheckedChanged
        zGenerarMSupresDig()
    End Sub

    Private Sub chkDg5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg5.CheckedChanged
        zGenerarMSupresDig()
    End Sub

    Private Sub chkDg6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg6.CheckedChanged
        zGenerarMSupresDig()
    End Sub

    Private Sub chkDg7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg7.CheckedChanged
        zGenerarMSupresDig()
    End Sub

    Private Sub chkDg8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg8.CheckedChanged
        zGenerarMSupresDig()
    End Sub

    Private Sub chkDg9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg9.CheckedChanged
        zGenerarMSupresDig()
    End Sub

    Private Sub chkDg10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg10.CheckedChanged
        zGenerarMSupresDig()
    End Sub

    Private Sub chkDg11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg11.CheckedChanged
        zGenerarMSupresDig()
    End Sub

    Private Sub chkDg12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDg12.CheckedChanged
        zGenerarMSupresDig()
    End Sub

    ' Controls de dins del formulari -----------------------------------------------------------------------------------------------

    Private Sub zConfigurarDGV1()

        ' Configurar columnes
        Try

            ' Neteja dataGridView
            DGV1.Rows.Clear()

            ' Defines all 32 columns. Their order must match the positional values passed to
            ' `DGV1.Rows.Add` in `zLlegirTxt`, and the other methods find cells by the names set
            ' here.
            With DGV1
                .ColumnCount = 32
                .EnableHeadersVisualStyles = False
                .ColumnHeadersHeight = 18
                .ColumnHeadersVisible = True

            End With

            ' Defineix sentit i paràmetres columnes dataGridView
            Dim mCca As Integer

            ' Depuració
            mCca = 0
            ' Hidden column holding the status code from validation: 0 means OK, positive values
            ' are blocking errors and negative values are account changes the user can accept.
            DGV1.Columns(mCca).Name = "Depuració"
            DGV1.Columns(mCca).HeaderText = "Depuració"
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).Width = 40
            DGV1.Columns(mCca).Visible = False

            ' Error depuració
            mCca += 1
            ' Hidden column holding the translated error message; `zLlegirTxt` shows it only when
            ' at least one row has a blocking error.
            DGV1.Columns(mCca).Name = "Error"
            DGV1.Columns(mCca).HeaderText = "Error"
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).Width = 100
            DGV1.Columns(mCca).Visible = False

            ' Ordenació
            mCca += 1
            ' Hidden sort key: entry number plus line index divided by 10000. The generation
            ' handler sorts on it.
            DGV1.Columns(mCca).Name = "Ordenació"
            DGV1.Columns(mCca).HeaderText = "Ordenació"
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGV1.Columns(mCca).DefaultCellStyle.Format = "0.0000"
            DGV1.Columns(mCca).Width = 70
            DGV1.Columns(mCca).Visible = False

            ' Assentament número
            mCca += 1
            DGV1.Columns(mCca).Name = "AssentNúmero"
            DGV1.Columns(mCca).HeaderText = "Ass. Núm."
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGV1.Columns(mCca).Width = 40

            ' Assentament línia
            mCca += 1
            DGV1.Columns(mCca).Name = "AssentLínia"
            DGV1.Columns(mCca).HeaderText = "Ass. lín."
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).Width = 40

            ' Assentament data
            mCca += 1
            DGV1.Columns(mCca).Name = "AssentData"
            DGV1.Columns(mCca).HeaderText = Trad(8, "Data", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Format = "dd/MM/yyyy"
            DGV1.Columns(mCca).Width = 70

            ' Compte
            mCca += 1
            DGV1.Columns(mCca).Name = "CompteCodi"
            DGV1.Columns(mCca).HeaderText = Trad(9, "Compte", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 65

            ' Compte descripció
            mCca += 1
            DGV1.Columns(mCca).Name = "CompteDescripció"
            DGV1.Columns(mCca).HeaderText = Trad(10, "Descripció", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 150

            ' Assentament descripció
            mCca += 1
            ' Holds the line description written to each detail; it is hidden but still used.
            DGV1.Columns(mCca).Name = "Descripció"
            DGV1.Columns(mCca).HeaderText = Trad(10, "Descripció", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 150
            DGV1.Columns(mCca).Visible = False

            ' Domicili
            mCca += 1
            DGV1.Columns(mCca).Name = "Domicili"
            DGV1.Columns(mCca).HeaderText = Trad(3020.112, "Domicili", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 100

            ' CodiPostal
            mCca += 1
            DGV1.Columns(mCca).Name = "CodiPostal"
            DGV1.Columns(mCca).HeaderText = "C.P."
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 40

            ' Població
            mCca += 1
            DGV1.Columns(mCca).Name = "Població"
            DGV1.Columns(mCca).HeaderText = Trad(3020.114, "Població", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 80

            ' Nif compte
            mCca += 1
            DGV1.Columns(mCca).Name = "CompteNif"
            DGV1.Columns(mCca).HeaderText = "Nif"
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 68

            ' Centre de cost
            mCca += 1
            DGV1.Columns(mCca).Name = "CentreCost"
            DGV1.Columns(mCca).HeaderText = Trad(13, "C. Cost", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 80
            ' Shown only when the accounting set uses cost centres, the same condition that
            ' decides whether generation stores it.
            DGV1.Columns(mCca).Visible = laActual.OpcióCostos

            ' Document
            mCca += 1
            DGV1.Columns(mCca).Name = "Document"
            DGV1.Columns(mCca).HeaderText = Trad(70, "Document", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 70

            ' Data Document
            mCca += 1
            DGV1.Columns(mCca).Name = "DocumentData"
            DGV1.Columns(mCca).HeaderText = Trad(8, "Data", False) & " " & Trad(70, "Document", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Format = "dd/MM/yyyy"
            DGV1.Columns(mCca).Width = 70

            ' Assentament deure
            mCca += 1
            DGV1.Columns(mCca).Name = "ImportDeure"
            DGV1.Columns(mCca).HeaderText = Trad(27, "Deure", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGV1.Columns(mCca).DefaultCellStyle.Format = "#,0.00"
            DGV1.Columns(mCca).Width = 70

            ' Assentament haver
            mCca += 1
            DGV1.Columns(mCca).Name = "ImportHaver"
            DGV1.Columns(mCca).HeaderText = Trad(28, "Haver", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGV1.Columns(mCca).DefaultCellStyle.Format = "#,0.00"
            DGV1.Columns(mCca).Width = 70

            ' IVA_IR_IS -----------------------------------------------------------------------------------------------------------
            'Assentament tipus de registre
            mCca += 1
            DGV1.Columns(mCca).Name = "Iva_IR_IS"
            DGV1.Columns(mCca).HeaderText = "IVA R/S"
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).Width = 30

            ' Base
            mCca += 1
            DGV1.Columns(mCca).Name = "Iva0_Base"
            DGV1.Columns(mCca).HeaderText = Trad(122, "base imposable", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGV1.Columns(mCca).DefaultCellStyle.Format = "#,0.00"
            DGV1.Columns(mCca).Width = 70

            ' IVA percentatge
            mCca += 1
            DGV1.Columns(mCca).Name = "Iva0_Percent"
            DGV1.Columns(mCca).HeaderText = "% IVA"
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Format = "#.##"
            DGV1.Columns(mCca).Width = 30

            ' IVA quota
            mCca += 1
            DGV1.Columns(mCca).Name = "Iva0_Import"
            DGV1.Columns(mCca).HeaderText = Trad(123, "import IVA", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGV1.Columns(mCca).DefaultCellStyle.Format = "#,0.00"
            DGV1.Columns(mCca).Width = 70

            ' Recàrrec equivalència percentatge
            mCca += 1
            ' The equivalence-surcharge columns are loaded but hidden, and generation does not use
            ' them.
            DGV1.Columns(mCca).Name = "Recar0_Percent"
            DGV1.Columns(mCca).HeaderText = "% R.E."
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Format = "#.##"
            DGV1.Columns(mCca).Width = 30
            DGV1.Columns(mCca).Visible = False

            ' Recàrrec equivalència quota
            mCca += 1
            DGV1.Columns(mCca).Name = "Recar0_Import"
            DGV1.Columns(mCca).HeaderText = Trad(1015.203, "import R.E.", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGV1.Columns(mCca).DefaultCellStyle.Format = "#,0.00"
            DGV1.Columns(mCca).Width = 70
            DGV1.Columns(mCca).Visible = False

            ' Iva_Nif
            mCca += 1
            DGV1.Columns(mCca).Name = "Iva_Nif"
            DGV1.Columns(mCca).HeaderText = "IVA  Nif"
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 68

            ' Iva_Nom
            mCca += 1
            DGV1.Columns(mCca).Name = "Iva_Nom"
            DGV1.Columns(mCca).HeaderText = "IVA  " & Trad(29, "Nom", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 150

            ' Cartera CP
            mCca += 1
            DGV1.Columns(mCca).Name = "Car_CC_CP"
            DGV1.Columns(mCca).HeaderText = "Cart C/P"
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).Width = 30

            ' Cartera SI
            mCca += 1
            DGV1.Columns(mCca).Name = "Car_Situació"
            DGV1.Columns(mCca).HeaderText = "Cart  Sit."
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).Width = 40
            DGV1.Columns(mCca).Visible = False

            ' Venciment data
            mCca += 1
            DGV1.Columns(mCca).Name = "Car0_VencimData"
            DGV1.Columns(mCca).HeaderText = Trad(80, "Venciment", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Format = "dd/MM/yyyy"
            DGV1.Columns(mCca).Width = 70

            ' Venciment import
            mCca += 1
            DGV1.Columns(mCca).Name = "Car0_VencimImport"
            DGV1.Columns(mCca).HeaderText = Trad(80.001, "Imp.vencim.", False)
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGV1.Columns(mCca).DefaultCellStyle.Format = "#,0.00"
            DGV1.Columns(mCca).Width = 70

            ' IBAN
            mCca += 1
            DGV1.Columns(mCca).Name = "Car_IBAN"
            DGV1.Columns(mCca).HeaderText = "IBAN"
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 160

            ' BIC
            mCca += 1
            DGV1.Columns(mCca).Name = "Car_BIC"
            DGV1.Columns(mCca).HeaderText = "BIC"
            DGV1.Columns(mCca).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns(mCca).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGV1.Columns(mCca).Width = 90

        Catch eX As Exception
            MsgBox(eX.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Creates the accounts for rows with code -1. When the row has both a NIF and a description
    ''' and no fiscal record exists for that NIF, a fiscal record is also created with the row's
    ''' address. It then rereads the file so every row is validated again.
    ''' </summary>
    Private Sub zComptesCrear()

        Dim ClsC As New clsGwCompte
        Dim ClsDF As New clsGwDadesFiscals

        Dim mQuant As Integer
        Dim mMostrar As Integer

        mQuant = 0


        ' Uses the same ten-character progress display as the generation loop.
        For Each FILA In DGV1.Rows
            mQuant += 1
            mMostrar = Int(10 * mQuant / DGV1.Rows.Count)
            ToolStripBarraProgrés.Text = Strings.Left(StrDup(mMostrar, "█") & StrDup(10, "·"), 10)
            ToolStripProcésEnCurs.Text = FILA.Cells("AssentNúmero").Value & "   " & FILA.Cells("AssentLínia").Value & "   " & FILA.Cells("AssentData").Value & "   " & FILA.Cells("CompteCodi").Value
            StatusStrip1.Refresh()

            ' Only rows whose account is missing but creatable (code -1) are handled.
            If FILA.Cells("Depuració").Value = -1 Then
                With ClsC
                    ClsC.Carregar(laActual, FILA.Cells("CompteCodi").Value, Nothing)
                    ' If the account now exists, for example because an earlier row in this loop
                    ' with the same code already created it, nothing is done for this row.
                    If ClsC.ComCodi = FILA.Cells("CompteCodi").Value Then
                    Else
                        .ClsComptabilitat = laActual
                        .ComCodi = FILA.Cells("CompteCodi").Value
                        .ComDescripció = FILA.Cells("CompteDescripció").Value
                        .ComNif = FILA.Cells("CompteNif").Value
                        .Crear(Nothing)
                        ' Fiscal data is handled only when both the NIF and the description are
                        ' non-empty. An empty `DadFisNif` after loading means no record exists for
                        ' that NIF yet.
                        If .ComNif <> "" And .ComDescripció <> "" Then
                            ClsDF.Carregar(laActual, .ComNif, Nothing)
                            If ClsDF.DadFisNif = "" Then
                                ClsDF.DadFisNif = .ComNif
                                ClsDF.DadFisNom = .ComDescripció
                                ClsDF.DadFisCarrer = FILA.Cells("Domicili").Value
                                ClsDF.DadFisCodiPostal = FILA.Cells("CodiPostal").Value
                                ClsDF.DadFisPoblació = FILA.Cells("Població").Value
                                ClsDF.Crear(laActual, Nothing)
                            End If
                        End If

                    End If

                End With
            End If
        Next

        ' Clears the status strip before the reread, which fills it again.
        ToolStripBarraProgrés.Text = ""
        ToolStripProcésEnCurs.Text = ""

        ' Rereads and revalidates; rows created here should now pass, and the generate button can
        ' appear if nothing else blocks.
        Call zLlegirTxt()

    End Sub

    ''' <summary>
    ''' Updates accounts and fiscal data for rows with codes -2, -11 and -12, then rereads the file.
    ''' Empty values in the file never overwrite stored values, apart from the fields of a fiscal
    ''' record that is being created.
    ''' </summary>
    Private Sub zComptesModificar()
        Dim ClsC As New clsGwCompte
        Dim ClsDF As New clsGwDadesFiscals

        Dim mCompte As String
        Dim mComDescripció As String
        Dim mComNif As String
        Dim mDomicili As String
        Dim mCodiPostal As String
        Dim mPoblació As String
        Dim mQuant As Integer = 0
        Dim mMostrar As Integer

        For Each FILA In DGV1.Rows
            mQuant += 1
            mMostrar = Int(10 * mQuant / DGV1.Rows.Count)
            ToolStripBarraProgrés.Text = Strings.Left(StrDup(mMostrar, "█") & StrDup(10, "·"), 10)
            ToolStripProcésEnCurs.Text = FILA.Cells("AssentNúmero").Value & "   " & FILA.Cells("AssentLínia").Value & "   " & FILA.Cells("AssentData").Value & "   " & FILA.Cells("CompteCodi").Value
            StatusStrip1.Refresh()
            ' -2: the description or NIF differs; -11: the row has a NIF but the account has no
            ' fiscal data; -12: the fiscal address differs.
            If FILA.Cells("Depuració").Value = -2 Or FILA.Cells("Depuració").Value = -11 Or FILA.Cells("Depuració").Value = -12 Then
                mCompte = FILA.Cells("CompteCodi").Value
                mComDescripció = FILA.Cells("CompteDescripció").Value
                mComNif = FILA.Cells("CompteNif").Value
                mDomicili = FILA.Cells("Domicili").Value
                mCodiPostal = FILA.Cells("CodiPostal").Value
                mPoblació = FILA.Cells("Població").Value

                With ClsC
                    ClsC.Carregar(laActual, mCompte, Nothing)
                    ' The account's description and NIF are replaced only by non-empty file
                    ' values; the account is then saved under its code.
                    If mComDescripció <> "" Then .ComDescripció = mComDescripció
                    If mComNif <> "" Then .ComNif = mComNif
                    .Desar(mCompte, Nothing)

                    If .ComNif <> "" And .ComDescripció <> "" Then
                        ClsDF.Carregar(laActual, .ComNif, Nothing)
                        ' No fiscal record for the NIF: one is created from the row's data.
                        ' Otherwise only the name and the non-empty address fields are updated.
                        If ClsDF.DadFisNif = "" Then
                            ClsDF.DadFisNif = .ComNif
                            ClsDF.DadFisNom = .ComDescripció
                            ClsDF.DadFisCarrer = mDomicili
                            ClsDF.DadFisCodiPostal = mCodiPostal
                            ClsDF.DadFisPoblació = mPoblació
                            ' The country is set to "ES" only when the NIF has 9 characters and
                            ' the postal code has 5; otherwise it is left empty.
                            ClsDF.DadFisPaís = IIf(Len(.ComNif) = 9 And Len(mCodiPostal) = 5, "ES", "")
                            ClsDF.Crear(laActual, Nothing)
                        Else
                            If .ComDescripció <> "" Then ClsDF.DadFisNom = .ComDescripció
                            If mDomicili <> "" Then ClsDF.DadFisCarrer = mDomicili
                            If mCodiPostal <> "" Then ClsDF.DadFisCodiPostal = mCodiPostal
                            If mPoblació <> "" Then ClsDF.DadFisPoblació = mPoblació
                            ClsDF.Desar(laActual, Nothing)
                        End If

                    End If

                End With
            End If

        Next

        ' Revalidates after the changes; the reread recomputes every status code and prompt.
        Call zLlegirTxt()

    End Sub

    Private Sub zDesarSettings()

        ' Stored per product name under section "TxtKaisImport"; Load reads the same keys back.
        SaveSetting(Application.ProductName, "TxtKaisImport", "Arxiu", txtArxiuTxtCamí.Text)
        SaveSetting(Application.ProductName, "TxtKaisImport", "SupresDig", mSupresDig)

    End Sub

    ''' <summary>
    ''' Rebuilds the 12-character mask, in checkbox order, with "x" for each checked box and "0" for
    ''' each unchecked one.
    ''' </summary>
    Private Sub zGenerarMSupresDig()
        ' Generar una nova variable mSupresDig a partir dels checkbox del formulari
        If mSupresDigPle Then
            mSupresDig = ""
            mSupresDig += IIf(chkDg1.Checked, "x", "0")
            mSupresDig += IIf(chkDg2.Checked, "x", "0")
            mSupresDig += IIf(chkDg3.Checked, "x", "0")
            mSupresDig += IIf(chkDg4.Checked, "x", "0")

            mSupresDig += IIf(chkDg5.Checked, "x", "0")
            mSupresDig += IIf(chkDg6.Checked, "x", "0")
            mSupresDig += IIf(chkDg7.Checked, "x", "0")
            mSupresDig += IIf(chkDg8.Checked, "x", "0")

            mSupresDig += IIf(chkDg9.Checked, "x", "0")
            mSupresDig += IIf(chkDg10.Checked, "x", "0")
            mSupresDig += IIf(chkDg11.Checked, "x", "0")
            mSupresDig += IIf(chkDg12.Checked, "x", "0")

        End If

    End Sub

    ''' <summary>
    ''' Reads the text file into a fresh grid, one row per file line, and gives each row a status
    ''' code and message. It then counts blocking errors, new accounts and modifications, and
    ''' chooses between three outcomes: stopping with an error message, offering to create accounts,
    ''' or offering updates and then showing the generate button.
    ''' </summary>
    Private Sub zLlegirTxt()
        Dim mFitxer As Integer
        Dim mLíniaArxiu As String
        Dim mLíniaDatafile As New clsTxtTraspàsKaisLínia
        Dim mLínia As DataGridViewRow
        Dim mCompte As String, mCompteDesc As String
        Dim mAssentData As Date
        Dim mCompteNif As String
        Dim mQuant As Integer
        Dim mDepuració As Integer
        Dim mMostrar As Integer
        Dim mMsg As String
        Dim mOrdenació As Double

        Dim mAssentNúmero As Long
        Dim mAssentComptador As Integer

        Dim mDrTrobat As DataRow

        Dim dtAdp As New OleDb.OleDbDataAdapter
        Dim dtDt As New DataTable
        Dim conn As OleDb.OleDbConnection

        Dim mKey(1) As System.Data.DataColumn
        Dim llaveBuscar(1) As Object


        ' Neteja dataGridView
        DGV1.Rows.Clear()
        ' Columns are removed and rebuilt on every read, which also hides the Error column again
        ' after an earlier failed read.
        DGV1.Columns.Clear()

        ' Redefinició de la llista de columnes
        zConfigurarDGV1()

        ' Oculta botó de generar assentaments
        btnGenerarAssentaments.Visible = False

        Try
            ' Carrega arxiu per llegir-lo
            mFitxer = FreeFile()
            ' Opens the path from the text box for sequential input. A missing or unreadable file
            ' raises an error, which the outer Catch reports before any row is added.
            FileOpen(mFitxer, txtArxiuTxtCamí.Text, OpenMode.Input)

            mAssentComptador = 0
            mAssentNúmero = 0

            Cursor = Cursors.WaitCursor

            'Asseguren no duplicitat
            If laActual.OpcióCarCli Then

                ' When customer portfolio is on, all existing invoices are loaded once and keyed
                ' on series plus number, so each "CC" row can be checked in memory with
                ' `Rows.Find`.
                conn = New OleDb.OleDbConnection(laActual.CadenaConnexió)
                conn.Open()
                dtAdp = New OleDb.OleDbDataAdapter("Select * From ccFactures", conn)
                dtDt = New DataTable
                dtAdp.Fill(dtDt)
                ' Configurem la clau de la taula
                mKey(0) = dtDt.Columns("FacSerie")
                mKey(1) = dtDt.Columns("FacNúmero")
                ' The primary key must be set before `Rows.Find` is called below, since `Find`
                ' searches on the key.
                dtDt.PrimaryKey = mKey

            End If

            ' `clsTxtTraspàsKaisLínia` is emptied and refilled for each line. `Omplir` parses the
            ' fixed-format text into the properties read below.
            While Not EOF(mFitxer)
                mLíniaArxiu = LineInput(mFitxer)
                With mLíniaDatafile
                    .Buidar()
                    .Omplir(mLíniaArxiu)
                    ' Control nº d'assentament i línia
                    If .AssentNúmero = mAssentNúmero Then
                        ' Counts the lines within the current entry number. It starts again at 1
                        ' whenever the number changes from the previous file line, so lines are
                        ' numbered by their order in the file.
                        mAssentComptador += 1
                    Else
                        mAssentComptador = 1
                        mAssentNúmero = .AssentNúmero
                    End If

                    ' With no IBAN but a 20-character account number, the IBAN is built as the
                    ' value `dcIBAN` returns for "ES" and those 20 characters, followed by the
                    ' same 20 characters.
                    If .Car_IBAN = "" Then
                        If Len(.Car_CCC20) = 20 Then
                            .Car_IBAN = dcIBAN("ES", .Car_CCC20) & .Car_CCC20
                        End If
                    End If

                    ' Example: the third line of entry 125 gives 125 + 3/10000 = 125.0003. File
                    ' order is kept as long as an entry has at most 9999 lines. Rounding to 4
                    ' decimals removes floating-point noise from the division.
                    mOrdenació = .AssentNúmero + (mAssentComptador / 10000)
                    mOrdenació = Math.Round(mOrdenació, 4)
                    ' Values follow the column order of `zConfigurarDGV1`; the status starts at 0
                    ' with no message. The account code passes through `zTransfCompte`, and only
                    ' the first slot of each VAT, surcharge and due-date array is loaded.
                    DGV1.Rows.Add(0, "", mOrdenació, .AssentNúmero, mAssentComptador,
                                   .AssentData, zTransfCompte(.CompteCodi), .CompteDescripció, .Descripció,
                                   .Domicili, .CodiPostal, .Població, .CompteNif, .CentreCost,
                                   .Document, .DocumentData, .ImportDeure, .ImportHaver,
                                   .Iva_IR_IS, .Iva_Base(0), .Iva_Percent(0),
                                   .Iva_Import(0), .Recar_Percent(0), .Recar_Import(0),
                                   .Iva_Nif, .Iva_Nom, .Car_CC_CP, .Car_Situació, .Car_VencimData(0), .Car_VencimImport(0), .Car_IBAN, .Car_BIC)
                End With

            End While

            ' Carrega tabla
            FileClose(mFitxer)

            ' Prepara assentament
            mHiHaErrorsGreus = 0
            mHiHaComptesNous = 0
            mHiHaModificacions = 0
            mQuant = 0
            ' Colors barra progrés
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure

            ToolStripBarraProgrés.Text = StrDup(10, "·")
            ToolStripBarraProgrés.Visible = True

            ' Validation pass: each row's status starts at 0 and is decided by the first failing
            ' check. The fiscal checks overwrite -2, and the duplicate-invoice check overwrites
            ' any earlier code with 21.
            For Each mLínia In DGV1.Rows
                mQuant += 1
                mMostrar = Int(10 * mQuant / DGV1.Rows.Count)
                mDepuració = 0
                mMsg = ""
                mCompte = mLínia.Cells("CompteCodi").Value
                mCompteDesc = mLínia.Cells("CompteDescripció").Value
                mAssentData = mLínia.Cells("AssentData").Value
                mCompteNif = mLínia.Cells("CompteNif").Value

                ToolStripBarraProgrés.Text = Strings.Left(StrDup(mMostrar, "█") & StrDup(10, "·"), 10)

                ToolStripProcésEnCurs.Text = mLínia.Cells("AssentNúmero").Value & "   " & mLínia.Cells("AssentLínia").Value & "   " & mAssentData & "   " & mCompte

                StatusStrip1.Refresh()
                'Depuració dels comptes

                If Not laActual.ÉsExercici(mAssentData) Then
                    ' A date outside the fiscal year gives 11, and the account checks are skipped
                    ' for that row.
                    mDepuració = 11
                Else


                    ' The shared `mClsCompte` is reloaded for every row; its `ComCodi`,
                    ' `ComNivell` and sibling count decide the code.
                    mClsCompte.Carregar(laActual, mCompte, Nothing)

                    ' `ComNivell` = -1 is treated as an account code of invalid length, code 1.
                    If mClsCompte.ComNivell = -1 Then
                        ' Error longitud de la subcompta
                        mDepuració = 1
                    Else
                        ' Error si el compte no existeix i no es pot generar
                        If mClsCompte.ComCodi = "" Then
                            ' The account does not exist. If other accounts share its parent, it
                            ' is treated as creatable (-1); otherwise it is blocking (2).
                            If mClsCompte.ComQuantsGermansHiHa > 0 Then
                                ' Ex.: 4701 i 4705 però no 470. Hi ha subcomptes
                                mDepuració = -1
                            Else
                                mDepuració = 2
                            End If

                        Else
                            ' Error si no és un compte de moviments
                            If Not mClsCompte.ComÉsOperatiu Then
                                ' The account exists but `ComÉsOperatiu` is false: blocking code
                                ' 3.
                                mDepuració = 3
                            Else
                                ' Compte OK
                                ' Modificar comptes a corregir abans de generar-los
                                If Trim(Strings.Left(mClsCompte.ComDescripció, 30)) <> mCompteDesc And mCompteDesc <> "" Or mClsCompte.ComNif <> mCompteNif Then
                                    mDepuració = -2
                                    mHiHaModificacions += 1
                                End If

                                ' Checked only when the row has a NIF. A missing fiscal record
                                ' gives -11 and a different street, postal code or town gives -12;
                                ' either replaces an earlier -2 on the same row.
                                If mCompteNif <> "" Then
                                    If mClsCompte.ClsGwDadesFiscals.DadFisNif = "" Then
                                        mDepuració = -11
                                        mHiHaModificacions += 1
                                    Else
                                        If (mClsCompte.ClsGwDadesFiscals.DadFisCarrer <> mLínia.Cells("Domicili").Value _
                                        Or mClsCompte.ClsGwDadesFiscals.DadFisCodiPostal <> mLínia.Cells("CodiPostal").Value _
                                        Or mClsCompte.ClsGwDadesFiscals.DadFisPoblació <> mLínia.Cells("Població").Value) Then
                                            mDepuració = -12
                                            mHiHaModificacions += 1
                                        End If

                                    End If
                                End If

                            End If
                        End If
                    End If
                End If


                ' Error si el fra ja existeix a cartera de clients
                If laActual.OpcióCarCli Then
                    ' Only "CC" rows are checked. The lookup uses an empty series and the document
                    ' converted with `CLng`; a document that cannot be converted raises, and the
                    ' outer Catch ends the read.
                    If mLínia.Cells("Car_CC_CP").Value = "CC" Then
                        llaveBuscar(0) = ""
                        llaveBuscar(1) = CLng(mLínia.Cells("Document").Value)
                        mDrTrobat = dtDt.Rows.Find(llaveBuscar)
                        If Not IsNothing(mDrTrobat) Then
                            mDepuració = 21
                        End If
                    End If
                End If

                ' The final code is written to the row; the later prompts and the cell colouring
                ' depend on it.
                mLínia.Cells("Depuració").Value = mDepuració

                Select Case mDepuració
                    Case 1
                        ' Codes 1, 2, 3, 11 and 21 get a translated message; negative codes and 0
                        ' leave the Error cell empty.
                        mMsg = Trad("La longitud del compte és incorrecta{ES}La longitud de la cuenta és incorrecta", "", True)
                    Case 2
                        mMsg = Trad("El compte no existeix ni es pot crear{ES}La cuenta ni existe ni puede ser creada", "", True)
                    Case 3
                        mMsg = Trad("El compte té subcomptes{ES}La cuenta tiene subcuentas", "", True)
                    Case 11
                        mMsg = Trad(8.014, "La data és fora de l'exercici", False)
                    Case 21
                        mMsg = Trad("La factura ja existeix a cartera{ES}La factura ya existe en cartera", "", True)
                    Case Else
                        mMsg = ""
                End Select
                mLínia.Cells("Error").Value = mMsg

                ' Positive codes block generation; -1 rows are counted for the create prompt.
                ' Other negative codes were already counted during the checks.
                If mDepuració > 0 Then mHiHaErrorsGreus += 1
                If mDepuració = -1 Then mHiHaComptesNous += 1

            Next

            ' The Error column is made visible only when there is something to read in it.
            If mHiHaErrorsGreus > 0 Then
                DGV1.Columns("Error").Visible = True
            Else
                DGV1.Refresh()
            End If

            ' The invoice table is released once all rows have been checked against it.
            If laActual.OpcióCarCli Then
                dtDt.Dispose()
                dtAdp.Dispose()
            End If

            Cursor = Cursors.Default

            ' Missatge d'error de depuració
            If mHiHaErrorsGreus = 0 Then

                ' Accions depenents de la depuració
                If mHiHaComptesNous = 0 Then

                    ' Comptes modificats o OK
                    If mHiHaModificacions <> 0 Then
                        ' Moves the current cell to the first row with code -2, -11 or -12 so the
                        ' user can see it before answering the update prompt.
                        For Each mLínia In DGV1.Rows
                            If mLínia.Cells("Depuració").Value < -1 Then
                                DGV1.CurrentCell = mLínia.Cells("AssentNúmero")
                                Exit For
                            End If
                        Next
                        If MsgBox("Hi ha modificacions en la informació d'alguns comptes. Voleu actualitzar-los?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            ' `zComptesModificar` rereads the file itself, and that nested call
                            ' can show the button again; the line below then shows it in any case.
                            Call zComptesModificar()
                        End If
                    End If

                    ' Generation is offered whether or not the updates were accepted, because
                    ' modification codes do not block it.
                    btnGenerarAssentaments.Visible = True
                Else

                    ' Comptes nous
                    For Each mLínia In DGV1.Rows
                        ' Moves the current cell to the first -1 row.
                        If mLínia.Cells("Depuració").Value = -1 Then
                            DGV1.CurrentCell = mLínia.Cells("AssentNúmero")
                            Exit For
                        End If
                    Next
                    ' While new accounts exist the generate button stays hidden. Only
                    ' `zComptesCrear`'s reread can show it, once no -1 rows are left.
                    If MsgBox("Hi ha " & mHiHaComptesNous & " comptes nous. Voleu donar-los d'alta automàticament?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Call zComptesCrear()
                    End If
                End If
            Else

                ' Hi ha errors greus, sortir:
                For Each mLínia In DGV1.Rows
                    ' Puts the current cell on the Error cell of the first row with a blocking
                    ' code.
                    If mLínia.Cells("Depuració").Value > 0 Then
                        DGV1.CurrentCell = mLínia.Cells("Error")
                        Exit For
                    End If
                Next
                ' The button stays hidden, so nothing can be generated until the file or the
                ' accounts change and the file is read again.
                MsgBox("Hi ha " & mHiHaErrorsGreus & " errors greus. Procés cancel·lat!")
            End If

        Catch eX As Exception
            MsgBox(eX.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Copies each position of `mSupresDig` onto its checkbox: position n checked exactly when it
    ''' is a lowercase "x". The guard flag stays False for the whole copy.
    ''' </summary>
    Private Sub zOmplirChkDg()
        mSupresDigPle = False
        chkDg1.Checked = (Mid(mSupresDig, 1, 1) = "x")
        chkDg2.Checked = (Mid(mSupresDig, 2, 1) = "x")
        chkDg3.Checked = (Mid(mSupresDig, 3, 1) = "x")
        chkDg4.Checked = (Mid(mSupresDig, 4, 1) = "x")

        chkDg5.Checked = (Mid(mSupresDig, 5, 1) = "x")
        chkDg6.Checked = (Mid(mSupresDig, 6, 1) = "x")
        chkDg7.Checked = (Mid(mSupresDig, 7, 1) = "x")
        chkDg8.Checked = (Mid(mSupresDig, 8, 1) = "x")

        chkDg9.Checked = (Mid(mSupresDig, 9, 1) = "x")
        chkDg10.Checked = (Mid(mSupresDig, 10, 1) = "x")
        chkDg11.Checked = (Mid(mSupresDig, 11, 1) = "x")
        chkDg12.Checked = (Mid(mSupresDig, 12, 1) = "x")
        mSupresDigPle = True

    End Sub

    ''' <summary>
    ''' Builds the account code from the first 12 characters of xStr, keeping each position whose
    ''' mask character is not "x" in either case. With mask "00x000000000", "4300000001" becomes
    ''' "430000001". Characters after position 12 are dropped, and positions beyond xStr's length
    ''' add nothing, because `Mid` returns "".
    ''' </summary>
    Private Function zTransfCompte(ByVal xStr As String) As String
        ' Substituir el texte txt comptable pels números de compte
        Dim mCta As String = ""

        ' A Byte counter is enough for the fixed 12 positions.
        For mIdx As Byte = 1 To 12
            If UCase(Mid(mSupresDig, mIdx, 1)) <> "X" Then mCta += Mid(xStr, mIdx, 1)
        Next

        Return mCta

    End Function

    ''' <summary>
    ''' Colours grid cells from each row's status code and hides empty values. The checks are
    ''' independent, so one cell can match several rules and each matching rule sets its colour in
    ''' turn.
    ''' </summary>
    Private Sub DGV1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV1.CellFormatting
        Try
            If DGV1.Columns(e.ColumnIndex).Name = "ImportDeure" Or
               DGV1.Columns(e.ColumnIndex).Name = "ImportHaver" Or
               DGV1.Columns(e.ColumnIndex).Name = "Iva0_Base" Or
               DGV1.Columns(e.ColumnIndex).Name = "Iva0_Import" Or
               DGV1.Columns(e.ColumnIndex).Name = "Car0_VencimImport" Then
                ' Zero amounts are hidden by drawing the text in the background colour; the value
                ' itself is unchanged.
                If e.Value = 0 Then
                    e.CellStyle.ForeColor = e.CellStyle.BackColor
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "Car0_VencimData" Then
                ' A due date equal to `pbDataBuida` is hidden the same way.
                If e.Value = pbDataBuida Then
                    e.CellStyle.ForeColor = e.CellStyle.BackColor
                End If
            End If

            If DGV1.Columns(e.ColumnIndex).Name = "CompteCodi" Then
                ' The account cell turns red for blocking codes 1, 2 and 3 and light green for -1
                ' (missing but creatable).
                If DGV1.Rows(e.RowIndex).Cells("Depuració").Value = 1 Or
                   DGV1.Rows(e.RowIndex).Cells("Depuració").Value = 2 Or
                   DGV1.Rows(e.RowIndex).Cells("Depuració").Value = 3 Then
                    e.CellStyle.BackColor = Color.Red
                End If
                If DGV1.Rows(e.RowIndex).Cells("Depuració").Value = -1 Then
                    e.CellStyle.BackColor = Color.LightGreen
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "AssentData" Then
                ' The entry date turns red for code 11, a date outside the fiscal year.
                If DGV1.Rows(e.RowIndex).Cells("Depuració").Value = 11 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If

            If DGV1.Columns(e.ColumnIndex).Name = "CompteDescripció" Or
               DGV1.Columns(e.ColumnIndex).Name = "CompteNif" Then
                ' Code -2 highlights the description and NIF. Since a row keeps only its last
                ' code, a row that also got -11 or -12 is shown with yellow instead.
                If DGV1.Rows(e.RowIndex).Cells("Depuració").Value = -2 Then
                    e.CellStyle.BackColor = Color.YellowGreen
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "CompteNif" Or
               DGV1.Columns(e.ColumnIndex).Name = "Domicili" Or
               DGV1.Columns(e.ColumnIndex).Name = "CodiPostal" Or
               DGV1.Columns(e.ColumnIndex).Name = "Població" Then
                ' Codes -11 and -12 highlight the NIF and address cells.
                If DGV1.Rows(e.RowIndex).Cells("Depuració").Value = -11 Or
                   DGV1.Rows(e.RowIndex).Cells("Depuració").Value = -12 Then
                    e.CellStyle.BackColor = Color.Yellow
                End If
            End If

            If DGV1.Columns(e.ColumnIndex).Name = "Document" Then
                ' Code 21 marks the document whose invoice already exists in the customer
                ' portfolio.
                If DGV1.Rows(e.RowIndex).Cells("Depuració").Value = 21 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If

        Catch eX As Exception
            ' A formatting error is shown in a message box; the other cells keep their default
            ' style.
            MsgBox(eX.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
