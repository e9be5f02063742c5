''' <summary>
''' Lists received-invoice VAT records (IvaSup joined to journal line, journal header and fiscal
''' data) in a grid, lets the user set their SII dispatch status, and exports the selected rows as a
''' 50-column sheet, either an .xls built through Excel interop or a semicolon-separated .csv.
''' me_Load restores the window and sets the command-line flags; zOmplirGrid then queries, binds and
''' calls zConfiguraGrid, and can run a one-time default-filling pass first. btnGenerarExcel_Click
''' validates the selection before calling zGenerarXLS or zGenerarCSV, and both walk the grid in
''' display order, merging consecutive rows of the same invoice into one output line. The path of
''' the last exported file is kept in mExcelCami for btnSii_Click, which passes it to an external
''' sii.exe and then clears it.
''' </summary>
Public Class frmIvaSupSiiExcel

    ''' <summary>
    ''' SQL text of the grid query, rebuilt on every zOmplirGrid call; in command-line range mode it
    ''' ends with a WHERE clause carrying two positional parameters.
    ''' </summary>
    Private mSelect             As String
    ''' <summary>
    ''' Adapter and table behind BS_DGV; zOmplirGrid replaces both with new instances on every
    ''' reload rather than refilling the existing ones.
    ''' </summary>
    Private mGridAdapt          As OleDb.OleDbDataAdapter
    Private mGridTable          As DataTable
    ''' <summary>
    ''' Path of the last file written by zGenerarXLS or zGenerarCSV, set only after the file is
    ''' complete; btnSii_Click hands it to sii.exe and then empties it, so each exported file is
    ''' passed over once.
    ''' </summary>
    Private mExcelCami          As String = ""
    ''' <summary>
    ''' Allowed VAT rates read from LaActual at load; when it is set, dgv1_CellFormatting flags any
    ''' IvSPercent not in this list, and when it is Nothing it checks the rate against AsdImport
    ''' divided by IvSBase instead.
    ''' </summary>
    Private mIvSPerc()          As Single
    Private mFormLoaded         As Boolean
    Private mFormClosing        As Boolean
    Private mTriaId             As String
    Private mDGV1_Fila          As Integer
    Private mDGV1_PrimeraColumnaVisible As Integer = 0
    ''' <summary>
    ''' True only for the first zOmplirGrid call in "XlsSiiSup" mode; it triggers the
    ''' default-filling pass, and zOmplirGrid clears it before reloading so that pass runs exactly
    ''' once per load.
    ''' </summary>
    Private mCalOmplirDadesDefecte As Boolean = False

    ''' <summary>
    ''' Unchecks the menu entry that opened the form, stores the window geometry so me_Load can
    ''' restore it, and clears the "XlsSiiSup" process argument.
    ''' </summary>
    Private Sub me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyClass.FormClosing
        Try

            mFormClosing = True
            pbfrmMenúGeneral.mnuArxiusIvaSup.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            ' Clearing the argument means a later interactive opening of the form neither runs the
            ' default-filling pass nor restricts the query to an id range or a preset file name.
            If UCase(pbComLinArgProcés) = UCase("XlsSiiSup") Then pbComLinArgProcés = ""

        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Restores geometry, translates captions, reads the rate list and fills the grid. The order
    ''' matters: mCalOmplirDadesDefecte must be set before zOmplirGrid runs, because zOmplirGrid
    ''' reads it to decide whether to complete records with defaults.
    ''' </summary>
    Private Sub me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Load
        mFormLoaded = False
        mFormClosing = False

        lblProcésEnCurs.Text = ""

        Try

            ' Reads back the geometry saved by FormSettingsDesar on closing; the position calls
            ' pass three quarters of pbYmax and pbXmax and the size calls pass the full pbXmax and
            ' pbYmax, together with a default and a minimum size.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 400, pbYmax)

            Text = Trad(1820.041, "Factures rebudes", False) & " - " & Trad(Me.Tag, Text, True)
            ' Only controls with a non-empty Tag are translated, using the Tag as the key and the
            ' current text as fallback; children of controls whose names start with grp or pan get
            ' the same treatment, but only one level deep, so a panel inside a group box is not
            ' searched.
            For Each mCtrl In Me.Controls
                If mCtrl.tag <> "" Then mCtrl.text = Trad(mCtrl.tag, mCtrl.text, False)
                If LCase(Strings.Left(mCtrl.name, 3)) = "grp" Or LCase(Strings.Left(mCtrl.name, 3)) = "pan" Then
                    For Each mCtrl2 In mCtrl.Controls
                        If mCtrl2.tag <> "" Then mCtrl2.text = Trad(mCtrl2.tag, mCtrl2.text, False)
                    Next
                End If
            Next

            ' May stay Nothing when no rate list is configured; dgv1_CellFormatting checks for
            ' that before using it.
            mIvSPerc = LaActual.IvaSupPerc

            ' Set before zOmplirGrid, which reads it to decide whether to fill incomplete records
            ' with defaults before showing them.
            mCalOmplirDadesDefecte = UCase(pbComLinArgProcés) = UCase("XlsSiiSup")

            zOmplirGrid()
            If UCase(pbComLinArgProcés) = UCase("XlsSiiSup") Then
                ' In command-line mode the third argument is the output file name; if it ends in
                ' .csv, compared without case after trimming, the CSV option is selected so the
                ' export writes a CSV file.
                If LCase(Strings.Right(Trim(pbComLinArgOpció3), 4)) = LCase(".csv") Then optCSV.Checked = True
            End If

            mFormLoaded = True
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Validates every selected row, warns if any already carry an SII status, then writes the
    ''' export for whichever format option is checked. Any exception from the validation or the
    ''' generators is shown in a message box and the cursor is reset.
    ''' </summary>
    Private Sub btnGenerarExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerarExcel.Click
        Dim mCompTancament As Long = 0
        Dim mTramesaSII As String = ""
        Dim mMarca As String = ""
        Dim mMissatge As String = ""

        Try

            ' Nothing can be exported without a selection, since both generators only write rows
            ' whose Selected flag is set.
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If dgv1.SelectedRows.Count = 0 Then
                If UCase(pbComLinArgProcés) = UCase("XlsSiiSup") Then
                    For Each mDr3 As DataGridViewRow In dgv1.Rows
                        mDr3.Selected = True
                    Next
                Else
                    MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            ' Rows are checked one at a time and mMissatge is cleared for each row, so the warning
            ' lists only the problems of the first failing row, and nothing is exported until
            ' every selected row passes.
            For Each mDr1 As DataGridViewRow In dgv1.SelectedRows
                mMissatge = ""
                If IsDBNull(mDr1.Cells("IvSDataExpedicióFactura").Value) Then
                    mMissatge = mMissatge & Trad("Hi ha factures sense data d'expedició{ES}Hay facturas sin fecha de expedición", "", False) & fCR(1)
                End If
                If IsDBNull(mDr1.Cells("IvSDataRegistreComptable").Value) Then
                    mMissatge = mMissatge & Trad("Hi ha factures sense data de registre comptable{ES}Hay facturas sin fecha de registro contable", "", False) & fCR(1)
                End If

                If IsDBNull(mDr1.Cells("AscData").Value) Then
                    mMissatge = mMissatge & Trad("Hi ha factures sense data d'assentament{ES}Hay facturas sin fecha de asiento", "", False) & fCR(1)
                End If
                ' Null cells concatenated with an empty string give an empty string, so null and
                ' blank NIF, description and document are treated alike.
                If Trim(mDr1.Cells("IvSNif").Value & "") = "" Then
                    mMissatge = mMissatge & Trad("Hi ha factures sense NIF{ES}Hay facturas sin NIF", "", False) & fCR(1)
                End If
                If Trim(mDr1.Cells("IvSDescripcióOperació").Value & "") = "" Then
                    mMissatge = mMissatge & Trad("Hi ha factures sense descripció de l'operació{ES}Hay facturas sin descripción de la operación", "", False) & fCR(1)
                End If
                If Trim(mDr1.Cells("IvSDocument").Value & "") = "" Then
                    mMissatge = mMissatge & Trad("Hi ha factures sense número de factura{ES}Hay facturas sin número de factura", "", False) & fCR(1)
                End If

                ' A foreign supplier, meaning a country that is set and is not ES, needs an
                ' identification type; a row with a blank country passes this rule.
                If Trim(mDr1.Cells("IvSTipusIdentificació").Value & "") = "" And Trim(mDr1.Cells("IvSPaís").Value & "") <> "ES" And Trim(mDr1.Cells("IvSPaís").Value & "") <> "" Then
                    mMissatge = mMissatge & Trad("Hi ha factures d'estranger sense especificar el tipus d'identificador{ES}Hay facturas de extranjero sin especificar el tipo de identificador", "", False) & fCR(1)
                End If
                ' Type 02 is rejected for a Spanish country when the trimmed NIF is exactly nine
                ' characters: country ES, a nine-character NIF and type 02 stop the export, while
                ' the same NIF and type with country FR do not.
                If Trim(mDr1.Cells("IvSTipusIdentificació").Value & "") = "02" And Trim(mDr1.Cells("IvSPaís").Value & "") = "ES" And Len(Trim(mDr1.Cells("IvSNif").Value & "")) = 9 Then
                    mMissatge = mMissatge & Trad("Hi ha factures nacionals amb el tipus d'identificador '02' Nif/Iva comunitari{ES}Hay facturas nacionales con el tipo de identificador '02' Nif/Iva comunitario", "", False) & fCR(1)
                End If

                If mMissatge <> "" Then
                    MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If


                ' Any non-blank status counts as already processed. Each distinct code is stored
                ' once, framed as " code,", so statuses 11, 11 and 00 give a count of 3 and the
                ' text " 11, 00,".
                mMarca = Trim(UCase(mDr1.Cells("IvSSiiTramesa").Value & ""))
                If mMarca <> "" Then
                    mCompTancament = mCompTancament + 1
                    If InStr(mTramesaSII, " " & mMarca & ",") = 0 Then mTramesaSII = mTramesaSII & " " & mMarca & ","
                End If
            Next
            If mCompTancament > 0 Then
                mMissatge = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(1820.003, "#1 registres seleccionats sembla que ja han estat processats anteriorment.", False) & fCR(1) & Trad(1820.001, "Situació tramesa SII", False) & ": " & mTramesaSII & fCR(2) & Trad(202.001, "Segur que voleu continuar ?", False)
                ' #1 in the translated text is the placeholder for the count of already-marked
                ' rows.
                mMissatge = Replace(mMissatge, "#1", mCompTancament)
                If MsgBox(mMissatge, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            End If

            ' The two options are tested separately; each checked one produces its own file, and
            ' the generators ask for their own file name.
            If optXLS.Checked Then zGenerarXLS()

            If optCSV.Checked Then zGenerarCSV()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Gives each wanted column its width, translated header, alignment and a consecutive
    ''' DisplayIndex starting at 0, then hides every column left at or beyond the final index, so
    ''' only the columns named here stay visible and in this order. Each name must exist in the
    ''' query result, including the computed xAssentament; a missing one makes dgv1.Columns return
    ''' Nothing and the With block throws, which zOmplirGrid's handler reports.
    ''' </summary>
    Private Sub zConfiguraGrid()
        Dim mCol As DataGridViewColumn
        Dim mDisplayIndex As Integer

        With dgv1
            ' The grid is only for viewing and selecting; every change goes through zMarcar's SQL
            ' updates followed by a full reload.
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersWidth = 25
            .EnableHeadersVisualStyles = False
            .ColumnHeadersVisible = True
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        ' mDisplayIndex is incremented after each column, so inserting a new block anywhere in the
        ' sequence keeps the following columns in order behind it.
        mDisplayIndex = 0

        mCol = dgv1.Columns("IvSSiiTramesa")
        With mCol
            .Width = 60
            .HeaderText = Trad(1820.001, "Situació tramesa SII", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("AscData")
        With mCol
            .Width = 68
            .HeaderText = Trad(8, "Data", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSDataExpedicióFactura")
        With mCol
            .Width = 68
            .HeaderText = Trad(8.019, "Data expedició factura", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSDataRegistreComptable")
        With mCol
            .Width = 68
            .HeaderText = Trad(8.051, "Data registre comptable", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSNif")
        With mCol
            .Width = 80
            .HeaderText = Trad(121, "Nif", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSTipusIdentificació")
        With mCol
            .Width = 30
            ' Some headers are fixed abbreviations rather than translated texts, so they stay the
            ' same in every language.
            .HeaderText = "Tip. Id."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("AsdCompte")
        With mCol
            .Width = 65
            .HeaderText = Trad(9, "Compte", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSNom")
        With mCol
            .Width = 175
            .HeaderText = Trad(29, "Nom", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSDocument")
        With mCol
            .Width = 70
            .HeaderText = Trad(120, "Factura", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSTipusFactura")
        With mCol
            .Width = 30
            .HeaderText = "Tip. Fact."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSInversióSubjectePassiu")
        With mCol
            .Width = 35
            .HeaderText = "ISP"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSNúmero")
        With mCol
            .Width = 50
            .HeaderText = "Número reg.Iva"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSPaís")
        With mCol
            .Width = 30
            .HeaderText = Trad(9505, "País", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSBase")
        With mCol
            .Width = 80
            .HeaderText = Trad(122, "base imposable", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Money columns use thousands separators and two decimals; the percentage column
            ' further down uses two decimals without separators.
            .DefaultCellStyle.Format = "#,0.00"
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("AsdImport")
        With mCol
            .Width = 70
            .HeaderText = Trad(1652.002, "Quota deduïble", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSPercent")
        With mCol
            .Width = 35
            .HeaderText = "%"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSQuotaSuportada")
        With mCol
            .Width = 70
            .HeaderText = Trad(1652.006, "Quota suportada", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("AscDiari")
        With mCol
            .Width = 35
            .HeaderText = Trad(51, "diari", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("xAssentament")
        With mCol
            .Width = 55
            .HeaderText = Trad(18.001, "Assent.", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSResum")
        With mCol
            .Width = 35
            .HeaderText = Trad(124.001, "res", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSBloquejat")
        With mCol
            .Width = 35
            .HeaderText = Trad(46.001, "bloq.", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSClaveOper")
        With mCol
            .Width = 30
            .HeaderText = "Clv ope"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSDataOper")
        With mCol
            .Width = 68
            .HeaderText = Trad(8.017, "DataOper", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSBensInver")
        With mCol
            .Width = 35
            .HeaderText = "B.Inv."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        mCol = dgv1.Columns("IvSId")
        With mCol
            .Width = 45
            .HeaderText = "IvSId"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing


        mCol = dgv1.Columns("IvSDescripcióOperació")
        With mCol
            .Width = 500
            .HeaderText = Trad(1620.021, "Descripció de l'operació", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = mDisplayIndex
        End With
        mDisplayIndex += 1
        mCol = Nothing

        ' Setting DisplayIndex moves a column and shifts the others along, so after the
        ' assignments above the configured columns occupy 0 to mDisplayIndex-1 and all others sit
        ' beyond. Those are hidden, including fields the exports still read by name, such as
        ' IvSPercentSuportat, IvSClauRègimEspecial and the rectification columns; hidden cells
        ' stay readable.
        For Each mCol2 As DataGridViewColumn In dgv1.Columns
            If mCol2.DisplayIndex < mDisplayIndex Then
            Else
                mCol2.Visible = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Queries the IvaSup records with their journal line, journal header and fiscal data, binds
    ''' them to dgv1 through BS_DGV and BN_DGV, and configures the columns. When
    ''' mCalOmplirDadesDefecte is set it then completes every listed record with defaults on a
    ''' writable connection and reloads itself once so the changes show.
    ''' </summary>
    Private Sub zOmplirGrid()
        Try
            Dim mSqlWhere As String
            Dim mCn As OleDb.OleDbConnection
            Dim mFiltreIds As Boolean = False
            ' Default sort order, used in ORDER BY despite the variable name: lines with the same
            ' status, expedition date, journal header, NIF and document end up adjacent, which is
            ' what lets the exports merge consecutive rows into one invoice line.
            mSqlWhere = "IvSSiiTramesa, IvSDataExpedicióFactura, AscIdCap, IvSNif, IvSDocument, IvSNúmero"

            mSelect = "SELECT IvaSup.*, AssentDet.*, AssentCap.*, DadesFiscals.DadFisNif, DadesFiscals.DadFisNom, DadesFiscals.DadFisPaís,AscNúmero & '.' & AsdLínia as xAssentament " _
            & "FROM (AssentCap RIGHT JOIN ((IvaSup LEFT JOIN AssentDet ON IvaSup.IvSAsdIdDet = AssentDet.AsdIdDet) " _
            & "LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi) ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " _
            & "LEFT JOIN DadesFiscals ON IvaSup.IvSNif = DadesFiscals.DadFisNif "

            ' Range mode needs the process argument and both bounds; the bounds are inclusive
            ' journal-line ids compared with IvSAsdIdDet, and the rows come ordered only by
            ' IvSNúmero.
            If UCase(pbComLinArgProcés) = UCase("XlsSiiSup") And pbComLinArgOpció1 <> "" And pbComLinArgOpció2 <> "" Then
                mSelect = mSelect & "Where IvSAsdIdDet >= ? And IvSAsdIdDet <= ? Order by IvSNúmero"
                mFiltreIds = True
            Else
                mSelect = mSelect & "Order by " & mSqlWhere
            End If


            mCn = New OleDb.OleDbConnection
            ' The grid query uses the read-only connection string; writes only happen in the
            ' default-filling pass below and in zMarcar.
            mCn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mCn.Open()
            mGridAdapt = New System.Data.OleDb.OleDbDataAdapter(mSelect, mCn)
            If mFiltreIds Then
                ' OleDb binds ? placeholders by position, so the lower bound must be added before
                ' the upper one; the parameter names are not matched. CLng throws on a non-numeric
                ' argument, and the handler below reports it.
                mGridAdapt.SelectCommand.Parameters.AddWithValue("@IdDes", CLng(pbComLinArgOpció1))
                mGridAdapt.SelectCommand.Parameters.AddWithValue("@IdFins", CLng(pbComLinArgOpció2))
            End If

            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)
            BS_DGV.DataSource = mGridTable

            dgv1.DataSource = BS_DGV
            ' An empty filter shows every fetched row.
            BS_DGV.Filter = ""


            With BN_DGV
                ' The navigator is kept for moving between rows; its add and delete buttons are
                ' hidden to match the read-only grid.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            mCn.Close()
            mCn.Dispose()

            ' Must run after binding, because it looks the columns up by name in the bound table.
            zConfiguraGrid()

            ' Default-filling pass: for each listed row the record is loaded by IvSId and
            ' OmplirDadesIncompletesDeDadesFiscalsValorsDefecte fills its missing fields, both on
            ' the writable connection; afterwards the grid is reloaded so the completed values
            ' show.
            If mCalOmplirDadesDefecte Then
                Dim mIvaSup As New clsGwIvaSup
                Dim mIvSId As Long
                Dim mIvSNif As String
                Me.Cursor = Cursors.WaitCursor
                mCn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                mCn.Open()
                For Each mDgvr As DataGridViewRow In dgv1.Rows
                    mIvSId = mDgvr.Cells("IvSId").Value
                    mIvSNif = mDgvr.Cells("IvSNif").Value & ""
                    With mIvaSup
                        ' A single clsGwIvaSup instance is reused for all rows, with Carregar
                        ' called for each row's id before the fill.
                        .Carregar(LaActual, mIvSId, mCn)

                        .OmplirDadesIncompletesDeDadesFiscalsValorsDefecte(LaActual, mIvSId, mCn)
                    End With
                Next
                mCn.Close()
                mCn.Dispose()

                Me.Cursor = Cursors.Default

                ' Cleared before the recursive call so the reload takes the plain path and the
                ' recursion stops after one level.
                mCalOmplirDadesDefecte = False
                zOmplirGrid()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " zOmplirGrid" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Colours cells by content so problems show before exporting; the rules follow the checks in
    ''' btnGenerarExcel_Click but are not identical to them. Any exception shows a message naming
    ''' this handler.
    ''' </summary>
    Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        Try
            Dim mNomColumna As String
            mNomColumna = dgv1.Columns(e.ColumnIndex).Name

            Select Case mNomColumna
                ' Status colours match the codes written by zMarcar: blank for pending is white,
                ' 00 refused is salmon, 11 processed is green-yellow and 99 is tan; any other code
                ' keeps the default style.
                Case "IvSSiiTramesa"
                    If e.Value & "" = "" Then e.CellStyle.BackColor = Color.White
                    If e.Value & "" = "00" Then e.CellStyle.BackColor = Color.Salmon
                    If e.Value & "" = "11" Then e.CellStyle.BackColor = Color.GreenYellow
                    If e.Value & "" = "99" Then e.CellStyle.BackColor = Color.Tan

                ' Fields needed for the export turn red when blank or null, since a null value
                ' concatenated with "" gives an empty string.
                Case "IvSPaís", "IvSDataExpedicióFactura", "IvSDataRegistreComptable", "IvSDescripcióOperació", "IvSTipusFactura", "IvSDocument", "IvSNif"
                    If e.Value & "" = "" Then e.CellStyle.BackColor = Color.Red

                Case "IvSTipusIdentificació"
                    ' First rule: type 02 with country ES and a nine-character NIF is red, the
                    ' case the export check rejects. Second rule: a blank type is red unless the
                    ' row has country ES and a nine-character NIF, so a row with blank country and
                    ' blank type is red here as well.
                    If e.Value & "" = "02" And dgv1.Rows(e.RowIndex).Cells("IvSPaís").Value & "" = "ES" And Len(dgv1.Rows(e.RowIndex).Cells("IvSNif").Value & "") = 9 Then e.CellStyle.BackColor = Color.Red
                    If e.Value & "" = "" And (dgv1.Rows(e.RowIndex).Cells("IvSPaís").Value & "" <> "ES" Or Len(dgv1.Rows(e.RowIndex).Cells("IvSNif").Value & "") <> 9) Then e.CellStyle.BackColor = Color.Red

                Case "IvSPercent"
                    ' With a configured rate list, any rate not found in it is red; without one,
                    ' the rate is compared with the actual quota over base.
                    If Not IsNothing(mIvSPerc) Then
                        If Array.IndexOf(mIvSPerc, NullToZero(e.Value)) < 0 Then e.CellStyle.BackColor = Color.Red
                    Else
                        ' A zero base skips the check so there is no division by zero. Example:
                        ' base 200 and AsdImport 42 give 21%; an IvSPercent of 10 is 11 points
                        ' away, over the 1-point tolerance, so the cell turns yellow, while 21.5
                        ' stays uncoloured.
                        If NullToZero(dgv1.Rows(e.RowIndex).Cells("IvSBase").Value) <> 0 Then
                            If Math.Abs(e.Value - ((dgv1.Rows(e.RowIndex).Cells("AsdImport").Value / dgv1.Rows(e.RowIndex).Cells("IvSBase").Value) * 100)) > 1 Then e.CellStyle.BackColor = Color.Yellow
                        End If
                    End If

            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " dgv1_CellFormatting" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Each status button passes its code to zMarcar: 11 for processed, blank for pending, 00 for
    ''' refused and 99 for not applicable, the same codes that dgv1_CellFormatting colours.
    ''' </summary>
    Private Sub btnMarcarProcessat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcarProcessat.Click
        zMarcar("11")
    End Sub

    Private Sub btnMarcarPendent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcarPendent.Click
        zMarcar("")
    End Sub

    Private Sub btnMarcarRefusat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcarRefusat.Click
        zMarcar("00")
    End Sub

    Private Sub btnMarcarNoAplicable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcarNoAplicable.Click
        zMarcar("99")
    End Sub


    ''' <summary>
    ''' Asks for confirmation, then writes the given code to IvSSiiTramesa of every selected row,
    ''' matched by IvSId, and reloads the grid. Code 11 also sets IvSBloquejat to True; the other
    ''' codes leave the lock flag as it is, so moving a record back to pending does not unlock it.
    ''' </summary>
    Private Sub zMarcar(ByVal xMarca)
        If dgv1.SelectedRows.Count = 0 Then
            MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False), MsgBoxStyle.Exclamation)
        Else
            Try
                Dim mMsg As String
                Dim mvar As Object
                mMsg = ""
                mvar = xMarca
                Select Case mvar
                    Case ""
                        mMsg = "Marcar a " & Trad(1820.012, "'  ': pendent", False)
                    Case "00"
                        mMsg = "Marcar a " & Trad(1820.013, "'00': refusat", False)
                    Case "11"
                        mMsg = "Marcar a " & Trad(1820.011, "'11': processat", False) & fCR(2) _
                            & Trad(1820.005, "Aquests registres es marcaran també a com 'bloquejats'", False) & fCR(1) _
                            & Trad(1820.006, "per evitar-ne una eventual modificació.", False)
                    Case "99"
                        mMsg = "Marcar a " & Trad(1820.014, "'14': no aplicable", False)
                End Select
                mMsg = mMsg & fCR(2) & Trad(1820.004, "Voleu marcar la situació dels #1 registres seleccionats ?", False)
                ' #1 is replaced by the number of selected rows, e.g. four selected rows put 4 in
                ' the question.
                mMsg = Replace(mMsg, "#1", dgv1.SelectedRows.Count)
                If MsgBox(mMsg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim mSql As String
                    ' The updates use the writable connection string, unlike the read-only one
                    ' used to fill the grid.
                    Using mCn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                        mCn.Open()
                        Dim mIdIva As Long
                        ' One UPDATE per row on a single open connection with no transaction: if
                        ' one fails, the rows already updated keep their new code and the handler
                        ' shows the error without reloading.
                        For Each mDr3 As DataGridViewRow In dgv1.SelectedRows
                            mIdIva = mDr3.Cells("IvSId").Value
                            Select Case xMarca
                                Case "11"
                                    mSql = "UPDATE IvaSup Set IvSSiiTramesa = '" & xMarca & "', " & "IvSBloquejat  = True WHERE IvSId = " & mIdIva
                                Case Else
                                    mSql = "UPDATE IvaSup Set IvSSiiTramesa = '" & xMarca & "' WHERE IvSId = " & mIdIva
                            End Select
                            Dim mCmd As New OleDb.OleDbCommand(mSql, mCn)
                            mCmd.ExecuteNonQuery()
                        Next
                        mCn.Close()
                        mCn.Dispose()
                    End Using
                    ' Runs after the connection is closed; rebuilding the table makes the new
                    ' codes and lock flags visible in the grid.
                    zOmplirGrid()
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Starts sii.exe from the application folder with the arguments GemWin, COM, the last exported
    ''' file path in quotes and A0, then clears the path so the same file is not passed twice; if
    ''' nothing was exported since the last call, the quoted path is empty.
    ''' </summary>
    Private Sub btnSii_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSii.Click
        Try
            Dim mSii As String = Application.StartupPath
            ' Shell starts the program and returns without waiting for it to finish.
            Shell(mSii & "\sii.exe GemWin COM """ & mExcelCami & """ A0", AppWinStyle.NormalFocus)
            mExcelCami = ""

        Catch ex As Exception
            MsgBox("btnSii_Click" & fCR(1) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the selected rows as a semicolon-separated file with the same layout as zGenerarXLS:
    ''' five title lines, a line of column numbers, two heading lines and one line per invoice.
    ''' Fields are buffered in mArray and a line is written only when the next invoice starts or the
    ''' loop ends, because later rows of the same invoice still add to the buffered one.
    ''' </summary>
    Private Sub zGenerarCSV()
        Dim mFicheroCsv As String = ""
        Dim mFichero As Integer
        Dim mLin As String
        Dim mNumColumnatmp As Integer
        Dim mLineasDiario As Integer
        Dim mAfectados As Integer
        Dim mNumColumna As Integer
        Dim mIvaSup As clsGwIvaSup
        Dim mArrayNoInici() As Integer
        Dim mArray()
        Dim mdFAntFEx As Date
        Dim mlFAntIdCap As Long
        Dim msFAntNif As String
        Dim msFAntDoc As String
        Dim mlIdCap As Long
        Dim msNif As String
        Dim msDoc As String

        Dim mQuotaImport As Double
        Dim mQuotaSuportada As Double
        Dim mQuotaImportANT As Double
        Dim mbaseImport As Double
        Dim mbaseImportANT As Double
        Dim sTipoId As String
        Dim singlePercent As Single
        Dim iNumReg As Integer
        Dim msNumReg As String

        Dim mDocData As Date
        Dim mDocCompta As Date
        Dim mDataAssentament As Date
        Dim mEmpDadesFiscals As clsGwDadesFiscals
        Dim mCn As OleDb.OleDbConnection = Nothing

        Try
            Dim mNow As Date
            mNow = Now
            Dim mSaveFileDialog As SaveFileDialog = SaveFileDialog1

            ' In command-line mode the dialog is pre-filled with the third argument; otherwise
            ' with GwSii-, the translated word, a yyyyMMdd_hhmmss timestamp and .csv. The dialog
            ' is shown in both cases, so the user still confirms the file.
            If UCase(pbComLinArgProcés) = UCase("XlsSiiSup") Then
                mSaveFileDialog.FileName = pbComLinArgOpció3
            Else
                mSaveFileDialog.FileName = "GwSii-" & Trad("Rebudes{ES}Recibidas", "", False) & Trim(Format(mNow, "yyyyMMdd_hhmmss")) & ".csv"
            End If
            mSaveFileDialog.DefaultExt = ".csv"
            mSaveFileDialog.Filter = "Excel Files(*.csv)|*.csv|All files (*.*)|*.*"
            mSaveFileDialog.FilterIndex = 1
            If mSaveFileDialog.ShowDialog() = DialogResult.OK Then
                mFicheroCsv = mSaveFileDialog.FileName
                ' An existing file is deleted before opening a free file number for output; on
                ' Cancel the method returns before anything is written.
                If IO.File.Exists(mFicheroCsv) Then IO.File.Delete(mFicheroCsv)

                mFichero = FreeFile()
                FileOpen(mFichero, mFicheroCsv, OpenMode.Output)

            Else
                Exit Sub
            End If
            mSaveFileDialog = Nothing

            mLineasDiario = 1
            mAfectados = 0
            mIvaSup = New clsGwIvaSup

            mArrayNoInici = {17, 21, 22, 23, 27, 28, 29, 33, 34, 35, 39, 40, 41, 48}

            ' ReDim gives 51 slots, 0 to 50; zBuidarArray and zLiniaCompleta both start at 1, so
            ' slot 0 never reaches the file and each line has exactly 50 fields.
            ReDim mArray(50)
            ' The previous-invoice key starts at pbDataBuida, 0 and empty strings so that the
            ' first selected row, whose key differs from these, opens a new group.
            mdFAntFEx = pbDataBuida
            mlFAntIdCap = 0
            msFAntNif = ""
            msFAntDoc = ""
            mbaseImportANT = 0
            mQuotaImportANT = 0
            mbaseImport = 0
            mQuotaSuportada = 0
            mQuotaImport = 0
            singlePercent = 0
            iNumReg = 0
            msNumReg = ""
            mEmpDadesFiscals = New clsGwDadesFiscals
            mNumColumna = 0


            'cuento los registros
            For Each mDr3 In dgv1.Rows
                ' First pass counts invoices, not rows: consecutive selected rows with the same
                ' expedition date, journal header, document and NIF count once, the same rule the
                ' writing loop applies, so the count in the header matches the number of data
                ' lines written.
                If mDr3.Selected Then

                    mDocData = mDr3.Cells("IvSDataExpedicióFactura").Value

                    mlIdCap = mDr3.Cells("AscIdCap").Value
                    msNif = Trim(mDr3.Cells("IvSNif").Value)
                    msDoc = Trim(mDr3.Cells("IvSDocument").Value)

                    If mDocData = mdFAntFEx And mlIdCap = mlFAntIdCap And msDoc = msFAntDoc And msNif = msFAntNif Then
                    Else
                        mNumColumna = mNumColumna + 1
                        mdFAntFEx = mDocData
                        mlFAntIdCap = mlIdCap
                        msFAntNif = msNif
                        msFAntDoc = msDoc
                    End If
                End If
            Next

            ' The key is reset so the writing loop starts grouping from scratch after the counting
            ' pass.
            mdFAntFEx = pbDataBuida
            mlFAntIdCap = 0
            msFAntNif = ""
            msFAntDoc = ""
            zBuidarArray(mArray)
            ' First title line: generation date, the R and A0 flags, Enviament and the translated
            ' title in field 11, in the same positions as the XLS title cells.
            mArray(1) = mNow.Date
            mArray(2) = "R"
            mArray(3) = "A0"
            mArray(5) = "Enviament"
            mArray(11) = Trad("ALTA DE FACTURES REBUDES{ES}ALTA DE FACTURAS RECIBIDAS", "", False)
            mLin = zLiniaCompleta(mArray)
            PrintLine(mFichero, mLin)

            zBuidarArray(mArray)
            mArray(1) = Format(mNow, "HH:mm:ss")
            ' Field 5 of the second title line is Trimestral when SIITipusEnviament_MT is T and
            ' Mensual for any other value.
            mArray(5) = IIf(LaActual.SIITipusEnviament_MT = "T", "Trimestral", "Mensual")
            mLin = zLiniaCompleta(mArray)
            PrintLine(mFichero, mLin)

            zBuidarArray(mArray)
            mArray(10) = "NIF"
            mArray(11) = Trad(3020.111, "Nom / Raó Social", False)
            mLin = zLiniaCompleta(mArray)
            PrintLine(mFichero, mLin)

            zBuidarArray(mArray)
            mArray(1) = Trad("n.fres{ES}n.fras", "", False)
            mArray(7) = "Titular:"
            mArray(10) = LaActual.NIF
            mArray(11) = LaActual.NomFiscal
            mLin = zLiniaCompleta(mArray)
            PrintLine(mFichero, mLin)

            zBuidarArray(mArray)
            ' The invoice count from the first pass goes on the fifth line, under the n.fres label
            ' written on the fourth.
            mArray(1) = mNumColumna
            mLin = zLiniaCompleta(mArray)
            PrintLine(mFichero, mLin)

            zBuidarArray(mArray)

            ' The sixth line numbers the fields [1] to [50] so columns can be referred to by
            ' position.
            For mNumColumnatmp = 1 To 50
                mArray(mNumColumnatmp) = "[" & mNumColumnatmp & "]"
            Next
            mLin = zLiniaCompleta(mArray)
            PrintLine(mFichero, mLin)

            zBuidarArray(mArray)
            ' Two heading lines follow. Blocks 18-20, 24-26, 30-32 and 36-38 hold base, rate and
            ' quota for up to four VAT lines of one invoice, with _ and - separators in the fields
            ' between them, and 42-47 describe the rectified invoice.
            mArray(1) = Trad("Exercici{ES}Ejercicio", "", False)
            mArray(2) = "Número"
            mArray(3) = "Sèrie / Número"
            mArray(4) = Trad("Data reg.{ES}Fecha reg.", "", False)
            mArray(5) = Trad("Data{ES}Fecha", "", False)
            mArray(6) = Trad("Data{ES}Fecha", "", False)

            mArray(7) = "NIF"
            mArray(8) = "País"
            mArray(9) = "Tip."
            mArray(10) = Trad("Altres{ES}Otros", "", False)
            mArray(11) = Trad("Nom o Raó Social{ES}Nombre o Razón social", "", False)

            mArray(12) = "Tip."
            mArray(13) = Trad("Clau{ES}Clave", "", False)
            mArray(14) = "Invers. de"

            mArray(15) = "Total"
            mArray(16) = Trad("Quota{ES}Cuota", "", False)

            mArray(17) = "_"
            mArray(18) = "Base"
            mArray(19) = "Tipus"
            mArray(20) = "Quota"
            mArray(21) = "-"
            mArray(22) = "-"

            mArray(23) = "_"
            mArray(24) = "Base"
            mArray(25) = "Tipus"
            mArray(26) = "Quota"
            mArray(27) = "-"
            mArray(28) = "-"

            mArray(29) = "_"
            mArray(30) = "Base"
            mArray(31) = "Tipus"
            mArray(32) = "Quota"
            mArray(33) = "-"
            mArray(34) = "-"

            mArray(35) = "_"
            mArray(36) = "Base"
            mArray(37) = "Tipus"
            mArray(38) = "Quota"
            mArray(39) = "-"
            mArray(40) = "-"

            mArray(41) = "_"

            mArray(42) = "Fac.Rect."
            mArray(43) = "Fac.Rect."
            mArray(44) = "Fac.Rect."
            mArray(45) = "Fac.Rect."
            mArray(46) = "Fac.Rect."
            mArray(47) = "Fac.Rect."

            mArray(48) = "_"
            ' The description heading is padded with underscores to 50 characters.
            mArray(49) = Trad(1620.021, "Descripció de l'operació ", False).PadRight(50, "_")
            mArray(50) = "Fact.Simpl."

            mLin = zLiniaCompleta(mArray)
            PrintLine(mFichero, mLin)


            zBuidarArray(mArray)
            mArray(1) = " / Mes"
            mArray(2) = "reg.Iva"
            mArray(3) = "de la factura"
            mArray(4) = Trad("Comptable{ES}Contable", "", False)
            mArray(5) = Trad("Expedició{ES}Expedición", "", False)
            mArray(6) = Trad("Assentament{ES}Asiento", "", False)

            mArray(9) = "Id."
            mArray(10) = "Identific."
            mArray(11) = "del Cliente"
            mArray(12) = "Fra."
            mArray(13) = "Règ.esp."
            mArray(14) = "subj.passiu"
            mArray(15) = "Factura"
            mArray(16) = Trad("deduïble{ES}deducible", "", False)

            mArray(18) = Trad("imposable{ES}imponible", "", False)
            mArray(19) = Trad("suportat{ES}soportado", "", False)
            mArray(20) = Trad("suportada{ES}soportada", "", False)

            mArray(24) = Trad("imposable{ES}imponible", "", False)
            mArray(25) = Trad("suportat{ES}soportado", "", False)
            mArray(26) = Trad("suportada{ES}soportada", "", False)

            mArray(30) = Trad("imposable{ES}imponible", "", False)
            mArray(31) = Trad("suportat{ES}soportado", "", False)
            mArray(32) = Trad("suportada{ES}soportada", "", False)

            mArray(36) = Trad("imposable{ES}imponible", "", False)
            mArray(37) = Trad("suportat{ES}soportado", "", False)
            mArray(38) = Trad("suportada{ES}soportada", "", False)

            mArray(42) = "Tipus"
            mArray(43) = "Sèrie/Número"
            mArray(44) = "Data Exped."
            mArray(45) = "Base"
            mArray(46) = "Quota"
            mArray(47) = "Qu.Rec.Eq."

            mArray(50) = "art.7.2 i 7.3"
            mLin = zLiniaCompleta(mArray)
            PrintLine(mFichero, mLin)

            ' Eight lines have been written; in the writing loop a value above 8 means a data line
            ' is waiting in mArray.
            mLineasDiario = 8
            zBuidarArray(mArray)

            Me.Cursor = Cursors.WaitCursor

            ' A read-only connection stays open for the whole loop so each row's fiscal data can
            ' be loaded by NIF.
            mCn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mCn.Open()


            ' Walks all grid rows in display order and keeps only the selected ones, so grouping
            ' follows the current sort: two rows of the same invoice merge only when they are
            ' adjacent.
            For Each mDr3 In dgv1.Rows
                If mDr3.Selected Then

                    mDocData = mDr3.Cells("IvSDataExpedicióFactura").Value
                    mDocCompta = mDr3.Cells("IvSDataRegistreComptable").Value
                    mDataAssentament = mDr3.Cells("AscData").Value

                    mlIdCap = mDr3.Cells("AscIdCap").Value
                    msNif = Trim(mDr3.Cells("IvSNif").Value)
                    ' Fiscal data is loaded for every row, but only its simplified-invoice flag
                    ' from the first row of each invoice is written.
                    mEmpDadesFiscals.Carregar(LaActual, msNif, mCn)

                    msDoc = Trim(mDr3.Cells("IvSDocument").Value)

                    ' Shows the invoice being processed; Refresh repaints the label because the
                    ' loop runs on the UI thread without yielding.
                    lblProcésEnCurs.Text = msNif & "   Fra: " & msDoc
                    lblProcésEnCurs.Refresh()


                    ' Amounts are rounded to two decimals before they are added, so invoice totals
                    ' are sums of rounded values.
                    mbaseImport = Math.Round(mDr3.Cells("IvSBase").Value, 2)
                    mQuotaImport = Math.Round(mDr3.Cells("AsdImport").Value, 2)
                    mQuotaSuportada = Math.Round(mDr3.Cells("IvSQuotaSuportada").Value, 2)

                    ' A zero base forces the rate to 0 instead of reading IvSPercentSuportat.
                    If mbaseImport = 0 Then
                        singlePercent = 0
                    Else
                        singlePercent = Math.Round(mDr3.Cells("IvSPercentSuportat").Value, 2)
                    End If

                    sTipoId = mDr3.Cells("IvSTipusIdentificació").Value & ""

                    If mDocData = mdFAntFEx And mlIdCap = mlFAntIdCap And msDoc = msFAntDoc And msNif = msFAntNif Then
                        iNumReg = iNumReg + 1
                        mbaseImportANT = mbaseImportANT + mbaseImport + mQuotaSuportada
                        mQuotaImportANT = mQuotaImportANT + mQuotaImport

                        mArray(15) = Math.Round(mbaseImportANT, 2)
                        mArray(16) = Math.Round(mQuotaImportANT, 2)

                        ' Register numbers of merged lines are joined, e.g. 101 followed by 102
                        ' gives "101, 102".
                        msNumReg = msNumReg & (", " & mDr3.Cells("IvSNúmero").Value)
                        mArray(2) = msNumReg

                        ' The second VAT line goes to fields 24-26 and the third to 30-32; the
                        ' fourth and every later line write 36-38, so from the fifth on only the
                        ' last is kept there, though all their amounts still count in fields 15
                        ' and 16.
                        Select Case iNumReg

                            Case 2
                                mArray(24) = Math.Round(mbaseImport, 2)
                                mArray(25) = Math.Round(singlePercent, 2)
                                mArray(26) = Math.Round(mQuotaSuportada, 2)

                            Case 3
                                mArray(30) = Math.Round(mbaseImport, 2)
                                mArray(31) = Math.Round(singlePercent, 2)
                                mArray(32) = Math.Round(mQuotaSuportada, 2)
                            Case Else
                                mArray(36) = Math.Round(mbaseImport, 2)
                                mArray(37) = Math.Round(singlePercent, 2)
                                mArray(38) = Math.Round(mQuotaSuportada, 2)
                        End Select

                    Else
                        ' New invoice: the one buffered in mArray is written first. The counter is
                        ' still 8 before the first invoice, so nothing is flushed then.
                        If mLineasDiario > 8 Then
                            mLin = zLiniaCompleta(mArray)
                            PrintLine(mFichero, mLin)
                        End If

                        zBuidarArray(mArray)
                        mLineasDiario = mLineasDiario + 1
                        ' Field 1 is the journal entry date formatted as yyyy/MM.
                        mArray(1) = Format(mDataAssentament, "yyyy/MM")

                        msNumReg = mDr3.Cells("IvSNúmero").Value
                        mArray(2) = msNumReg
                        ' The document number and other code fields get a leading apostrophe, the
                        ' same as in the XLS export, where it keeps the value as text.
                        mArray(3) = "'" & msDoc
                        mArray(4) = mDocCompta

                        mArray(5) = mDocData

                        mArray(6) = mDr3.Cells("AscData").Value

                        ' With a blank identification type the NIF goes in field 7 and field 10
                        ' stays empty; with any type the identifier moves to field 10 and field 7
                        ' is empty.
                        mArray(7) = IIf(sTipoId = "", "'" & mDr3.Cells("IvSNif").Value, "")

                        mArray(8) = mDr3.Cells("IvSPaís").Value
                        ' A numeric type such as 02 gets the apostrophe so its leading zero
                        ' survives; non-numeric types are written as they are.
                        mArray(9) = IIf(IsNumeric(sTipoId), "'" & sTipoId, sTipoId)
                        mArray(10) = IIf(sTipoId = "", "", "'" & mDr3.Cells("IvSNif").Value)

                        mArray(11) = mDr3.Cells("IvSNom").Value
                        mArray(12) = mDr3.Cells("IvSTipusFactura").Value

                        mArray(13) = "'" & mDr3.Cells("IvSClauRègimEspecial").Value

                        ' Reverse charge is marked X only when the flag is True; any other value
                        ' leaves the field empty.
                        If mDr3.Cells("IvSInversióSubjectePassiu").Value = True Then mArray(14) = "X" Else mArray(14) = ""

                        ' Restarts the line counter and the running totals from this first VAT
                        ' line of the new invoice.
                        iNumReg = 1

                        mbaseImportANT = mbaseImport + mQuotaSuportada
                        mQuotaImportANT = mQuotaImport

                        mArray(15) = Math.Round(mbaseImportANT, 2)
                        mArray(16) = Math.Round(mQuotaImportANT, 2)

                        mArray(18) = Math.Round(mbaseImport, 2)
                        mArray(19) = Math.Round(singlePercent, 2)
                        mArray(20) = Math.Round(mQuotaSuportada, 2)

                        ' Rectified-invoice data comes from columns that are hidden in the grid.
                        mArray(42) = mDr3.Cells("IvSRectTipus").Value
                        mArray(43) = "'" & mDr3.Cells("IvSRectNumSerieFactura").Value
                        mArray(44) = mDr3.Cells("IvSRectDataExpedFactura").Value
                        mArray(45) = Math.Round(mDr3.Cells("IvSRectBaseRectificada").Value, 2)
                        mArray(46) = Math.Round(mDr3.Cells("IvSRectQuotaRectificada").Value, 2)
                        mArray(47) = Math.Round(mDr3.Cells("IvSRectQuotaRecarRectificada").Value, 2)


                        mArray(49) = mDr3.Cells("IvSDescripcióOperació").Value
                        ' X when the supplier's fiscal data has DAN_IvSFactSimplArt7_2i7_3 set,
                        ' otherwise empty.
                        mArray(50) = IIf(mEmpDadesFiscals.DAN_IvSFactSimplArt7_2i7_3, "X", "")

                        ' This row's key becomes the comparison key for the next row.
                        mdFAntFEx = mDocData
                        mlFAntIdCap = mlIdCap
                        msFAntNif = msNif
                        msFAntDoc = msDoc
                    End If
                End If
            Next
            ' Writes the last buffered invoice; the counter stays at 8 when no row was selected,
            ' so no empty data line is added.
            If mLineasDiario > 8 Then
                mLin = zLiniaCompleta(mArray)
                PrintLine(mFichero, mLin)
            End If

            mCn.Close()
            mCn.Dispose()
            ' mFichero is set to 0 after closing so the Finally block does not close it a second
            ' time.
            FileClose(mFichero)
            mFichero = 0

            lblProcésEnCurs.Text = "-"
            lblProcésEnCurs.Refresh()

            Me.Cursor = Cursors.Default

            ' Hacemos visible a Excel y mostramos los datos guardados en el libro
            Dim MsgExcel As String = Trad("Voleu visualitzar el document excel creat ?{ES}Desea visualizar el documento excel creado ?", "", False)
            ' ObrirAmbElSistema is called only if the user agrees.
            If MsgBox(MsgExcel, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then ObrirAmbElSistema(mFicheroCsv)

            ' Kept for btnSii_Click and set only once the file is complete, so a failed export
            ' leaves the previous path.
            mExcelCami = mFicheroCsv

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs on success and on failure; after an error it releases the connection and closes
            ' the partly written file.
            If mCn IsNot Nothing Then mCn.Dispose()
            If mFichero <> 0 Then FileClose(mFichero)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the same 50-column layout as zGenerarCSV directly in a new Excel workbook through
    ''' interop, formats it and saves it as an Excel 97-2003 .xls. Each invoice is written straight
    ''' into its sheet row, so later lines of the same invoice overwrite the totals in that row
    ''' instead of being buffered.
    ''' </summary>
    Private Sub zGenerarXLS()
        Dim mNomFitxer As String = ""
        Dim mNow As Date

        ' Preparamos un libro de trabajo
        Dim mExcelApp As New Microsoft.Office.Interop.Excel.Application
        ' Excel is started before the dialog, so every exit path closes the workbook and quits:
        ' Cancel, success and the error handler.
        Dim mExcelLibro As Microsoft.Office.Interop.Excel.Workbook = mExcelApp.Workbooks.Add
        Dim mExcelHoja As New Microsoft.Office.Interop.Excel.Worksheet

        ' Indicamos que trabajaremos con la única hoja que tiene el libro que creamos
        mExcelHoja = mExcelLibro.Sheets(1)
        ' Declared outside the Try so the Finally block can dispose it.
        Dim mConnection As OleDb.OleDbConnection = Nothing

        Try
            mNow = Now
            Dim mSaveFileDialog As SaveFileDialog = SaveFileDialog1

            If UCase(pbComLinArgProcés) = UCase("XlsSiiSup") Then
                mSaveFileDialog.FileName = pbComLinArgOpció3
            Else
                mSaveFileDialog.FileName = "GwSii-" & Trad("Rebudes{ES}Recibidas", "", False) & Trim(Format(mNow, "yyyyMMdd_hhmmss")) & ".xls"
            End If


            mSaveFileDialog.DefaultExt = ".xls"
            mSaveFileDialog.Filter = "Excel Files(*.xls)|*.xls|All files (*.*)|*.*"
            mSaveFileDialog.FilterIndex = 1
            ' The dialog does not ask before an existing file is chosen.
            mSaveFileDialog.OverwritePrompt = False
            If mSaveFileDialog.ShowDialog() = DialogResult.OK Then
                mNomFitxer = mSaveFileDialog.FileName
            Else
                ' Cancel closes the empty workbook without saving and quits Excel before leaving.
                mExcelLibro.Close(False)
                mExcelApp.Quit()
                Exit Sub
            End If
            mSaveFileDialog = Nothing

            Dim mLineasDiario As Integer = 1

            Dim mAfectados As Integer = 0

            Dim mIvaSup As New clsGwIvaSup

            Dim mNumColumna As Integer = 1

            ' Separator columns, shaded grey on every data row after the loop; they match the _
            ' positions in the headings.
            Dim mArrayNoInici() As Integer = {17, 21, 22, 23, 27, 28, 29, 33, 34, 35, 39, 40, 41, 48}
            Dim mNumColumnatmp As Integer

            ' Sets a 9-point font for the whole sheet before any content is written.
            With mExcelHoja.Cells.EntireColumn.Font
                .Size = 9

            End With

            ' Rows 1 to 5 hold the title block: date, R and A0 flags, title, period, titular NIF
            ' and name, and in row 5 the invoice count written after the loop.
            mExcelHoja.Cells(1, 1) = mNow.Date

            mExcelHoja.Cells(1, 2) = "R"
            mExcelHoja.Cells(1, 3) = "A0"

            mExcelHoja.Cells(1, 5) = "Enviament"
            mExcelHoja.Cells(1, 11) = Trad("ALTA DE FACTURES REBUDES{ES}ALTA DE FACTURAS RECIBIDAS", "", False)

            mExcelHoja.Cells(1, 1).EntireRow.Font.Bold = True
            mExcelHoja.Cells(1, 1).EntireRow.HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

            mExcelHoja.Cells(2, 1) = Format(mNow, "HH:mm:ss")
            mExcelHoja.Cells(2, 5) = IIf(LaActual.SIITipusEnviament_MT = "T", "Trimestral", "Mensual")

            mExcelHoja.Cells(2, 1).EntireRow.HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

            mExcelHoja.Cells(3, 10) = "NIF"
            mExcelHoja.Cells(3, 11) = Trad(3020.111, "Nom / Raó Social", False)
            mExcelHoja.Cells(4, 7) = "Titular:"
            mExcelHoja.Cells(4, 10) = LaActual.NIF
            mExcelHoja.Cells(4, 11) = LaActual.NomFiscal

            mExcelHoja.Cells(4, 11).Font.Bold = True

            mExcelHoja.Cells(4, 1) = Trad("n.fres{ES}n.fras", "", False)

            mExcelHoja.Range("A4", "A5").HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
            mExcelHoja.Range("A4", "A5").Font.Bold = True

            ' mNumColumna is used as a row number here: rows 7 and 8 are the two heading rows and
            ' row 6 gets the column numbers 1 to 50.
            mNumColumna = 7
            mExcelHoja.Cells(mNumColumna, 1) = Trad("Exercici{ES}Ejercicio", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 1) = " / Mes"
            mExcelHoja.Cells(mNumColumna, 2) = "Número"
            mExcelHoja.Cells(mNumColumna + 1, 2) = "reg.Iva"
            mExcelHoja.Cells(mNumColumna, 3) = "Sèrie / Número"
            mExcelHoja.Cells(mNumColumna + 1, 3) = "de la factura"
            mExcelHoja.Cells(mNumColumna, 4) = Trad("Data reg.{ES}Fecha reg.", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 4) = Trad("Comptable{ES}Contable", "", False)
            mExcelHoja.Cells(mNumColumna, 5) = Trad("Data{ES}Fecha", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 5) = Trad("Expedició{ES}Expedición", "", False)
            mExcelHoja.Cells(mNumColumna, 6) = Trad("Data{ES}Fecha", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 6) = Trad("Assentament{ES}Asiento", "", False)

            mExcelHoja.Cells(mNumColumna, 7) = "NIF"
            mExcelHoja.Cells(mNumColumna, 8) = "País"
            mExcelHoja.Cells(mNumColumna, 9) = "Tip."
            mExcelHoja.Cells(mNumColumna + 1, 9) = "Id."
            mExcelHoja.Cells(mNumColumna, 10) = Trad("Altres{ES}Otros", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 10) = "Identific."
            mExcelHoja.Cells(mNumColumna, 11) = Trad("Nom o Raó Social{ES}Nombre o Razón social", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 11) = "del Proveïdor"

            mExcelHoja.Cells(mNumColumna, 12) = "Tip."
            mExcelHoja.Cells(mNumColumna + 1, 12) = "Fra."
            mExcelHoja.Cells(mNumColumna, 13) = Trad("Clau{ES}Clave", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 13) = "Règ.esp."
            mExcelHoja.Cells(mNumColumna, 14) = "Invers. de"
            mExcelHoja.Cells(mNumColumna + 1, 14) = Trad("subj.passiu{ES}suj. pasivo", "", False)

            mExcelHoja.Cells(mNumColumna, 15) = "Total"
            mExcelHoja.Cells(mNumColumna + 1, 15) = "Factura"
            mExcelHoja.Cells(mNumColumna, 16) = Trad("Quota{ES}Cuota", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 16) = Trad("deduïble{ES}deducible", "", False)

            mExcelHoja.Cells(mNumColumna, 17) = "_"

            mExcelHoja.Cells(mNumColumna, 18) = "Base"
            mExcelHoja.Cells(mNumColumna + 1, 18) = Trad("imposable{ES}imponible", "", False)
            mExcelHoja.Cells(mNumColumna, 19) = Trad("Tipus{ES}Tipo", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 19) = Trad("suportat{ES}soportado", "", False)
            mExcelHoja.Cells(mNumColumna, 20) = Trad("Quota{ES}Cuota", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 20) = Trad("suportada{ES}soportada", "", False)

            mExcelHoja.Cells(mNumColumna, 21) = "_"
            mExcelHoja.Cells(mNumColumna, 22) = "_"
            mExcelHoja.Cells(mNumColumna, 23) = "_"

            mExcelHoja.Cells(mNumColumna, 24) = "Base"
            mExcelHoja.Cells(mNumColumna + 1, 24) = Trad("imposable{ES}imponible", "", False)
            mExcelHoja.Cells(mNumColumna, 25) = Trad("Tipus{ES}Tipo", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 25) = Trad("suportat{ES}soportado", "", False)
            mExcelHoja.Cells(mNumColumna, 26) = Trad("Quota{ES}Cuota", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 26) = Trad("suportada{ES}soportada", "", False)

            mExcelHoja.Cells(mNumColumna, 27) = "_"
            mExcelHoja.Cells(mNumColumna, 28) = "_"
            mExcelHoja.Cells(mNumColumna, 29) = "_"

            mExcelHoja.Cells(mNumColumna, 30) = "Base"
            mExcelHoja.Cells(mNumColumna + 1, 30) = Trad("imposable{ES}imponible", "", False)
            mExcelHoja.Cells(mNumColumna, 31) = Trad("Tipus{ES}Tipo", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 31) = Trad("suportat{ES}soportado", "", False)
            mExcelHoja.Cells(mNumColumna, 32) = Trad("Quota{ES}Cuota", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 32) = Trad("suportada{ES}soportada", "", False)

            mExcelHoja.Cells(mNumColumna, 33) = "_"
            mExcelHoja.Cells(mNumColumna, 34) = "_"
            mExcelHoja.Cells(mNumColumna, 35) = "_"

            mExcelHoja.Cells(mNumColumna, 36) = "Base"
            mExcelHoja.Cells(mNumColumna + 1, 36) = Trad("imposable{ES}imponible", "", False)
            mExcelHoja.Cells(mNumColumna, 37) = Trad("Tipus{ES}Tipo", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 37) = Trad("suportat{ES}soportado", "", False)
            mExcelHoja.Cells(mNumColumna, 38) = Trad("Quota{ES}Cuota", "", False)
            mExcelHoja.Cells(mNumColumna + 1, 38) = Trad("suportada{ES}soportada", "", False)

            mExcelHoja.Cells(mNumColumna, 39) = "_"
            mExcelHoja.Cells(mNumColumna, 40) = "_"
            mExcelHoja.Cells(mNumColumna, 41) = "_"

            mExcelHoja.Cells(mNumColumna, 42) = "Fac.Rect."
            mExcelHoja.Cells(mNumColumna + 1, 42) = Trad("Tipus{ES}Tipo", "", False)

            mExcelHoja.Cells(mNumColumna, 43) = "Fac.Rect."
            mExcelHoja.Cells(mNumColumna + 1, 43) = "Sèrie/Número"

            mExcelHoja.Cells(mNumColumna, 44) = "Fac.Rect."
            mExcelHoja.Cells(mNumColumna + 1, 44) = Trad("Data exped.{ES}Fecha exped.", "", False)

            mExcelHoja.Cells(mNumColumna, 45) = "Fac.Rect."
            mExcelHoja.Cells(mNumColumna + 1, 45) = "Base"

            mExcelHoja.Cells(mNumColumna, 46) = "Fac.Rect."
            mExcelHoja.Cells(mNumColumna + 1, 46) = Trad("Quota{ES}Cuota", "", False)

            mExcelHoja.Cells(mNumColumna, 47) = "Fac.Rect."
            mExcelHoja.Cells(mNumColumna + 1, 47) = "Qu.Rec.Eq."

            mExcelHoja.Cells(mNumColumna, 48) = "_"

            mExcelHoja.Cells(mNumColumna, 49) = Trad(1620.021, "Descripció de l'operació ", False).PadRight(50, "_")
            mExcelHoja.Cells(mNumColumna, 50) = "Fact.Simpl."
            mExcelHoja.Cells(mNumColumna + 1, 50) = "art.7.2 i 7.3"

            For mNumColumnatmp = 1 To 50
                mExcelHoja.Cells(6, mNumColumnatmp) = mNumColumnatmp
            Next

            ' A to AX covers the 50 columns, 26 single letters plus AA to AX; AW is column 49, the
            ' description, aligned left.
            mExcelHoja.Range("A6", "AX6").Font.Size = 8
            mExcelHoja.Range("A6", "AX8").Interior.ColorIndex = XLColor.LightLavender
            mExcelHoja.Range("A6", "AX8").HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

            mExcelHoja.Range("AW6", "AW8").HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft
            mExcelHoja.Range("A1", "AX8").Font.Name = "Arial"

            Dim mFecha As Date

            ' Data rows start at 9 because the counter is incremented before each new invoice is
            ' written.
            mNumColumna = 8

            ' The previous-invoice key starts empty so the first selected row always opens a new
            ' sheet row.
            mFecha = pbDataBuida
            Dim mDocData As Date
            Dim mDocCompta As Date
            Dim mDataAssentament As Date


            Dim mIdCap As Long = 0
            Dim mIdAntCap As Long = 0

            Dim mNifAnt As String = ""
            Dim mNif As String = ""

            Dim mDocNum As String = ""
            Dim mDocAntNum As String = ""

            Dim mFactBaseANT As Double = 0
            Dim mFactQuotaDeducANT As Double = 0

            Dim mFactBase_imposable As Double = 0

            Dim mFactImp As Double = 0
            Dim mFactQuotaDeduc As Double = 0


            Dim singlePercent As Single

            Dim sTipoId As String = ""

            Dim iNumReg As Integer = 0
            Dim msNumReg As String = ""

            Dim mEmpDadesFiscals As New clsGwDadesFiscals

            mConnection = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConnection.Open()

            ' Only selected rows are exported, in grid display order; consecutive rows with the
            ' same expedition date, journal header, document and NIF become one sheet row.
            For Each mDr3 As DataGridViewRow In dgv1.Rows
                Me.Cursor = Cursors.WaitCursor
                If mDr3.Selected Then

                    mDocData = mDr3.Cells("IvSDataExpedicióFactura").Value
                    mDocCompta = mDr3.Cells("IvSDataRegistreComptable").Value
                    mDataAssentament = mDr3.Cells("AscData").Value

                    mIdCap = mDr3.Cells("AscIdCap").Value
                    mNif = Trim(mDr3.Cells("IvSNif").Value)
                    mEmpDadesFiscals.Carregar(LaActual, mNif, mConnection)

                    mDocNum = Trim(mDr3.Cells("IvSDocument").Value)

                    lblProcésEnCurs.Text = mNif & "   Fra: " & mDocNum
                    lblProcésEnCurs.Refresh()

                    ' mFactImp holds the base, mFactBase_imposable the AsdImport amount and
                    ' mFactQuotaDeduc the supported quota, each rounded to two decimals.
                    mFactImp = Math.Round(mDr3.Cells("IvSBase").Value, 2)
                    mFactBase_imposable = Math.Round(mDr3.Cells("AsdImport").Value, 2)

                    mFactQuotaDeduc = Math.Round(mDr3.Cells("IvSQuotaSuportada").Value, 2)

                    ' A zero base forces the rate to 0 instead of reading IvSPercentSuportat.
                    If mFactImp = 0 Then
                        singlePercent = 0
                    Else
                        singlePercent = Math.Round(mDr3.Cells("IvSPercentSuportat").Value, 2)
                    End If

                    sTipoId = mDr3.Cells("IvSTipusIdentificació").Value & ""

                    ' Another VAT line of the current invoice: columns 15 and 16 are rewritten
                    ' with the running totals, base plus supported quota and the AsdImport sum,
                    ' and column 2 collects the register numbers, e.g. "101, 102".
                    If mDocData = mFecha And mIdCap = mIdAntCap And mDocNum = mDocAntNum And mNif = mNifAnt Then
                        iNumReg = iNumReg + 1
                        mFactBaseANT = mFactBaseANT + mFactImp + mFactQuotaDeduc
                        mFactQuotaDeducANT = mFactQuotaDeducANT + mFactBase_imposable

                        mExcelHoja.Cells(mNumColumna, 15) = Math.Round(mFactBaseANT, 2)
                        mExcelHoja.Cells(mNumColumna, 16) = Math.Round(mFactQuotaDeducANT, 2)

                        msNumReg = msNumReg & (", " & mDr3.Cells("IvSNúmero").Value)
                        mExcelHoja.Cells(mNumColumna, 2) = msNumReg

                        Select Case iNumReg

                            Case 2
                                mExcelHoja.Cells(mNumColumna, 24) = Math.Round(mFactImp, 2)
                                mExcelHoja.Cells(mNumColumna, 25) = Math.Round(singlePercent, 2)
                                mExcelHoja.Cells(mNumColumna, 26) = Math.Round(mFactQuotaDeduc, 2)

                            Case 3
                                mExcelHoja.Cells(mNumColumna, 30) = Math.Round(mFactImp, 2)
                                mExcelHoja.Cells(mNumColumna, 31) = Math.Round(singlePercent, 2)
                                mExcelHoja.Cells(mNumColumna, 32) = Math.Round(mFactQuotaDeduc, 2)
                            Case Else
                                mExcelHoja.Cells(mNumColumna, 36) = Math.Round(mFactImp, 2)
                                mExcelHoja.Cells(mNumColumna, 37) = Math.Round(singlePercent, 2)
                                mExcelHoja.Cells(mNumColumna, 38) = Math.Round(mFactQuotaDeduc, 2)
                        End Select

                    Else
                        ' New invoice: moves to the next sheet row and fills every column from
                        ' this first VAT line.
                        mNumColumna = mNumColumna + 1

                        mExcelHoja.Cells(mNumColumna, 1) = Format(mDataAssentament, "yyyy/MM")
                        mExcelHoja.Cells(mNumColumna, 1).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

                        msNumReg = mDr3.Cells("IvSNúmero").Value
                        mExcelHoja.Cells(mNumColumna, 2) = msNumReg
                        mExcelHoja.Cells(mNumColumna, 2).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                        ' The apostrophe makes Excel store the value as text, keeping leading
                        ' zeros and stopping numbers or dates from being converted.
                        mExcelHoja.Cells(mNumColumna, 3) = "'" & mDocNum
                        mExcelHoja.Cells(mNumColumna, 4) = mDocCompta
                        mExcelHoja.Cells(mNumColumna, 5) = mDocData
                        mExcelHoja.Cells(mNumColumna, 6) = mDr3.Cells("AscData").Value

                        ' As in the CSV export, the NIF goes in column 7 when the type is blank
                        ' and in column 10 otherwise.
                        mExcelHoja.Cells(mNumColumna, 7) = IIf(sTipoId = "", "'" & mDr3.Cells("IvSNif").Value, "")

                        mExcelHoja.Cells(mNumColumna, 8) = mDr3.Cells("IvSPaís").Value
                        mExcelHoja.Cells(mNumColumna, 8).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                        mExcelHoja.Cells(mNumColumna, 9) = IIf(IsNumeric(sTipoId), "'" & sTipoId, sTipoId)

                        mExcelHoja.Cells(mNumColumna, 9).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter


                        mExcelHoja.Cells(mNumColumna, 10) = IIf(sTipoId = "", "", "'" & mDr3.Cells("IvSNif").Value)

                        mExcelHoja.Cells(mNumColumna, 11) = mDr3.Cells("IvSNom").Value
                        mExcelHoja.Cells(mNumColumna, 12) = mDr3.Cells("IvSTipusFactura").Value

                        mExcelHoja.Cells(mNumColumna, 13) = "'" & mDr3.Cells("IvSClauRègimEspecial").Value

                        ' Reverse charge is marked X only when the flag is True.
                        If mDr3.Cells("IvSInversióSubjectePassiu").Value = True Then mExcelHoja.Cells(mNumColumna, 14) = "X" Else mExcelHoja.Cells(mNumColumna, 14) = ""

                        For mNumColumnatmp = 12 To 14
                            mExcelHoja.Cells(mNumColumna, mNumColumnatmp).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                        Next

                        iNumReg = 1

                        mFactBaseANT = mFactImp + mFactQuotaDeduc
                        mFactQuotaDeducANT = mFactBase_imposable

                        mExcelHoja.Cells(mNumColumna, 15) = Math.Round(mFactBaseANT, 2)
                        mExcelHoja.Cells(mNumColumna, 16) = Math.Round(mFactQuotaDeducANT, 2)

                        mExcelHoja.Cells(mNumColumna, 18) = Math.Round(mFactImp, 2)
                        mExcelHoja.Cells(mNumColumna, 19) = Math.Round(singlePercent, 2)
                        mExcelHoja.Cells(mNumColumna, 20) = Math.Round(mFactQuotaDeduc, 2)

                        mExcelHoja.Cells(mNumColumna, 42) = mDr3.Cells("IvSRectTipus").Value
                        mExcelHoja.Cells(mNumColumna, 42).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                        mExcelHoja.Cells(mNumColumna, 43) = "'" & mDr3.Cells("IvSRectNumSerieFactura").Value
                        mExcelHoja.Cells(mNumColumna, 44) = mDr3.Cells("IvSRectDataExpedFactura").Value
                        mExcelHoja.Cells(mNumColumna, 45) = Math.Round(mDr3.Cells("IvSRectBaseRectificada").Value, 2)
                        mExcelHoja.Cells(mNumColumna, 46) = Math.Round(mDr3.Cells("IvSRectQuotaRectificada").Value, 2)
                        mExcelHoja.Cells(mNumColumna, 47) = Math.Round(mDr3.Cells("IvSRectQuotaRecarRectificada").Value, 2)

                        mExcelHoja.Cells(mNumColumna, 49) = mDr3.Cells("IvSDescripcióOperació").Value
                        mExcelHoja.Cells(mNumColumna, 50) = IIf(mEmpDadesFiscals.DAN_IvSFactSimplArt7_2i7_3, "X", "")
                        mExcelHoja.Cells(mNumColumna, 50).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

                        mFecha = mDocData
                        mIdAntCap = mIdCap
                        mNifAnt = mNif
                        mDocAntNum = mDocNum

                        ' The number format shows two decimals with thousands separators,
                        ' negatives in red and zero as a dash; it is set only when the row is
                        ' created, on columns 15-40 and 45-47.
                        For mNumColumnatmp = 15 To 40
                            mExcelHoja.Cells(mNumColumna, mNumColumnatmp).NumberFormat = "#,##0.00;[Red]-#,##0.00;-"
                        Next

                        For mNumColumnatmp = 45 To 47
                            mExcelHoja.Cells(mNumColumna, mNumColumnatmp).NumberFormat = "#,##0.00;[Red]-#,##0.00;-"
                        Next

                        mExcelHoja.Cells(mNumColumna, 1).EntireRow.VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlTop

                        mExcelHoja.Cells(mNumColumna, 1).Entirerow.Font.Name = "Arial"

                    End If
                End If
            Next
            ' Data row count is the last row used minus the 8 header rows, e.g. data ending at row
            ' 12 gives 4 invoices.
            mExcelHoja.Cells(5, 1) = mNumColumna - 8

            ' Walks back from the last data row to row 9 shading the separator columns grey; with
            ' no data the counter stays 8 and nothing is shaded.
            While mNumColumna > 8
                For Each mDcol In mArrayNoInici
                    mExcelHoja.Cells(mNumColumna, mDcol).Interior.ColorIndex = XLColor.Gray25
                Next
                mNumColumna = mNumColumna - 1
            End While
            ' Autofit runs once after all data is in, so widths fit the longest values.
            mExcelHoja.Cells.EntireColumn.AutoFit()

            lblProcésEnCurs.Text = "-"
            lblProcésEnCurs.Refresh()

            Me.Cursor = Cursors.Default

            mExcelHoja = Nothing

            ' xlExcel8 is the Excel 97-2003 format, matching the .xls extension; the workbook is
            ' then closed and Excel quit so no process is left running.
            mExcelLibro.SaveAs(mNomFitxer, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
            mExcelLibro.Close()
            mExcelLibro = Nothing
            mExcelApp.Quit()
            mExcelApp = Nothing

            ' Hacemos visible a Excel y mostramos los datos guardados en el libro
            Dim MsgExcel As String = Trad("Voleu visualitzar el document excel creat ?{ES}Desea visualizar el documento excel creado ?", "", False)
            If MsgBox(MsgExcel, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then ObrirAmbElSistema(mNomFitxer)

            ' Kept for btnSii_Click and set only after a successful save.
            mExcelCami = mNomFitxer
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            ' After an error the workbook is closed and Excel quit so the hidden instance does not
            ' remain.
            If mExcelLibro IsNot Nothing Then mExcelLibro.Close()
            If mExcelApp IsNot Nothing Then mExcelApp.Quit()
        Finally
            If mConnection IsNot Nothing Then mConnection.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Sets elements 1 to the upper bound to an empty string, leaving index 0 alone; arrays are
    ''' reference types, so the caller's mArray is cleared in place even though it is passed ByVal.
    ''' </summary>
    Private Sub zBuidarArray(ByVal xArray() As Object)
        Try
            Dim mn As Integer
            mn = UBound(xArray)
            For mi2 As Integer = 1 To mn
                xArray(mi2) = ""
            Next
        Catch ex As Exception
            MsgBox("zBuidarArray() " & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Joins elements 1 to the upper bound, each followed by a semicolon, so a 50-slot buffer gives
    ''' 50 fields and a trailing semicolon; empty slots give ";;". Nothing or DBNull elements become
    ''' empty fields, the same behaviour the form relies on with &amp; "".
    ''' </summary>
    Private Function zLiniaCompleta(ByVal xArray() As Object) As String
        zLiniaCompleta = ""
        Try

            Dim mn As Integer
            mn = UBound(xArray)
            For mi2 As Integer = 1 To mn
                zLiniaCompleta = zLiniaCompleta + (xArray(mi2) & ";")
            Next
        Catch ex As Exception
            MsgBox("zBuidarArray() " & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
End Class
