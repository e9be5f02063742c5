''' <summary>
''' Imports accounting entries from an Excel worksheet into the current company's books in two
''' user-driven steps. btnLlegir_Click reads the configured rows and columns into DGV1, checks each
''' row's date and account against LaActual, and writes a two-character code into the Error column:
''' 00 and 01 are critical, 11 means the account can be created, 12 means its description differs.
''' btnGenerarAssentaments_Click is enabled only when a read leaves no critical errors. It walks the
''' grid in Ordre order, opening a new header whenever the entry number changes, creating missing
''' accounts for code 11 rows and adding one detail line per row. Column letters and row limits are
''' saved as settings and restored at load, so a repeated import keeps its layout.
''' </summary>
Public Class frmImportarExcelAssent

    Private mClsGwCompte As New clsGwCompte
    Private mMsgCodColError As String
    ''' <summary>
    ''' Running count of critical rows (codes 00 and 01) in the grid. It is reset only when a read
    ''' starts with an empty grid, so rows appended to an existing list add to the previous count.
    ''' </summary>
    Private mErrorsCrítics As Integer = 0

    Private Sub btnGenerarAssentaments_Click(sender As Object, e As EventArgs) Handles btnGenerarAssentaments.Click
        Dim cPGCBuid As clsGwCompte
        Dim cCCBuid As clsGwCentreCost
        Dim DGVR1 As DataGridViewRow
        Dim lngNúmErrAntic As Long
        Dim cCap As clsGwAssentCap
        Dim cDet As clsGwAssentDet
        Dim lngNumAssents, lngNumLínies, intProgrés As Integer

        Dim cn As OleDb.OleDbConnection = Nothing
        Dim nivells As Integer
        Dim n As Integer
        Dim mgwcompte_cerca As clsGwCompte
        Dim compte_nivell As String
        Dim descripció As String

        Try
            ' An empty grid means nothing was read, so no connection is opened and nothing is
            ' created.
            If DGV1.Rows.Count = 0 Then Exit Sub

            cPGCBuid = New clsGwCompte : cPGCBuid.Buidar()
            cCCBuid = New clsGwCentreCost : cCCBuid.Buidar()
            cCap = New clsGwAssentCap
            cDet = New clsGwAssentDet

            lngNumAssents = 0
            lngNumLínies = 0
            intProgrés = 0
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure
            ToolStripBarraProgrés.Text = StrDup(10, "·")
            ToolStripBarraProgrés.Visible = True
            ' Sorting by Ordre keeps the rows of each entry contiguous and in line order, even if
            ' the user re-sorted the grid by clicking headers. The header logic below depends on
            ' this, because it opens a new entry only when Número differs from the previous row.
            DGV1.Sort(DGV1.Columns("Ordre"), System.ComponentModel.ListSortDirection.Ascending)

            ' -1 never matches a row number, so the first row always opens a header.
            lngNúmErrAntic = -1
            Me.Cursor = Cursors.WaitCursor

            ' This connection uses the writable connection string because accounts are created
            ' through it. The read step only used the read-only one.
            cn = New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexió)
            cn.Open()
            mgwcompte_cerca = New clsGwCompte
            For Each DGVR1 In DGV1.Rows
                If DGVR1.Cells("Número").Value <> lngNúmErrAntic Then
                    With cCap
                        .Buidar()
                        .ClsComptabilitat = LaActual
                        ' The journal code is the first two characters of the selected combo item,
                        ' trimmed. The same code is used to reserve the entry number and to set
                        ' the header's journal.
                        .BuscarNouAscNúmero(Trim(Microsoft.VisualBasic.Left(comboDiaris.Text, 2)), False, Nothing)
                        .AscData = DGVR1.Cells("Data").Value
                        .AscDiari = Trim(Microsoft.VisualBasic.Left(comboDiaris.Text, 2))
                        .CrearNouAssentCap()
                        lngNúmErrAntic = DGVR1.Cells("Número").Value
                        lngNumAssents = lngNumAssents + 1
                    End With
                End If

                ' Only rows flagged 11 during the read get account creation. Rows with 12 use the
                ' existing account unchanged.
                If Microsoft.VisualBasic.Left(DGVR1.Cells("Error").Value, 2) = "11" Then
                    ' 11 - El compte no existeix però és pot crear.
                    cPGCBuid.Carregar(LaActual, Trim(DGVR1.Cells("Compte").Value), cn)
                    ' The account is loaded again before creating it. An earlier row with the same
                    ' missing account will already have created it, so the second row skips
                    ' creation and no duplicate is made.
                    If cPGCBuid.ComCodi = "" Then
                        ' Creem el compte i els nivells que puguin faltar:
                        ' ################################################
                        cPGCBuid.ComCodi = Trim(DGVR1.Cells("Compte").Value)
                        ' Account descriptions are cut to 40 characters, the same limit used for
                        ' parent-level descriptions below.
                        cPGCBuid.ComDescripció = Microsoft.VisualBasic.Left(Trim(DGVR1.Cells("CompteDescripció").Value), 40)

                        cPGCBuid.Crear(cn)

                        nivells = LaActual.QuinNivellÉs(cPGCBuid.ComCodi)
                        ' Walks the account's parent levels from the nearest down to level 0,
                        ' taking each prefix whose length is LaActual.Nivells(n). For instance,
                        ' with level lengths 1, 2 and 3 and a level-3 account, n runs 2, 1, 0 and
                        ' checks the prefixes of 3, 2 and 1 characters, creating each one that is
                        ' missing.
                        For n = nivells - 1 To 0 Step -1
                            compte_nivell = Strings.Left(cPGCBuid.ComCodi, LaActual.Nivells(n))
                            mgwcompte_cerca.Carregar(LaActual, compte_nivell, Nothing)
                            If mgwcompte_cerca.ComCodi = "" Then
                                ' Afegeix el compte del nivell que no existeix.
                                descripció = GwMissatges.PGCComDescripció("2008PYME", compte_nivell, LaActual.Idioma)
                                mgwcompte_cerca.ComCodi = compte_nivell
                                If descripció = "" Then
                                    mgwcompte_cerca.ComDescripció = compte_nivell
                                Else
                                    mgwcompte_cerca.ComDescripció = Microsoft.VisualBasic.Left(descripció, 40)
                                End If
                                mgwcompte_cerca.Crear(cn)
                            End If
                        Next
                    End If
                End If

                With cDet
                    ' Shows the line being written in the status strip. The amount shown is debit
                    ' plus credit, which equals whichever side is filled.
                    ToolStripProcésEnCurs.Text = (lngNumLínies + 1) & "   " & DGVR1.Cells("Data").Value & "   " & Trim(DGVR1.Cells("Descripció").Value) & "   " & DGVR1.Cells("Compte").Value & "    " & (DGVR1.Cells("ImportD").Value + DGVR1.Cells("ImportH").Value)
                    ' Fills a ten-character progress bar. With 25 rows, the fifth line gives
                    ' Int(10*5/25) = 2, so the bar shows two full blocks and eight dots. The
                    ' Left(...,10) call caps the bar at ten characters.
                    intProgrés = Int(10 * (lngNumLínies + 1) / DGV1.Rows.Count)
                    ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(intProgrés, "█") & StrDup(10, "·"), 10)
                    StatusStrip1.Refresh()

                    .Buidar()
                    ' Each detail is tied to the header most recently opened, so it relies on the
                    ' rows being grouped by number.
                    .AsdIdCap = cCap.AscIdCap
                    .AsdLínia = DGVR1.Cells("Línia").Value
                    .AsdCompte = DGVR1.Cells("Compte").Value
                    .AsdCentreCost = Trim(DGVR1.Cells("CCost").Value)
                    .AsdDescripció = Trim(DGVR1.Cells("Descripció").Value)
                    .AsdControl = Trim(DGVR1.Cells("Control").Value)
                    ' Loads the parent header into the detail object before the line is created,
                    ' using the accounting context stored on cCap.
                    .clsAssentCap.Carregar(cCap.ClsComptabilitat, cCap.AscIdCap, Nothing)
                    ' A non-zero debit makes a D line with that amount; otherwise the line is H
                    ' with the credit amount. A row with both amounts set is therefore recorded as
                    ' debit only, and a row with both at zero becomes a zero credit line.
                    If DGVR1.Cells("ImportD").Value <> 0 Then
                        .AsdImport = DGVR1.Cells("ImportD").Value
                        .AsdDH = "D"
                    Else
                        .AsdImport = DGVR1.Cells("ImportH").Value
                        .AsdDH = "H"
                    End If
                    .CrearNouAssentDet(Nothing)
                    lngNumLínies = lngNumLínies + 1
                End With
            Next
            Me.Cursor = Cursors.Default

            cn.Close()
            cn.Dispose()
            ' The summary is in Catalan for the CA and AN languages and in Spanish otherwise. It
            ' reports the counts of entries and lines, and tells the user to run the
            ' re-accumulation process afterwards.
            If LaActual.Idioma = "CA" Or LaActual.Idioma = "AN" Then
                MsgBox("Procés finalitzat." & fCR(1) & "S'han creat " & lngNumAssents & " assentaments amb un total de " & lngNumLínies & " línies." & fCR(2) & "Ara caldria engegar el procés de 'Reacumular assentaments' del GemWin.")
            Else
                MsgBox("Proceso finalizado." & fCR(1) & "Se han creado " & lngNumAssents & " asientos con un total de " & lngNumLínies & " lineas." & fCR(2) & "Ahora deberia ejecutar el proceso de 'Reacumular assientos' del GemWin.")
            End If

            ToolStripProcésEnCurs.Text = "--"
            ToolStripProcésEnCurs.BackColor = SystemColors.Control
            ToolStripBarraProgrés.Visible = False
            StatusStrip1.Refresh()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            If cn IsNot Nothing Then cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnLlegir_Click(sender As Object, e As EventArgs) Handles btnLlegir.Click
        ' Worksheet index taken from the first two characters of the sheet combo, matching the "i
        ' name" format filled by zOmplirComboFulls.
        Dim mWorkSheet As Integer      ' Número de Worksheet
        '
        Dim intFila As Integer = 0
        '
        Dim mColNúmAss As Long
        Dim mColLínAss As Long
        Dim mColData As Integer
        Dim mColDescripció As Integer
        Dim mColCompte As Integer
        Dim mColCompteDescripció As Integer
        Dim mColCCost As Integer
        Dim mColImportD As Integer
        Dim mColImportH As Integer
        Dim mColControl As Integer
        '
        Dim mNúmAssAntic As Long
        Dim mLínAssAntic As Long
        Dim mAssData As Date
        Dim mAssDesc As String
        Dim mImportD As Double
        Dim mImportH As Double
        Dim mCompte As String
        Dim mCompteDescripció As String
        Dim mCCost As String
        Dim mControl As String
        Dim intError As String
        Dim intNúmAss As Integer
        ' Counts the rows added by this read, starting from -1. A value of 0 or more afterwards
        ' means at least one row was loaded.
        Dim iUltimaFilaCarregada As Integer = -1 ' Serveix per poder fer el scroll final de DGV1
        '
        Dim mOrdre As Double
        '
        Dim mErrMsg As String
        '
        Dim mProgrés As Integer
        '
        Dim cnPrimer As System.Data.OleDb.OleDbConnection = Nothing
        Dim clsGwCompteTmp As New clsGwCompte
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing

        ToolStripProcésEnCurs.BackColor = Color.Azure
        ToolStripBarraProgrés.BackColor = Color.Azure
        ToolStripBarraProgrés.Text = StrDup(10, "·")
        ToolStripBarraProgrés.Visible = True
        '
        Try
            ' Control inicial de dades entrades:
            ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            If comboFulls.Items.Count = 0 Then
                ' An empty combo means no workbook was listed, so the read stops before anything
                ' is opened.
                MsgBox(Trad("Escolliu el full del document Excel{ES}Escoja la hoja del documento Excel", "", False), MsgBoxStyle.OkCancel)
                Exit Sub
            End If
            ' Val of the first two characters yields the sheet number. "1  Full" gives "1 " and so
            ' 1, while "12  Full" gives 12.
            mWorkSheet = CInt(Val(Microsoft.VisualBasic.Left(comboFulls.Text, 2)))

            If DGV1.Rows.Count > 0 Then
                ' If the user answers No, the new rows are appended to the existing ones and the
                ' critical-error count keeps its previous value.
                If MsgBox("Voleu esborrar abans les " & DGV1.Rows.Count & " files de l'actual llista ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    DGV1.Rows.Clear()
                End If
            End If

            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim xlRange As Object           ' Contenidor de la lectura de cada cel·la de Excel

            ' Each column letter is converted to a column number. A number of 0 means that field
            ' is not read, so the matching variable keeps its initial value on every row.
            mColNúmAss = XlsColAZtoNum(txtColNúmAss.Text)
            mColLínAss = XlsColAZtoNum(txtColLínAss.Text)
            mColData = XlsColAZtoNum(txtColData.Text)
            mColDescripció = XlsColAZtoNum(txtColDescripció.Text)
            mColCompte = XlsColAZtoNum(txtColCompte.Text)
            mColCompteDescripció = XlsColAZtoNum(txtColCompteDescripció.Text)
            mColCCost = XlsColAZtoNum(txtColCCost.Text)
            mColImportD = XlsColAZtoNum(txtColImportD.Text)
            mColImportH = XlsColAZtoNum(txtColImportH.Text)
            mColControl = XlsColAZtoNum(txtColControl.Text)
            '
            mNúmAssAntic = 0
            mLínAssAntic = 0
            mAssData = pbDataBuida
            mAssDesc = ""
            mImportD = 0
            mImportH = 0
            mCompte = ""
            mCompteDescripció = ""
            mCCost = ""
            mControl = ""
            iUltimaFilaCarregada = -1
            mOrdre = 0
            mErrMsg = ""
            intNúmAss = 0
            intError = ""

            ' Només necessito connexió amb la Base de Dades per obtenir la informació del PGC.
            cnPrimer = New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            cnPrimer.Open()

            xlApp = New Microsoft.Office.Interop.Excel.Application
            xlWorkBook = xlApp.Workbooks.Open(txtArxiutxtCamí.Text)
            xlWorkSheet = xlWorkBook.Worksheets.Item(mWorkSheet)

            Me.Cursor = Cursors.WaitCursor
            ' The critical count is reset only for a fresh list, so appended reads accumulate it.
            If DGV1.Rows.Count = 0 Then mErrorsCrítics = 0

            ' Ja tinc obert el Excel i la BD de treball.
            '___________________________________________
            For intFila = CLng(txtFilaPrimer.Text) To CLng(txtFilaÚltim.Text)
                If mColNúmAss <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColNúmAss)
                    ' The raw text of the number cell is used only to detect blank rows.
                    intError = (xlRange.value & "")
                End If

                ' When the option is checked, a row with an empty number cell is skipped entirely.
                ' It adds no grid row and does not advance the line counter.
                If mColNúmAss <> 0 And intError = "" And chkFilesEnBlanc.Checked Then
                    Continue For
                End If

                ' Keeps the previous row's entry number so the automatic line numbering can tell
                ' whether this row continues the same entry.
                intNúmAss = mNúmAssAntic
                If mColNúmAss <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColNúmAss)
                    mNúmAssAntic = fObjToLng(xlRange)
                End If

                If mColLínAss <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColLínAss)
                    mLínAssAntic = fObjToLng(xlRange)
                Else
                    If mNúmAssAntic = intNúmAss Then
                        mLínAssAntic = mLínAssAntic + 1
                    Else
                        mLínAssAntic = 1
                    End If
                End If
                If mColData <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColData)
                    ' The cell text is assigned to a Date through Visual Basic's implicit
                    ' conversion. Text it cannot convert raises an exception, which ends the read
                    ' in the Catch below.
                    mAssData = (xlRange.value & "")
                End If

                If mColDescripció <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColDescripció)
                    mAssDesc = (xlRange.value & "")
                End If
                mAssDesc = Microsoft.VisualBasic.Left(mAssDesc, 35)       ' 35 és el tamany màxim de la descripció d'un assentament.

                If mColImportD <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColImportD)
                    mImportD = fObjToDbl(xlRange)
                End If

                If mColImportH <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColImportH)
                    mImportH = fObjToDbl(xlRange)
                End If

                If mColCompte <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColCompte)
                    mCompte = (xlRange.value & "")
                End If

                If mColCompteDescripció <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColCompteDescripció)
                    mCompteDescripció = (xlRange.value & "")
                End If

                If mColControl <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColControl)
                    mControl = (xlRange.value & "")
                End If

                If mColCCost <> 0 Then
                    xlRange = xlWorkSheet.Cells(intFila, mColCCost)
                    mCCost = (xlRange.value & "")
                End If

                mCompte = Trim(mCompte)
                mCompteDescripció = Trim(mCompteDescripció)
                mAssDesc = Trim(mAssDesc)
                mOrdre = mNúmAssAntic + (mLínAssAntic / 10000)

                ToolStripProcésEnCurs.Text = intFila & "   " & mAssData & "   " & mCompte & "    " & (mImportD + mImportH)

                ' Progress relative to the configured row range. For rows 5 to 24 (20 rows), row
                ' 14 gives Int(10*10/20) = 5 blocks.
                mProgrés = Int(10 * (intFila - CLng(txtFilaPrimer.Text) + 1) / (CLng(txtFilaÚltim.Text) - CLng(txtFilaPrimer.Text) + 1))
                ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(mProgrés, "█") & StrDup(10, "·"), 10)
                StatusStrip1.Refresh()

                ' Comprova la correctesa de les dades i la ubicació dels diferents elements:
                ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                clsGwCompteTmp.Carregar(LaActual, mCompte, cnPrimer)

                ' Mira si es correspon amb el PGC de l'empresa:
                mErrMsg = ""
                ' The date is checked first, so a row outside the fiscal year gets code 00 and its
                ' account is not checked at all.
                If Not LaActual.ÉsExercici(mAssData) Then
                    ' Cas de la data fora de l'exercici.
                    mErrMsg = "00 -" & Trad(8.014, "La data és fora de l'exercici.", False)
                    mErrorsCrítics += 1
                Else
                    If clsGwCompteTmp.ComCodi = "" Then
                        ' No existeix el compte: (Si és un de nivell superior, encara el podem crear).
                        If LaActual.QuinNivellÉs(mCompte) > 0 Then
                            mErrMsg = "11 -" & Trad("No existeix però és pot crear{ES}No existe pero se puede crear", "", False)
                        Else
                            mErrMsg = "01 -" & Trad("Compte incorrecte{ES}Cuenta incorrecta", "", False)
                            mErrorsCrítics += 1 ' Un error en un compte, fa impossible generar els assentaments.
                        End If
                    Else
                        ' A description mismatch is reported only when the sheet supplies a
                        ' description. Code 12 carries the existing description for comparison and
                        ' does not block generation.
                        If mCompteDescripció <> "" Then
                            If clsGwCompteTmp.ComDescripció <> mCompteDescripció Then
                                mErrMsg = "12 -" & clsGwCompteTmp.ComDescripció
                            End If
                        End If
                    End If
                End If

                ' Argument order must match the twelve columns defined in zConfigurarDGV1, since
                ' Rows.Add fills cells by position.
                DGV1.Rows.Add(mNúmAssAntic, mLínAssAntic, mAssData, mAssDesc, mCompte, mCompteDescripció, mCCost, mImportD, mImportH, mControl, mOrdre, mErrMsg)
                iUltimaFilaCarregada += 1
            Next

            cnPrimer.Close()
            cnPrimer.Dispose()

            ' Sorted by Ordre, the same order in which generation will process the rows.
            DGV1.Sort(DGV1.Columns("Ordre"), System.ComponentModel.ListSortDirection.Ascending)
            If iUltimaFilaCarregada >= 0 Then
                ' Moving the current cell to that row index and then to the first row makes the
                ' grid scroll and settle on the top row.
                DGV1.CurrentCell = DGV1.Item(0, iUltimaFilaCarregada)
                DGV1.CurrentCell = DGV1.Item(0, 0)
            End If
            xlWorkBook.Close()
            xlApp.Quit()
            xlWorkBook = Nothing
            xlApp = Nothing
            Me.Cursor = Cursors.Default

            ' Desa els paràmetres entrats per facilitar una posterior carrega si s'escau.
            ' ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            zDesarSettings()
            ' The Generate button is enabled only when the count of critical rows, including those
            ' from earlier appended reads, is zero.
            If mErrorsCrítics = 0 Then
                btnGenerarAssentaments.Enabled = True
            Else
                btnGenerarAssentaments.Enabled = False
                Dim Msg As String
                Msg = Trad("Hi ha # errors critics que impedeixen generar els assentaments{ES}Hay # errores críticos que impiden generar los asientos.", "", False)
                ' The # placeholder in the translated text is replaced with the count.
                Msg = Replace(Msg, "#", mErrorsCrítics)
                MsgBox(Msg)
            End If
        Catch ex As Exception
            ' Close(False) closes the workbook without saving, so an aborted read leaves the file
            ' unchanged.
            If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
            If xlApp IsNot Nothing Then xlApp.Quit()
            If cnPrimer IsNot Nothing Then cnPrimer.Close()
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnTriaArxiu_Click(sender As Object, e As EventArgs) Handles btnTriaArxiu.Click
        With OpenFileDialog1
            ' The dialog starts from the current path. If that file exists its folder is used;
            ' otherwise the company's folder is used.
            .FileName = txtArxiutxtCamí.Text
            .DefaultExt = "xls"
            If System.IO.File.Exists(.FileName) Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(.FileName)
            Else
                .InitialDirectory = LaActual.CarpetaUbicació
            End If
            .Filter = "Excel Files(*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
            .FilterIndex = 1
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtArxiutxtCamí.Text = .FileName
                ' Choosing a new file refreshes the sheet list, so the sheet index used by the
                ' read matches the new workbook.
                zOmplirComboFulls()
            End If
        End With
    End Sub

    Private Sub DGV1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV1.CellFormatting
        Dim sError As String
        ' DBNull cell values are left with the default style.
        If IsDBNull(e.Value) Then
        Else
            ' The first two characters of the row's Error cell select the colour: red for 01 and
            ' 00, orange for 11, yellow for 12. Only the Compte and Data cells are coloured.
            sError = Microsoft.VisualBasic.Left(DGV1.Rows(e.RowIndex).Cells("Error").Value, 2) ' Helper columne.
            Select Case DGV1.Columns(e.ColumnIndex).Name
                Case "Compte"
                    Select Case sError
                        Case "01"
                            e.CellStyle.BackColor = Color.Red
                        Case "11"
                            e.CellStyle.BackColor = Color.Orange
                        Case "12"
                            e.CellStyle.BackColor = Color.Yellow
                    End Select
                Case "Data"
                    If sError = "00" Then e.CellStyle.BackColor = Color.Red
            End Select
        End If
    End Sub

    Private Sub frmImportarExcelAssent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the form's bounds under its name so Load can restore them.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        zDesarSettings()
    End Sub

    Private Sub frmImportarExcelAssent_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Restores the values saved by zDesarSettings under the same section and keys. A value
        ' that was never saved comes back as an empty string.
        txtArxiutxtCamí.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "Arxiu", "")
        txtFilaPrimer.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "FilaPrimerMov", "")
        txtFilaÚltim.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "FilaÚltimMov", "")
        txtColNúmAss.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "ColNúmAss", "")
        txtColLínAss.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "ColLínAss", "")
        txtColData.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "ColData", "")
        txtColDescripció.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "ColDescripció", "")
        txtColCompte.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "ColCompte", "")
        txtColCompteDescripció.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "ColCompteDescripció", "")
        txtColCCost.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "ColCCost", "")
        txtColImportD.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "ColImportD", "")
        txtColImportH.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "ColImportH", "")
        txtColControl.Text = GetSetting(Application.ProductName, "ImportarExcelAssent", "ColControl", "")

        zOmplirComboFulls()
        OmplirComboPGCs(ComboPGC, LaActual.PGC)

        ' Restores the saved position and size, using the current size and the minimum size as
        ' fallbacks for width and height.
        Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
        Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
        Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
        Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)

        ' Controls with a Tag get translated text. The loop descends into containers whose names
        ' start with "grp", two levels deep; controls nested deeper are not translated.
        If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
        For Each c As Object In Me.Controls
            If c.tag <> "" Then c.text = Trad(c.tag, c.text, False)
            If LCase(Microsoft.VisualBasic.Left(CStr(c.name), 3)) = "grp" Then
                For Each cGroup As Object In c.Controls
                    If cGroup.tag <> "" Then cGroup.text = Trad(cGroup.tag, cGroup.text, False)
                    If LCase(Microsoft.VisualBasic.Left(CStr(cGroup.name), 3)) = "grp" Then
                        For Each cGroupb As Object In cGroup.Controls
                            If cGroupb.tag <> "" Then cGroupb.text = Trad(cGroupb.tag, cGroupb.text, False)
                        Next
                    End If
                Next
            End If
        Next

        ' ComboDiaris
        LaActual.DiarisOmplirCombo(comboDiaris)
        comboDiaris.Visible = LaActual.OpcióMultiDiari
        LabelDiaris.Visible = LaActual.OpcióMultiDiari

        ' Generation stays disabled until a read finishes without critical errors.
        btnGenerarAssentaments.Enabled = False
        ' The grid columns must exist before any read, because every other method addresses cells
        ' by these column names.
        zConfigurarDGV1()
    End Sub

    Private Sub txtColNúmAss_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColNúmAss.KeyPress
        ' Lower-case letters are replaced by their upper-case form at the caret. Marking the key
        ' handled stops the original character from also being inserted, so column letters are
        ' always typed in capitals; the handlers below do the same for each column box.
        If Char.IsLower(e.KeyChar) = True Then
            Me.txtColNúmAss.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub txtColLínAss_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColLínAss.KeyPress
        If Char.IsLower(e.KeyChar) = True Then
            Me.txtColLínAss.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub txtColCCost_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColCCost.KeyPress
        If Char.IsLower(e.KeyChar) = True Then
            Me.txtColCCost.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If

    End Sub

    Private Sub txtColCompte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColCompte.KeyPress
        If Char.IsLower(e.KeyChar) = True Then
            Me.txtColCompte.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub txtColCompteDescripció_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColCompteDescripció.KeyPress
        If Char.IsLower(e.KeyChar) = True Then
            Me.txtColCompteDescripció.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub txtColData_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColData.KeyPress
        If Char.IsLower(e.KeyChar) = True Then
            Me.txtColData.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub txtColControl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColControl.KeyPress
        If Char.IsLower(e.KeyChar) = True Then
            Me.txtColControl.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub txtColDescripció_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColDescripció.KeyPress
        If Char.IsLower(e.KeyChar) = True Then
            Me.txtColDescripció.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub txtColImportD_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColImportD.KeyPress
        If Char.IsLower(e.KeyChar) = True Then
            Me.txtColImportD.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub txtColImportH_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColImportH.KeyPress
        If Char.IsLower(e.KeyChar) = True Then
            Me.txtColImportH.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub pictVeureDocument_Click(sender As Object, e As EventArgs) Handles pictVeureDocument.Click
        ' An empty path does nothing. A path to a missing file shows a message instead of trying
        ' to open it.
        If txtArxiutxtCamí.Text = "" Then
        Else
            If System.IO.File.Exists(txtArxiutxtCamí.Text) Then
                ObrirAmbElSistema(txtArxiutxtCamí.Text)
            Else
                MsgBox(Trad(9010.002, "L'arxiu no existeix.", False))
            End If
        End If
    End Sub

    Private Sub zConfigurarDGV1()
        Dim dgvc As DataGridViewColumn
        '
        DGV1.Rows.Clear()
        With DGV1
            ' Twelve columns, configured one by one below. Their names are used by Cells("...")
            ' throughout the form, and their positions match the Rows.Add call in the read.
            .ColumnCount = 12
            .EnableHeadersVisualStyles = False
            .ColumnHeadersHeight = 18
            .ColumnHeadersVisible = True
            .RowTemplate.Height = 18
        End With

        dgvc = DGV1.Columns(0)
        With dgvc
            .Name = "Número"
            .HeaderText = Trad(11, "Número", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Number and line are shown without decimals. Ordre keeps four decimals so its line
            ' fraction stays visible.
            .DefaultCellStyle.Format = "0"
            .Width = 50
            .ReadOnly = True
        End With

        dgvc = DGV1.Columns(1)

        With dgvc
            .Name = "Línia"
            .HeaderText = "Lin."
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0"
            .Width = 30
            .ReadOnly = True
        End With

        dgvc = DGV1.Columns(2)
        With dgvc
            .Name = "Data"
            .HeaderText = Trad(8, "Data", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .Width = 80
            .ReadOnly = True
        End With

        dgvc = DGV1.Columns(3)
        With dgvc
            .Name = "Descripció"
            .HeaderText = Trad(10, "Descripció", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 250
            .ReadOnly = True
        End With

        dgvc = DGV1.Columns(4)
        With dgvc
            .Name = "Compte"
            .HeaderText = Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With

        dgvc = DGV1.Columns(5)
        With dgvc
            .Name = "CompteDescripció"
            .HeaderText = Trad("Compte descripció{ES}Cuenta descripción", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 250
            .ReadOnly = True
        End With

        dgvc = DGV1.Columns(6)
        With dgvc
            .Name = "CCost"
            .HeaderText = Trad(12, "Centre de Cost", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
            ' The cost-centre column is shown only when the company uses cost centres, but its
            ' value is still read and stored.
            .Visible = LaActual.OpcióCostos
        End With


        dgvc = DGV1.Columns(7)
        With dgvc
            .Name = "ImportD"
            .HeaderText = Trad("Import Deure{ES}Importe Debe", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With

        dgvc = DGV1.Columns(8)
        With dgvc
            .Name = "ImportH"
            .HeaderText = Trad("Import Haver{ES}Importe Haber", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With

        dgvc = DGV1.Columns(9)
        With dgvc
            .Name = "Control"
            .HeaderText = Trad("Núm.document{ES}Núm.documento", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 100
            .ReadOnly = True
        End With

        dgvc = DGV1.Columns(10)
        With dgvc
            ' Ordre and Error are the only columns left editable.
            .Name = "Ordre"
            .HeaderText = "Ordre"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.0000"
            .Width = 100
        End With

        dgvc = DGV1.Columns(11)
        With dgvc
            ' The first two characters hold the code read by CellFormatting and by generation; the
            ' rest is descriptive text.
            .Name = "Error"
            .HeaderText = "Error"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 500
        End With
    End Sub
    ''' <summary>
    ''' Saves each text box under the same keys that the Load handler reads, so the two lists must
    ''' stay in step.
    ''' </summary>
    Private Sub zDesarSettings()
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "Arxiu", txtArxiutxtCamí.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "FilaPrimerMov", txtFilaPrimer.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "FilaÚltimMov", txtFilaÚltim.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "ColNúmAss", txtColNúmAss.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "ColLínAss", txtColLínAss.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "ColData", txtColData.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "ColDescripció", txtColDescripció.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "ColCompte", txtColCompte.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "ColCompteDescripció", txtColCompteDescripció.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "ColCCost", txtColCCost.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "ColImportD", txtColImportD.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "ColImportH", txtColImportH.Text)
        SaveSetting(Application.ProductName, "ImportarExcelAssent", "ColControl", txtColControl.Text)
    End Sub
    ''' <summary>
    ''' Opens the workbook only to list its sheets as "i  name", with i starting at 1. This is the
    ''' format whose first two characters the read turns back into a sheet index.
    ''' </summary>
    Private Sub zOmplirComboFulls()
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            Dim i As Integer
            ' The combo is cleared first, so an empty path or a failed open leaves no sheets
            ' listed and the read stops at its first check.
            comboFulls.Items.Clear()
            If txtArxiutxtCamí.Text <> "" Then
                Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook

                xlApp = New Microsoft.Office.Interop.Excel.Application
                xlWorkBook = xlApp.Workbooks.Open(txtArxiutxtCamí.Text)

                If xlWorkBook.Worksheets.Count > 0 Then
                    For i = 1 To xlWorkBook.Worksheets.Count
                        comboFulls.Items.Add(i & "  " & xlWorkBook.Worksheets(i).Name)
                    Next
                    ' The first sheet is selected by default when the workbook has any sheets.
                    comboFulls.SelectedIndex = 0
                End If
                xlWorkBook.Close()
                xlApp.Quit()
            End If
        Catch ex As Exception
            If xlApp IsNot Nothing Then xlApp.Quit()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmImportarExcelAssent_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only the exact combination Ctrl+Shift+Alt+F1 toggles the options group; other keys are
        ' not marked handled.
        If (e.KeyData = (Keys.F1 Or Keys.Shift Or Keys.Control Or Keys.Alt)) Then
            e.Handled = True
            grpOpcions.Visible = Not grpOpcions.Visible
        End If
    End Sub
End Class
