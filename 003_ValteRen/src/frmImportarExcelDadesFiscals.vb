' Imports contact data from a chosen worksheet of an Excel workbook into the fiscal data records,
' and fills in the NIF on accounting accounts that have none yet. The user picks the file, the
' sheet, the first and last row, and a column letter for each field. btnLlegir reads that range
' through Excel automation into DGV1 and looks each account code up in the Comptes table.
' DGV1_CellFormatting colours doubtful cells and sets mHiHaErrors for cells that block saving.
' btnAnexionar is shown only after a read with no blocking cell, and it writes each grid row
' through clsGwDadesFiscals and clsGwCompte using the column numbers captured by that read. The
' path, row range and column letters are saved after each read and on closing, and restored on
' loading.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Public Class frmImportarExcelDadesFiscals
    Private mClsDadesFiscals As New clsGwDadesFiscals

    Private mMsgCodColError As String
    ''' <summary>
    ''' Set to True only by DGV1_CellFormatting, for a red País or ComNif cell. btnLlegir clears it
    ''' before filling the grid and checks it afterwards to decide whether btnAnexionar is shown.
    ''' </summary>
    Private mHiHaErrors As Boolean
    ''' <summary>
    ''' Each mCol field holds the 1-based worksheet column number returned by XlsColAZtoNum, and 0
    ''' means the field is not mapped. btnLlegir sets them all and btnAnexionar reuses them, so
    ''' editing a column text box after a read changes nothing in the save until the next read.
    ''' </summary>
    Private mColNIF As Integer
    Private mColNom As Integer
    Private mColCarrer As Integer
    Private mColPoblació As Integer
    Private mColCodiPostal As Integer
    Private mColPaís As Integer
    Private mColClave As Integer
    Private mColObservacions As Integer
    Private mColComCodi As Integer
    Private mColContacte As Integer
    Private mColEmail As Integer
    Private mColTelèfon As Integer
    Private mColIBAN As Integer
    Private mColBIC As Integer
    ''' <summary>
    ''' En tancar el formulari, desar la posició i la configuració
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saving the mapping here as well as after each read keeps text-box edits that were never
        ' followed by a read.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        zDesarSettings()
    End Sub
    ''' <summary>
    ''' En carregar el formulari
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim ctrl As Object
        Dim grp As Object
        Dim ctrf As Object

        Try
            ' Each field is restored from the same ImportarDadesFiscals section and key that
            ' zDesarSettings writes. A missing key gives an empty text box.
            txtArxiutxtCamí.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "Arxiu", "")
            txtFilaPrimer.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "FilaPrimerMov", "")
            txtFilaÚltim.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "FilaÚltimMov", "")
            txtColNif.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColNif", "")
            txtColNom.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColNom", "")
            txtColCarrer.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColCarrer", "")
            txtColPoblació.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColPoblació", "")
            txtColCodiPostal.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColCodiPostal", "")
            txtColPaís.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColPaís", "")
            txtColClave.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColClave", "")
            txtColObservacions.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColObservacions", "")
            txtColComCodi.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColComCodi", "")
            txtColContacte.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColContacte", "")
            txtColEmail.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColEmail", "")
            txtColTelèfon.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColTelèfon", "")
            txtColIBAN.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColIBAN", "")
            txtColBIC.Text = GetSetting(Application.ProductName, "ImportarDadesFiscals", "ColBIC", "")

            ' Runs after the path is restored, so the sheet list matches the last used workbook.
            ' With an empty path the combo stays empty and btnLlegir then exits at once.
            zOmplirComboFulls()

            ' Geometry is read back under Me.Name, the same key FormSettingsDesar writes on
            ' closing.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 770, 770, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 520, 400, pbYmax)

            ' Trad is applied to every control that has a Tag, but the walk reaches only top-level
            ' controls and two levels into containers whose name starts with grp, in any case.
            ' Controls nested in other containers keep their designer text.
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each ctrl In Me.Controls
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text, False)
                If LCase(Microsoft.VisualBasic.Left(ctrl.name, 3)) = "grp" Then
                    For Each grp In ctrl.Controls
                        If grp.tag <> "" Then grp.text = Trad(grp.tag, grp.text, False)
                        If LCase(Microsoft.VisualBasic.Left(grp.name, 3)) = "grp" Then
                            For Each ctrf In grp.Controls
                                If ctrf.tag <> "" Then ctrf.text = Trad(ctrf.tag, ctrf.text, False)
                            Next
                        End If
                    Next
                End If
            Next
            ' The save button stays hidden until btnLlegir finishes a read with no red cell.
            btnAnexionar.Visible = False
            zConfigurarDGV1()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Clic botó triar arxiu excel
    ''' </summary>
    Private Sub btnTriaArxiu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTriaArxiu.Click
        Dim clsOpenFD As OpenFileDialog

        Try
            clsOpenFD = OpenFileDialog1

            'Valors per defecte
            clsOpenFD.FileName = txtArxiutxtCamí.Text
            clsOpenFD.DefaultExt = "xls"
            ' If the previous file still exists, the dialog opens in its folder; otherwise it
            ' starts in LaActual.CarpetaUbicació.
            If File.Exists(clsOpenFD.FileName) Then
                clsOpenFD.InitialDirectory = Path.GetDirectoryName(clsOpenFD.FileName)
            Else
                clsOpenFD.InitialDirectory = LaActual.CarpetaUbicació
            End If
            clsOpenFD.Filter = "Excel Files(*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
            clsOpenFD.FilterIndex = 1

            'Quan retorna OK
            If clsOpenFD.ShowDialog() = DialogResult.OK Then
                txtArxiutxtCamí.Text = clsOpenFD.FileName
                ' The sheet list must be rebuilt for the new workbook, because btnLlegir picks the
                ' sheet by the number at the start of the combo text.
                zOmplirComboFulls()
            End If
            clsOpenFD = Nothing
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Reads rows txtFilaPrimer to txtFilaÚltim of the chosen sheet into DGV1, adding one grid row
    ''' per sheet row that has a NIF, then decides whether saving is allowed. Excel and the
    ''' connection are released at the end, or in the Catch block if any step throws, including an
    ''' empty or non-numeric row box.
    ''' </summary>
    Private Sub btnLlegir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLlegir.Click
        Dim xlApp As Excel.Application = Nothing
        Dim xlBook As Excel.Workbook = Nothing
        Dim xlSheet As Excel.Worksheet
        Dim Fila As Integer
        Dim Rw As DataRow
        Dim Sql As String
        Dim cn As OleDb.OleDbConnection = Nothing
        Dim da As OleDb.OleDbDataAdapter = Nothing
        Dim dt As DataTable
        Dim c(0) As DataColumn
        Dim a(0) As DataColumn

        Dim cellNIF
        Dim CadNIF As String = ""
        Dim LongNif As Long = 0
        Dim CadNom As String = ""
        Dim CadCarrer As String = ""
        Dim CadPoblació As String = ""
        Dim CadCodiPostal As String = ""
        Dim CadPaís As String = ""
        Dim CadClave As String = ""
        Dim CadObservacions As String = ""
        Dim CadComCodi As String = ""
        Dim CadComNif As String = ""
        Dim CadComDescripció As String = ""
        Dim ComExisteix As Boolean = False
        Dim CadContacte As String = ""
        Dim CadEmail As String = ""
        Dim CadTelèfon As String = ""
        Dim CadIBAN As String = ""
        Dim CadBIC As String = ""
        ' Index of the last grid row added; it stays -1 when no row had a NIF.
        Dim Fil As Integer = -1
        Dim Tp As Double = 0

        Try

            ' An empty sheet list means no file was chosen or it could not be opened, so there is
            ' nothing to read.
            If comboFulls.Items.Count = 0 Then Exit Sub
            ' Combo items are built as number, two spaces, then the sheet name, so Val of the
            ' first two characters gives the sheet number. For example, "3  Clients" gives 3 and
            ' "12  Dades" gives 12.
            Dim laFull As Integer = Val(Microsoft.VisualBasic.Left(comboFulls.Text, 2))

            'Columnes per llegir
            'NIF  AA
            mColNIF = XlsColAZtoNum(txtColNif.Text)
            'Nom  B
            mColNom = XlsColAZtoNum(txtColNom.Text)
            'Carrer
            mColCarrer = XlsColAZtoNum(txtColCarrer.Text)
            'Població
            mColPoblació = XlsColAZtoNum(txtColPoblació.Text)
            'Codi Postal
            mColCodiPostal = XlsColAZtoNum(txtColCodiPostal.Text)
            'País
            mColPaís = XlsColAZtoNum(txtColPaís.Text)
            mColClave = XlsColAZtoNum(txtColClave.Text)
            mColObservacions = XlsColAZtoNum(txtColObservacions.Text)
            'Compte
            mColComCodi = XlsColAZtoNum(txtColComCodi.Text)
            'Contacte
            mColContacte = XlsColAZtoNum(txtColContacte.Text)
            'Email
            mColEmail = XlsColAZtoNum(txtColEmail.Text)
            'Telèfon
            mColTelèfon = XlsColAZtoNum(txtColTelèfon.Text)
            'IBAN
            mColIBAN = XlsColAZtoNum(txtColIBAN.Text)
            'BIC
            mColBIC = XlsColAZtoNum(txtColBIC.Text)
            'Mostrar només les columnes trobades
            DGV1.Columns("Nom").Visible = If(mColNom = 0, False, True)
            DGV1.Columns("Carrer").Visible = If(mColCarrer = 0, False, True)
            DGV1.Columns("Població").Visible = If(mColPoblació = 0, False, True)
            DGV1.Columns("CodiPostal").Visible = If(mColCodiPostal = 0, False, True)
            DGV1.Columns("País").Visible = If(mColPaís = 0, False, True)
            DGV1.Columns("Clave").Visible = If(mColClave = 0, False, True)
            DGV1.Columns("Observacions").Visible = If(mColObservacions = 0, False, True)
            DGV1.Columns("ComCodi").Visible = If(mColComCodi = 0, False, True)
            ' ComDescripció has no sheet column of its own; it comes from the Comptes lookup, so
            ' it is shown whenever the account code column is mapped.
            DGV1.Columns("ComDescripció").Visible = If(mColComCodi = 0, False, True)
            DGV1.Columns("Contacte").Visible = If(mColContacte = 0, False, True)
            DGV1.Columns("Email").Visible = If(mColEmail = 0, False, True)
            DGV1.Columns("Telèfon").Visible = If(mColTelèfon = 0, False, True)
            DGV1.Columns("IBAN").Visible = If(mColIBAN = 0, False, True)
            DGV1.Columns("BIC").Visible = If(mColBIC = 0, False, True)

            'Accés a les dades dels comptes
            cn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            'Obrir la connexió
            cn.Open()
            ' The whole Comptes table is loaded once, so each row's account lookup is an in-memory
            ' search and not a query per row.
            Sql = "SELECT ComCodi, ComDescripció, ComNif FROM Comptes"
            da = New OleDb.OleDbDataAdapter(Sql, cn)
            dt = New DataTable
            da.Fill(dt)
            'Defineix la clau principal per buscar-la
            c(0) = dt.Columns("ComCodi")
            ' DataRowCollection.Find needs a primary key; without this line the lookup in the loop
            ' would throw.
            dt.PrimaryKey = c

            'Es crea l'objecte de la aplicació excel -----------------
            xlApp = New Excel.Application
            ' A missing or locked file throws here into the Catch block, which quits the Excel
            ' instance just created.
            xlBook = xlApp.Workbooks.Open(txtArxiutxtCamí.Text)
            ' Worksheets is 1-based, which matches the numbers written by zOmplirComboFulls.
            xlSheet = xlBook.Worksheets(laFull)

            Me.Cursor = Cursors.WaitCursor
            mHiHaErrors = False

            ' Clearing before the loop keeps Fil equal to grid row indexes, so the first row added
            ' is index 0.
            DGV1.Rows.Clear()
            ' Both bounds are inclusive. If the first row is greater than the last, the loop body
            ' never runs and the grid stays empty.
            For Fila = CLng(txtFilaPrimer.Text) To CLng(txtFilaÚltim.Text)

                'Llegir NIF
                If mColNIF <> 0 Then
                    cellNIF = xlSheet.Cells(Fila, mColNIF)
                    ' Appending an empty string turns an empty cell's Nothing into an empty string
                    ' and a number into text, so every Cad value is a String.
                    CadNIF = cellNIF.value & ""
                End If
                ' Rows without a NIF are skipped. If no NIF column is mapped, CadNIF is never read
                ' and stays empty, so no row is added at all.
                If CadNIF <> "" Then

                    'Nom
                    If mColNom <> 0 Then

                        cellNIF = xlSheet.Cells(Fila, mColNom)
                        CadNom = cellNIF.value & ""
                    End If


                    'Carrer
                    If mColCarrer <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColCarrer)
                        CadCarrer = cellNIF.value & ""
                    End If

                    'Població
                    If mColPoblació <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColPoblació)
                        CadPoblació = cellNIF.value & ""
                    End If

                    'Codi postal
                    If mColCodiPostal <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColCodiPostal)
                        CadCodiPostal = cellNIF.value & ""
                    End If

                    'País
                    If mColPaís <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColPaís)
                        CadPaís = cellNIF.value & ""
                    End If

                    'Clau
                    If mColClave <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColClave)
                        CadClave = cellNIF.value & ""
                    End If

                    'Observacions
                    If mColObservacions <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColObservacions)
                        CadObservacions = cellNIF.value & ""
                    End If

                    ' The account fields are reset on each row. A code that is empty or not in
                    ' Comptes then gives empty ComNif and ComDescripció with ComExisteix False,
                    ' never the previous row's values.
                    If mColComCodi <> 0 Then
                        'Compte
                        CadComNif = ""
                        CadComDescripció = ""
                        ComExisteix = False
                        cellNIF = xlSheet.Cells(Fila, mColComCodi)
                        CadComCodi = cellNIF.value & ""
                        If CadComCodi <> "" Then
                            'Buscar el compte a la taula de comptes
                            Rw = dt.Rows.Find(CadComCodi)
                            If Not Rw Is Nothing Then
                                ComExisteix = True
                                CadComDescripció = Rw.Item("ComDescripció") & ""
                                CadComNif = Rw.Item("ComNif") & ""
                            End If
                        End If
                    End If

                    'Contacte
                    If mColContacte <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColContacte)
                        CadContacte = cellNIF.value & ""
                    End If

                    'Email
                    If mColEmail <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColEmail)
                        CadEmail = cellNIF.value & ""
                    End If

                    'Telèfon
                    If mColTelèfon <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColTelèfon)
                        CadTelèfon = cellNIF.value & ""
                    End If

                    'IBAN
                    If mColIBAN <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColIBAN)
                        CadIBAN = cellNIF.value & ""
                    End If

                    'BIC
                    If mColBIC <> 0 Then
                        cellNIF = xlSheet.Cells(Fila, mColBIC)
                        CadBIC = cellNIF.value & ""
                    End If

                    ' Rows.Add fills cells by position, so the argument order must match the 17
                    ' columns built in zConfigurarDGV1, from NIF through ComExisteix to BIC.
                    DGV1.Rows.Add(CadNIF, CadNom, CadCarrer, CadPoblació, CadCodiPostal, CadPaís, CadClave, CadObservacions, CadComCodi, CadComNif, CadComDescripció, ComExisteix, CadContacte, CadEmail, CadTelèfon, CadIBAN, CadBIC)
                    'Contador de files
                    Fil = Fil + 1
                End If
            Next
            dt.Dispose()
            da.Dispose()
            cn.Close()
            ' Fil is the last row added, so this selects that row before the next step moves the
            ' selection back to row 0.
            If Not (Fil < 0) Then DGV1.CurrentCell = DGV1(0, Fil)

            'En cas de tenir files, apuntar a la primera
            If Not (Fil < 0) Then DGV1.CurrentCell = DGV1(0, 0)

            'Fi de la l'ús de l'objecte de la aplicació Excel --------
            xlBook.Close()
            xlBook = Nothing
            xlApp.Quit()
            xlApp = Nothing
            Me.Cursor = Cursors.Default

            ' The mapping is saved only after the read has finished, so it matches the settings
            ' that produced the grid.
            zDesarSettings()

            ' Formats the checked cells of every row, painted or not, so DGV1_CellFormatting
            ' sets mHiHaErrors for all of them.
            For Each dgvr As DataGridViewRow In DGV1.Rows
                Dim fvPaís As Object = dgvr.Cells("País").FormattedValue
                Dim fvComNif As Object = dgvr.Cells("ComNif").FormattedValue
            Next

            'Si hi ha errors no es permet anexionar
            If mHiHaErrors Then
                Dim Resposta As String
                Resposta = Trad("Hi ha errors en les dades (color vermell) que impedeixen la importació{ES}Existen errores en los datos (color rojo) que impiden la importación", "", False)
                MsgBox(Resposta, MsgBoxStyle.Exclamation)
                btnAnexionar.Visible = False
            Else
                btnAnexionar.Visible = True
            End If

        Catch ex As Exception
            ' Cleanup follows the normal path, but here the workbook is closed without saving.
            Me.Cursor = Cursors.Default
            If xlBook IsNot Nothing Then xlBook.Close(False)
            If xlApp IsNot Nothing Then xlApp.Quit()
            If da IsNot Nothing Then da.Dispose()
            If cn IsNot Nothing Then cn.Close()
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Writes every grid row to the fiscal data record keyed by its NIF, creating the record when
    ''' none exists. It also copies the row's NIF onto its account when that account has none yet.
    ''' </summary>
    Private Sub btnAnexionar_Click(sender As Object, e As EventArgs) Handles btnAnexionar.Click
        Dim r As DataGridViewRow
        ' One instance serves all rows, and Carregar is called for each NIF before any of its
        ' fields is set.
        Dim clsDades As New clsGwDadesFiscals
        Dim CadNIF As String = ""
        Dim NumFila As Integer = 0
        Dim CadNom As String

        Try

            Me.Cursor = Cursors.WaitCursor

            For Each r In DGV1.Rows

                ' NumFila tracks the For Each position, so selecting and refreshing here shows
                ' which row is being saved.
                DGV1.CurrentCell = DGV1(0, NumFila)
                DGV1.Refresh()

                'Guardar l'identificador per treball posterior
                CadNIF = r.Cells("NIF").Value

                'Carrega les dades fiscals del NIF en cas d'existir, per tenir el Codi
                clsDades.Carregar(LaActual, CadNIF, Nothing)

                With clsDades
                    'En cas de no existir la data fiscal, crear el contacte fiscal
                    If .DadFisNif = "" Then
                        .DadFisNif = CadNIF
                        .DadFisNom = CadNIF
                        .Crear(LaActual, Nothing)
                    End If

                    'Canviar les dades del contacte
                    'NOM
                    If mColNom <> 0 Then
                        CadNom = r.Cells("Nom").Value
                        .DadFisNom = CadNom
                    End If

                    'Carrer
                    If mColCarrer <> 0 Then
                        .DadFisCarrer = r.Cells("Carrer").Value
                    End If

                    'Població
                    If mColPoblació <> 0 Then
                        .DadFisPoblació = r.Cells("Població").Value
                    End If

                    'Codi postal
                    If mColCodiPostal <> 0 Then
                        .DadFisCodiPostal = r.Cells("CodiPostal").Value
                    End If

                    'País
                    If mColPaís <> 0 Then
                        .DadFisPaís = r.Cells("País").Value
                    End If

                    'Clau
                    If mColClave <> 0 Then
                        .DadFisClave = r.Cells("Clave").Value
                    End If

                    'Observacions
                    If mColObservacions <> 0 Then
                        .DadFisObservacions = r.Cells("Observacions").Value
                    End If


                    'Contacte
                    If mColContacte <> 0 Then
                        .DAN_contact = r.Cells("Contacte").Value
                    End If

                    'Email
                    If mColEmail <> 0 Then
                        .DAN_email = r.Cells("Email").Value
                    End If

                    'Telèfon
                    If mColTelèfon <> 0 Then
                        .DAN_telef = r.Cells("Telèfon").Value
                    End If

                    'IBAN
                    If mColIBAN <> 0 Then
                        .DAN_iban = r.Cells("IBAN").Value
                    End If

                    'BIC
                    If mColBIC <> 0 Then
                        .DAN_bic = r.Cells("BIC").Value
                    End If

                    'Desar les dades fiscals
                    .Desar(LaActual, Nothing)
                End With

                'Desar si ja pot desar les dades del compte
                If mColComCodi <> 0 Then
                    ' The account is updated only when the row has a code, the code was found in
                    ' Comptes during the read, and the account has no NIF. An account with a
                    ' different NIF would have shown red and blocked this save.
                    If r.Cells("ComCodi").Value <> "" Then
                        'Si existeix aquest compte dins de la taula de comptes
                        If r.Cells("ComExisteix").Value = True Then
                            'Si existeix el compte i no té NIF, es desa el NIF
                            If r.Cells("ComNif").Value = "" Then
                                'Desa la descripció i el NIF del compte
                                Dim clsCF As New clsGwCompte
                                clsCF.ClsComptabilitat = LaActual
                                clsCF.ComCodi = r.Cells("ComCodi").Value
                                clsCF.ComDescripció = r.Cells("ComDescripció").Value
                                clsCF.ComNif = CadNIF
                                ' ComDescripció is written back as it was read from Comptes, so
                                ' only the NIF actually changes.
                                clsCF.Desar_Descripció_i_Nif(clsCF.ComCodi, Nothing)


                            End If
                        End If
                    End If
                End If

                NumFila = NumFila + 1
            Next

            Me.Cursor = Cursors.Default
            MsgBox("Procés finalitzat")

            ' Hiding the button stops the same grid from being saved twice; a new read can show it
            ' again.
            btnAnexionar.Visible = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' A lowercase key is inserted in its uppercase form at the caret, and the original key is
    ''' marked handled, so typed column letters appear in uppercase. Each txtCol handler below
    ''' applies the same rule to its own box.
    ''' </summary>
    Private Sub txtColNif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColNif.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColNif.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColNom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColNom.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColNom.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColCarrer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColCarrer.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColCarrer.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColPoblació_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColPoblació.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColPoblació.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColCodiPostal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColCodiPostal.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColCodiPostal.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColPaís_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColPaís.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColPaís.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColClave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColClave.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColClave.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColObservacions_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColObservacions.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColObservacions.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColComCodi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColComCodi.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColComCodi.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColContacte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColContacte.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColContacte.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColEmail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColEmail.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColEmail.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColTelèfon_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColTelèfon.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColTelèfon.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColIBAN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColIBAN.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColIBAN.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub txtColBIC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColBIC.KeyPress
        If Char.IsLower(e.KeyChar) Then
            'Convertir a majúscula
            txtColBIC.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the workbook with the system's default handler, or reports that the file is missing.
    ''' An empty path does nothing.
    ''' </summary>
    Private Sub pictVeureDocument_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictVeureDocument.Click
        Try
            If txtArxiutxtCamí.Text <> "" Then
                If File.Exists(txtArxiutxtCamí.Text) Then
                    ObrirAmbElSistema(txtArxiutxtCamí.Text)
                Else
                    MsgBox(Trad(9010.002, "L'arxiu no existeix.", False))
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Configurar el DataGridView1 amb les columnes de les dades fiscals
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub zConfigurarDGV1()
        Dim z As Integer
        Try
            DGV1.Rows.Clear()

            z = 0

            With DGV1
                ' Setting ColumnCount creates 17 unbound text columns, which are then named by
                ' index z. Every other method finds columns by these names, and btnLlegir's
                ' Rows.Add relies on their order.
                .ColumnCount = 17
                .EnableHeadersVisualStyles = False
                .ColumnHeadersHeight = 18
                .ColumnHeadersVisible = True
                .RowTemplate.Height = 18
            End With

            ' z counts up from 0, so each With block configures the next column. Adding a column
            ' here means adding its value at the same position in Rows.Add.
            With DGV1.Columns(z)
                .Name = "NIF"
                .HeaderText = "NIF"

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 80
                .ReadOnly = True
            End With
            z = z + 1

            With DGV1.Columns(z)
                .Name = "Nom"
                .HeaderText = Trad(3020.111, "Nom / Raó social", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 200
                .ReadOnly = True
            End With

            z = z + 1

            With DGV1.Columns(z)
                .Name = "Carrer"
                .HeaderText = Trad(3020.113, "Carrer", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 150
                .ReadOnly = True
            End With
            z = z + 1
            With DGV1.Columns(z)
                .Name = "Població"
                .HeaderText = Trad(3020.114, "Població", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 120
                .ReadOnly = True
            End With

            z = z + 1
            With DGV1.Columns(z)
                .Name = "CodiPostal"
                .HeaderText = Trad(3020.116, "Cod.Pos.", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 50
                .ReadOnly = True
            End With
            z = z + 1
            With DGV1.Columns(z)
                .Name = "País"
                .HeaderText = Trad(9505, "País", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 35
                .ReadOnly = True
            End With
            z = z + 1
            With DGV1.Columns(z)
                .Name = "Clave"
                .HeaderText = "Clave"

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 35
                .ReadOnly = True
            End With
            z = z + 1
            With DGV1.Columns(z)
                .Name = "Observacions"
                .HeaderText = Trad(82, "Observacions", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 100
                .ReadOnly = True
            End With
            z = z + 1

            'Columna comptable
            With DGV1.Columns(z)
                .Name = "ComCodi"
                .HeaderText = Trad(9, "Compte", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 72
                .ReadOnly = True
            End With
            z = z + 1

            'Columna comptable
            With DGV1.Columns(z)
                .Name = "ComNif"
                .HeaderText = "Nif " & Trad(9, "Compte", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 80
                .ReadOnly = True
            End With
            z = z + 1

            With DGV1.Columns(z)
                .Name = "ComDescripció"
                .HeaderText = Trad(9, "Descripció", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 150
                .ReadOnly = True
            End With
            z = z + 1

            With DGV1.Columns(z)
                ' Hidden column that holds the Boolean from the Comptes lookup, read by
                ' DGV1_CellFormatting and btnAnexionar.
                .Name = "ComExisteix"
                .HeaderText = "Exist"

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 150
                .ReadOnly = True
                .Visible = False
            End With
            z = z + 1

            With DGV1.Columns(z)
                ' From here on the columns are not marked ReadOnly, unlike NIF through
                ' ComExisteix. If the grid allows editing, any change made in these cells is what
                ' btnAnexionar saves.
                .Name = "Contacte"
                .HeaderText = Trad(1023.051, "Contacte", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 100
            End With
            z = z + 1

            With DGV1.Columns(z)
                .Name = "Email"
                .HeaderText = Trad(1023.052, "Email", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 100
            End With
            z = z + 1

            With DGV1.Columns(z)
                .Name = "Telèfon"
                .HeaderText = Trad(1023.053, "Telèfon", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 100
            End With
            z = z + 1

            With DGV1.Columns(z)
                .Name = "IBAN"
                .HeaderText = Trad(1023.054, "IBAN", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 100
            End With
            z = z + 1

            With DGV1.Columns(z)
                .Name = "BIC"
                .HeaderText = Trad(1023.055, "BIC", False)

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Width = 100
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' De camp a Settings per desar
    ''' </summary>
    Private Sub zDesarSettings()
        Try


            ' Section and keys match those read in Me_Load, and SaveSetting stores them under
            ' Application.ProductName.
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "Arxiu", txtArxiutxtCamí.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "FilaPrimerMov", txtFilaPrimer.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "FilaÚltimMov", txtFilaÚltim.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColNif", txtColNif.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColNom", txtColNom.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColCarrer", txtColCarrer.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColPoblació", txtColPoblació.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColCodiPostal", txtColCodiPostal.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColPaís", txtColPaís.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColClave", txtColClave.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColObservacions", txtColObservacions.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColComCodi", txtColComCodi.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColContacte", txtColContacte.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColEmail", txtColEmail.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColTelèfon", txtColTelèfon.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColIBAN", txtColIBAN.Text)
            SaveSetting(Application.ProductName, "ImportarDadesFiscals", "ColBIC", txtColBIC.Text)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Omplir la combo dels fulls dins de l'arxiu
    ''' </summary>
    Private Sub zOmplirComboFulls()
        Dim app As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim doc As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim i As Integer
        Try
            ' Clearing first leaves the combo empty when the path is empty or opening fails, which
            ' makes btnLlegir exit early.
            comboFulls.Items.Clear()
            If txtArxiutxtCamí.Text <> "" Then
                app = New Microsoft.Office.Interop.Excel.Application
                doc = app.Workbooks.Open(txtArxiutxtCamí.Text)
                If doc.Worksheets.Count > 0 Then
                    For i = 1 To doc.Worksheets.Count
                        ' Each item starts with the 1-based sheet index followed by two spaces,
                        ' and btnLlegir parses that index back with Val.
                        comboFulls.Items.Add(i & "  " & doc.Worksheets(i).Name)
                    Next
                    comboFulls.SelectedIndex = 0
                End If

                ' Excel is closed as soon as the names have been read; btnLlegir starts its own
                ' instance later.
                doc.Close()
                doc = Nothing
                app.Quit()
                app = Nothing
            End If

        Catch ex As Exception
            ' On failure the workbook is closed without saving before Excel quits.
            If doc IsNot Nothing Then doc.Close(False)
            If app IsNot Nothing Then app.Quit()
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Colours cells whenever they are formatted, both for painting and for the FormattedValue
    ''' reads in btnLlegir. Red also sets mHiHaErrors, and the handler never clears it, so a single
    ''' red cell keeps saving blocked until the next read.
    ''' </summary>
    Private Sub DGV1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV1.CellFormatting
        Try

            'NIF
            If DGV1.Columns(e.ColumnIndex).Name = "NIF" Then
                ' A NIF rejected by NifCifBo is shown in orange only, as a warning; it does not
                ' set mHiHaErrors.
                If Not NifCifBo(e.Value) Then e.CellStyle.BackColor = Color.Orange
            End If

            'País
            If DGV1.Columns(e.ColumnIndex).Name = "País" Then
                ' Values of 0, 2 or 3 characters pass, so an empty cell, ES or ESP is accepted,
                ' while E or SPAIN turns red.
                If Len(e.Value) > 3 Or Len(e.Value) = 1 Then
                    e.CellStyle.BackColor = Color.Red
                    mHiHaErrors = True
                End If
            End If

            'Compte
            If DGV1.Columns(e.ColumnIndex).Name = "ComCodi" Then
                ' Orange marks a code that is on the sheet but not in Comptes. The row still saves
                ' its fiscal data, but its account is left untouched.
                If DGV1.Rows(e.RowIndex).Cells("ComExisteix").Value <> True And Len(e.Value) > 0 Then
                    e.CellStyle.BackColor = Color.Orange
                End If
            End If

            'Descripció del compte
            If DGV1.Columns(e.ColumnIndex).Name = "ComDescripció" Then
                ' Cyan flags an existing account whose description differs from the imported name;
                ' it does not block saving.
                If DGV1.Rows(e.RowIndex).Cells("Nom").Value <> e.Value And DGV1.Rows(e.RowIndex).Cells("ComExisteix").Value = True Then
                    'No és obligatori
                    e.CellStyle.BackColor = Color.Cyan
                End If
            End If

            'NIF del compte
            If DGV1.Columns(e.ColumnIndex).Name = "ComNif" Then
                ' Red when the account already has a NIF that differs from the row's. For example,
                ' account NIF A1 with row NIF B2 blocks saving, while an empty account NIF passes
                ' and is filled in by btnAnexionar.
                If Len(e.Value) <> 0 And DGV1.Rows(e.RowIndex).Cells("ComExisteix").Value = True And DGV1.Rows(e.RowIndex).Cells("NIF").Value <> e.Value Then
                    e.CellStyle.BackColor = Color.Red
                    mHiHaErrors = True
                End If
            End If

        Catch ex As Exception
            ' Any error in the checks is reported per cell and formatting goes on with the colours
            ' set so far.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
