Imports System.Data.OleDb
Imports ValteRen.modFuncions
Imports System.IO


''' <summary>
''' A form that lets the user pick another accounting database file (.mdb), lists its receivable
''' due-date rows in a grid, and copies the selected rows into the current accounting's VencimCobr
''' table. The browse button loads the file through LaComparada. zOmplirGrid fills mGridTable from
''' it and binds it to dgv1 through BS_DGV. zConfiguraGrid must run after that, because it addresses
''' grid columns by names that exist only once the data is bound. The import button works on a
''' separate connection to LaActual: it counts selected rows already present there, asks whether to
''' exclude them, and inserts the rest. mGridConn stays open while the form is open and is closed in
''' FormClosing.
''' </summary>
Public Class frmVencimCobrImportar

    Private mGridSelect As String
    ''' <summary>
    ''' Adapter replaced on each zOmplirGrid call; it fills mGridTable from mGridConn.
    ''' </summary>
    Private mGridAdapt As New OleDbDataAdapter
    ''' <summary>
    ''' Rows read from the chosen file; BS_DGV exposes them to the grid. It is Nothing until a file
    ''' has loaded successfully.
    ''' </summary>
    Private mGridTable As DataTable

    ''' <summary>
    ''' Connection to the chosen file. It is deliberately left open after filling and is closed only
    ''' in FormClosing or when zOmplirGrid replaces it.
    ''' </summary>
    Private mGridConn As New OleDb.OleDbConnection
    Private mFormLoaded As Boolean
    Private mFormClosing As Boolean


    Private mTriaId As String
    Private mDGV1_Fila As Integer
    Private mDGV1_PrimeraColumnaVisible As Integer = 0

    ''' <summary>
    ''' Copies the selected grid rows into VencimCobr of the current accounting (LaActual). It makes
    ''' two passes over dgv1.SelectedRows with the same match filter: the first only counts
    ''' duplicates for the prompt, and the second decides row by row whether to insert.
    ''' </summary>
    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        Dim ConnConsulta As OleDb.OleDbConnection = Nothing
        Try
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad("Has de seleccionar algun efecte{ES}Tienes que seleccionar algún efecto", "", False))
                Exit Sub
            End If

            Dim xGridSelect As String
            Dim AdapteTmp As New OleDbDataAdapter
            Dim TaulaTmp As DataTable


            '-------

            xGridSelect = "Select * from VencimCobr"


            ' A separate connection to the current accounting; mGridConn points at the other file
            ' and cannot be used for the inserts.
            ConnConsulta = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            ConnConsulta.Open()
            AdapteTmp = New OleDbDataAdapter(xGridSelect, ConnConsulta)
            TaulaTmp = New DataTable
            ' The whole destination table is loaded once, so each duplicate check is an in-memory
            ' DataTable.Select rather than a query per row.
            AdapteTmp.Fill(TaulaTmp)


            '--------------------------------------------
            ' Control que no estiguin ja traspassades
            '--------------------------------------------

            Dim xWhere As String
            Dim xMissatge As String

            Dim RowSel As DataRow()
            Dim xSelected As Long
            Dim xResp As Boolean
            Dim xRepetits As Long
            xRepetits = 0
            xResp = False
            xWhere = "" : xMissatge = ""
            ' Starts as the number of selected rows and is later reduced by the duplicates the
            ' user chooses to exclude.
            xSelected = dgv1.SelectedRows.Count

            For Each dr As DataGridViewRow In dgv1.SelectedRows

                xWhere = ""
                ' The filter uses DataTable expression syntax. Dates become culture-independent
                ' #MM/dd/yyyy# literals, single quotes in text are doubled, and a decimal comma
                ' becomes a dot, so an amount 1234,5 is written as 1234.5. A null text cell is
                ' compared with '' and a null amount with 0. VenCobSituació, VenCobDataSituació
                ' and VenCobFormaPaga are not part of the match, so rows that differ only in those
                ' columns count as the same.
                xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobData").Value), " VenCobData Is Null ", " VenCobData = #" & Format(dr.Cells("VenCobData").Value, "MM/dd/yyyy") & "#")
                xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobVenciment").Value), " And VenCobVenciment Is Null", " And VenCobVenciment = #" & Format(dr.Cells("VenCobVenciment").Value, "MM/dd/yyyy") & "#")
                xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobClient").Value), " And VenCobClient = '' ", " And VenCobClient  = '" & Replace(dr.Cells("VenCobClient").Value & "", "'", "''") & "'")
                xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobBanc").Value), " And VenCobBanc = '' ", " And VenCobBanc = '" & Replace(dr.Cells("VenCobBanc").Value & "", "'", "''") & "'")
                xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobImport").Value), " And VenCobImport = 0 ", " And VenCobImport = " & Replace(dr.Cells("VenCobImport").Value & "", ",", "."))
                xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobDivisa").Value), " And VenCobDivisa = '' ", " And VenCobDivisa  = '" & Replace(dr.Cells("VenCobDivisa").Value & "", "'", "''") & "'")
                xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobImportDivisa").Value), " And VenCobImportDivisa = 0", " And VenCobImportDivisa = " & Replace(dr.Cells("VenCobImportDivisa").Value & "", ",", "."))

                xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobControl").Value), " And VenCobControl = '' ", " And VenCobControl = '" & Replace(dr.Cells("VenCobControl").Value & "", "'", "''") & "'")
                xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobObservacions").Value), " And VenCobObservacions = '' ", " And VenCobObservacions = '" & Replace(dr.Cells("VenCobObservacions").Value & "", "'", "''") & "'")
                RowSel = TaulaTmp.Select(xWhere)
                ' Counts grid rows that have at least one match, not the number of matching rows,
                ' so xRepetits never exceeds xSelected.
                If RowSel.Count > 0 Then
                    xRepetits += 1
                End If

            Next

            '------------ Si hi ha repetits pregunto si els vull excloure

            If xRepetits > 0 Then
                ' The translated texts carry a "#" placeholder that Replace fills with the count.
                ' Example: 10 selected and 3 found; answering Yes sets xSelected to 7, and the
                ' next prompt asks about 7 rows.
                xMissatge = GwMissatges.Tradueix(111, "ATENCIÓ !!", False) & fCR(2)
                xMissatge = xMissatge & GwMissatges.Tradueix(2060.103, "# venciments sembla que ja existeixen a la comptabilitat actual", False) & fCR(2)
                xMissatge = Replace(xMissatge, "#", xRepetits)
                xMissatge = xMissatge & GwMissatges.Tradueix(2060.104, "Els voleu excloure de la importació ?", False)
                If MsgBox(xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    xResp = True
                    xSelected = xSelected - xRepetits
                End If
            End If


            'Preguntem abans d'iniciar la migració

            If xSelected > 0 Then
                ' If every selected row is a duplicate and the user excludes them, xSelected is 0.
                ' No prompt appears, nothing is inserted, and the form still closes.
                xMissatge = GwMissatges.Tradueix(2060.102, "Voleu anexionar aquests # venciments a la comptabilitat actual ?", False)
                xMissatge = Replace(xMissatge, "#", xSelected)
                If MsgBox(xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    Dim xInserir As Boolean
                    xInserir = False
                    Dim xComanda As OleDbCommand = New OleDbCommand()
                    ' From here xSelected is reused as the number of rows actually inserted,
                    ' summed from ExecuteNonQuery.
                    xSelected = 0


                    For Each dr As DataGridViewRow In dgv1.SelectedRows
                        ' The duplicate test is repeated only when the user chose exclusion. It
                        ' checks against TaulaTmp as read before this loop, and rows inserted
                        ' during the loop are not added to it.
                        If xResp Then
                            xWhere = ""
                            xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobData").Value), " VenCobData Is Null ", " VenCobData = #" & Format(dr.Cells("VenCobData").Value, "MM/dd/yyyy") & "#")
                            xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobVenciment").Value), " And VenCobVenciment Is Null", " And VenCobVenciment = #" & Format(dr.Cells("VenCobVenciment").Value, "MM/dd/yyyy") & "#")
                            xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobClient").Value), " And VenCobClient = '' ", " And VenCobClient  = '" & Replace(dr.Cells("VenCobClient").Value & "", "'", "''") & "'")
                            xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobBanc").Value), " And VenCobBanc = '' ", " And VenCobBanc = '" & Replace(dr.Cells("VenCobBanc").Value & "", "'", "''") & "'")
                            xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobImport").Value), " And VenCobImport = 0 ", " And VenCobImport = " & Replace(dr.Cells("VenCobImport").Value & "", ",", "."))
                            xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobDivisa").Value), " And VenCobDivisa = '' ", " And VenCobDivisa  = '" & Replace(dr.Cells("VenCobDivisa").Value & "", "'", "''") & "'")
                            xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobImportDivisa").Value), " And VenCobImportDivisa = 0", " And VenCobImportDivisa = " & Replace(dr.Cells("VenCobImportDivisa").Value & "", ",", "."))

                            xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobControl").Value), " And VenCobControl = '' ", " And VenCobControl = '" & Replace(dr.Cells("VenCobControl").Value & "", "'", "''") & "'")
                            xWhere = xWhere + IIf(IsDBNull(dr.Cells("VenCobObservacions").Value), " And VenCobObservacions = '' ", " And VenCobObservacions = '" & Replace(dr.Cells("VenCobObservacions").Value & "", "'", "''") & "'")
                            Dim dRow As DataRow() = TaulaTmp.Select(xWhere)
                            xInserir = (dRow.Count = 0)
                        Else
                            xInserir = True
                        End If

                        If xInserir Then

                            ' xWhere is reused to hold the INSERT text. VenCobId is not in the
                            ' column list, so the source id is not carried over. VenCobAsdIdDet is
                            ' written as 0 instead of the source value, which identifies AssentDet
                            ' rows of the other file.
                            xWhere = "INSERT INTO VencimCobr (VenCobData, VenCobVenciment, VenCobClient, VenCobBanc, VenCobImport, VenCobDivisa, VenCobImportDivisa, VenCobControl, VenCobSituació, VenCobDataSituació, VenCobObservacions, VenCobFormaPaga, VenCobAsdIdDet) VALUES (" &
                                       aSqlDate(dr.Cells("VenCobData").Value, True) & ", " &
                                       aSqlDate(dr.Cells("VenCobVenciment").Value, True) & ", " &
                                       aSqlString(IIf(IsDBNull(dr.Cells("VenCobClient").Value), "", dr.Cells("VenCobClient").Value), False) & ", " &
                                       aSqlString(IIf(IsDBNull(dr.Cells("VenCobBanc").Value), "", dr.Cells("VenCobBanc").Value), False) & ", " &
                                       aSqlPunt(dr.Cells("VenCobImport").Value) & ", " &
                                       aSqlString(dr.Cells("VenCobDivisa").Value, False) & ", " &
                                       aSqlPunt(dr.Cells("VenCobImportDivisa").Value) & ", " &
                                       aSqlString(IIf(IsDBNull(dr.Cells("VenCobControl").Value), "", dr.Cells("VenCobControl").Value), False) & ", " &
                                       aSqlString(IIf(IsDBNull(dr.Cells("VenCobSituació").Value), "", dr.Cells("VenCobSituació").Value), False) & ", " &
                                       aSqlDate(NullToDataBuida(dr.Cells("VenCobDataSituació").Value), True) & ", " &
                                       aSqlString(IIf(IsDBNull(dr.Cells("VenCobObservacions").Value), "", dr.Cells("VenCobObservacions").Value), False) & ", " &
                                       aSqlString(IIf(IsDBNull(dr.Cells("VenCobFormaPaga").Value), "", dr.Cells("VenCobFormaPaga").Value), False) & ", " &
                                       "0" & " )"

                            ' The adapter only holds the command; the statement runs directly on
                            ' ConnConsulta. Each insert stands alone with no transaction, so an
                            ' error mid-loop keeps the rows already inserted and jumps to Catch.
                            Dim xAdapt As New OleDbDataAdapter
                            Dim xCmd As New OleDbCommand(xWhere, ConnConsulta)
                            xAdapt.InsertCommand = xCmd
                            xSelected = xSelected + xAdapt.InsertCommand.ExecuteNonQuery

                        End If
                    Next
                    ' Reports the inserted count from the second pass, which can differ from the
                    ' number shown in the confirmation prompt.
                    MsgBox(GwMissatges.Tradueix(201, "Procés finalitzat.", False) & fCR(2) & " + " & xSelected & " reg.")
                End If
            End If

            ' Reached whether or not the user confirmed, so the form closes after any run that
            ' ends without an exception.
            ConnConsulta.Close()
            ConnConsulta.Dispose()
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " btnImportar" & modFuncions.fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            ' On error the form stays open so the user can retry; the connection is disposed
            ' because the success path was skipped.
            If ConnConsulta IsNot Nothing Then ConnConsulta.Dispose()
        End Try

    End Sub


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Restores saved size and position through the FormSetting* helpers, then translates captions.
    ''' Controls with a non-empty Tag use it as the translation key with their current text as the
    ''' fallback. Controls inside containers are reached only when the container's name starts with
    ''' "grp", and only one level deep. Members are accessed late-bound on Object.
    ''' </summary>
    Private Sub frmVencimCobrImportar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        mFormLoaded = False
        mFormClosing = False

        Try

            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 400, pbYmax)
            Me.Text = Trad(Me.Tag, Me.Text, True)
            For Each cmp As Object In Me.Controls
                If cmp.tag <> "" Then cmp.text = Trad(cmp.tag, cmp.text, False)
                If LCase(Microsoft.VisualBasic.Left(cmp.name, 3)) = "grp" Then
                    For Each ctl As Object In cmp.Controls
                        If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                    Next
                End If
            Next

            ' Set only when the whole load succeeded; an exception above leaves it False.
            mFormLoaded = True

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub


    ''' <summary>
    ''' Lets the user choose the source .mdb, then reloads and reformats the grid. The dialog starts
    ''' from the path typed in txtAddicional, or from LaActual.Camí when that is blank.
    ''' </summary>
    Private Sub btnExplorar_Click(sender As Object, e As EventArgs) Handles btnExplorar.Click
        Try
            With OpenFileDialog1
                .DefaultExt = "mdb"
                .FileName = IIf(Trim(txtAddicional.Text) = "", LaActual.Camí, Trim(txtAddicional.Text))

                ' The initial folder is used only when no starting file name is available.
                If .FileName = "" Then .InitialDirectory = LaActual.CarpetaUbicació
                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1
                If .ShowDialog = DialogResult.OK Then
                    Me.txtAddicional.Text = .FileName
                    ' Order matters: zConfiguraGrid needs the columns created by binding in
                    ' zOmplirGrid. If no data was loaded, the column lookups there throw, and the
                    ' Catch below reports it.
                    zOmplirGrid()
                    zConfiguraGrid()
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " btnExplorar" & modFuncions.fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Private Sub dgv1_SelectionChanged(sender As Object, e As EventArgs) Handles dgv1.SelectionChanged

        ' Keeps the selection counter current; it is the same count btnImportar starts from.
        Me.lblSelQuants.Text = dgv1.SelectedRows.Count

    End Sub


    ''' <summary>
    ''' Saves the form geometry for the next Load and closes the grid connection that zOmplirGrid
    ''' left open.
    ''' </summary>
    Private Sub frmVencimCobrImportar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            mFormClosing = True
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            If mGridConn.State = ConnectionState.Open Then
                mGridConn.Close()
                mGridConn.Dispose()
            End If


        Catch ex As Exception

            MsgBox(Me.Name & "_FormClosing" & modFuncions.fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' All bound columns are hidden first, then a chosen set is shown. xN assigns consecutive
    ''' DisplayIndex values, so the blocks' order here is the on-screen order. To add a column,
    ''' insert a block where it should appear. The names include the query's joined columns
    ''' (ComDescripció, ComNif, xNúmAss), so this only fits a grid bound by zOmplirGrid.
    ''' </summary>
    Private Sub zConfiguraGrid() ' cridem una vegada just quan carreguem les dades

        With dgv1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersWidth = 25

            .EnableHeadersVisualStyles = False 'Canviar estil capçalera
            .ColumnHeadersVisible = True
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim xN As Integer = 0

        ' Ocultem totes les columnes
        For Each Col As DataGridViewColumn In dgv1.Columns
            Col.Visible = False
        Next

        With dgv1.Columns("VenCobId")
            .Width = 50
            .HeaderText = Trad(7, "Número", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobVenciment")
            .Width = 68
            .HeaderText = Trad(80, "Venciment", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobClient")
            .Width = 63
            .HeaderText = Trad(9, "Compte", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

        With dgv1.Columns("ComDescripció")
            .Width = 175
            .HeaderText = Trad(29, "Nom", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

        With dgv1.Columns("ComNif")
            .Width = 70
            .HeaderText = Trad(121, "Nif", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobImport") ' sense divisa
            .Width = 70
            .HeaderText = Trad(11, "Import", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Always two decimals with thousands separators, for example 1234.5 shows as 1,234.50.
            .DefaultCellStyle.Format = "#,0.00"
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobControl")
            .Width = 80
            .HeaderText = Trad(120, "Factura", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With


        With dgv1.Columns("VenCobData")
            .Width = 68
            .HeaderText = Trad(8, "Data", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobBanc")
            .Width = 38
            .HeaderText = Trad(81, "Banc", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

        With dgv1.Columns("xNúmAss")
            .Width = 45
            .HeaderText = Trad(18.001, "Assent.", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobImportDivisa")
            .Width = 70
            .HeaderText = Trad(16, "Import Div.", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,#.##"
            ' The foreign-currency columns are shown only when LaActual.OpcióDivisa is set, but
            ' they still take their DisplayIndex slot.
            .Visible = LaActual.OpcióDivisa
            .Visible = LaActual.OpcióDivisa
            .DisplayIndex = xN
            xN += 1
        End With

        With dgv1.Columns("VenCobDivisa")
            .Width = 35
            .HeaderText = Trad(15, "Div.", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = xN
            xN += 1
            .Visible = LaActual.OpcióDivisa
        End With

        With dgv1.Columns("VenCobSituació")
            .Width = 25
            ' This header is a fixed text, not passed through Trad.
            .HeaderText = "Sit."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With


        With dgv1.Columns("VenCobDataSituació")
            .Width = 68
            ' Uses the same translation key as VenCobData, so both date columns get the same
            ' header.
            .HeaderText = Trad(8, "Data", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

        With dgv1.Columns("VenCobObservacions")
            .Width = 250
            .HeaderText = Trad(82, "Observacions", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = xN
            xN += 1
            .Visible = True
        End With

    End Sub

    Private Sub zOmplirGrid()

        Try

            Dim xIndex As String
            xIndex = "VenCobVenciment"

            Dim xGridSelect = "SELECT VencimCobr.*, Comptes.ComDescripció, Comptes.ComNif, AssentCap.AscNúmero & '.' & AssentDet.AsdLínia as xNúmAss " &
                              "FROM (AssentCap RIGHT JOIN (VencimCobr LEFT JOIN AssentDet ON VencimCobr.VenCobAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " &
                              "LEFT JOIN Comptes ON VencimCobr.VenCobClient = Comptes.ComCodi " &
                              "Order By " & xIndex

            ' If the file is missing or Carregar fails, mGridTable keeps its previous contents
            ' (Nothing on the first call), and the grid is bound to that below.
            If File.Exists(Me.txtAddicional.Text) Then
                LaComparada.Buidar()
                If LaComparada.Carregar(Me.txtAddicional.Text, True, False, True, "") Then

                    'Obrim i omplim la taula que posarem a la comptabilitat anterior
                    '----------------------------------------------------------------------

                    mGridConn.Dispose()
                    ' The previous connection is disposed just before this, so picking a new file
                    ' does not leave the earlier one open.
                    mGridConn = New OleDb.OleDbConnection(LaComparada.CadenaConnexió)
                    mGridConn.Open()
                    mGridAdapt = New OleDbDataAdapter(xGridSelect, mGridConn)
                    mGridTable = New DataTable
                    mGridAdapt.Fill(mGridTable)

                Else
                    ' Comptabilitat origen no carregada. Error
                End If
            End If

            BS_DGV.DataSource = mGridTable
            dgv1.DataSource = BS_DGV

            ' Clears any filter on the binding source so every loaded row is listed.
            BS_DGV.Filter = ""

            ' The navigator only browses; add and delete are hidden to match the read-only grid.
            With Me.BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With


        Catch ex As Exception
            MsgBox(Me.Name & " zOmplirGrid" & modFuncions.fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


End Class
