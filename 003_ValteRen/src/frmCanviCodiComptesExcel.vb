''' <summary>
''' Reads pairs of old and new account codes from two columns of a chosen worksheet in an Excel
''' workbook, checks them against the Comptes table, lists them in DGV1 and then renames each valid
''' account through clsGwCompte.CanviCodi. On load the form restores its last path, row range and
''' column letters and fills comboFulls with the workbook's sheets. btnLlegir builds the grid: it
''' flags old codes that are missing, new codes that already exist and codes repeated in either
''' column, then shows btnProcessar. btnProcessar works only from the grid contents, including its
''' hidden flag columns, so a read must come first. mHiHaErrors is shared by the read and by the
''' cell-formatting handler, which both set it.
''' </summary>
Public Class frmCanviCodiComptesExcel

    Private mClsGWCompte As New clsGwCompte
    Private mMsgCodColError As String
    ''' <summary>
    ''' Reset at the start of each read and set when a new code already exists or a code is
    ''' repeated; missing old codes do not set it.
    ''' </summary>
    Private mHiHaErrors As Boolean

    ''' <summary>
    ''' Excel column numbers converted from the letters typed by the user; zero means the column is
    ''' not read, and the matching code then keeps its value from the previous row (empty on the
    ''' first row).
    ''' </summary>
    Private mColCodiAntic As Integer
    Private mColCodiNou As Integer

    ''' <summary>
    ''' Saves the window geometry and the current input fields so the next Load can restore them.
    ''' </summary>
    Private Sub frmCanviCodiComptesExcel_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        zDesarSettings()
    End Sub

    Private Sub frmCanviCodiComptesExcel_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Keys match those written by zDesarSettings; each falls back to an empty string when
        ' nothing was saved yet.
        txtArxiutxtCamí.Text = GetSetting(Application.ProductName, Me.Name, "Arxiu", "")
        txtFilaPrimer.Text = GetSetting(Application.ProductName, Me.Name, "FilaPrimerMov", "")
        txtFilaÚltim.Text = GetSetting(Application.ProductName, Me.Name, "FilaÚltimMov", "")
        txtColCodiAntic.Text = GetSetting(Application.ProductName, Me.Name, "ColCodiAntic", "")
        txtColCodiNou.Text = GetSetting(Application.ProductName, Me.Name, "ColCodiNou", "")

        ' Must run after the path is restored, since it opens that workbook to list its sheets.
        zOmplirComboFulls()

        Me.Top = FormSettingTop(Me.Name, 10, 0, (pbYmax * 0.75))
        Me.Left = FormSettingLeft(Me.Name, 10, 0, (pbXmax * 0.75))
        Me.Width = FormSettingWidth(Me.Name, 770, 770, pbXmax)
        Me.Height = FormSettingHeight(Me.Name, 520, 400, pbYmax)

        ' Captions are translated through each control's Tag, descending only into controls named
        ' "grp…", and at most two levels deep.
        If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
        For Each c In Me.Controls
            If c.tag <> "" Then c.text = Trad(c.tag, c.text)
            If LCase(Microsoft.VisualBasic.Left(c.name, 3)) = "grp" Then
                For Each c1 In c.Controls
                    If c1.tag <> "" Then c1.text = Trad(c1.tag, c1.text)
                    If LCase(Microsoft.VisualBasic.Left(c1.name, 3)) = "grp" Then
                        For Each c2 In c1.Controls
                            If c2.tag <> "" Then c2.text = Trad(c2.tag, c2.text)
                        Next
                    End If
                Next
            End If
        Next

        ' Hidden until a read has filled the grid.
        btnProcessar.Visible = False

        zConfigurarDGV1()

    End Sub
    Private Sub btnTriaArxiu_Click(sender As Object, e As EventArgs) Handles btnTriaArxiu.Click

        ' Starts in the folder of the current file when it exists, otherwise in the folder of
        ' LaActual.
        With OpenFileDialog1
            .FileName = txtArxiutxtCamí.Text
            .DefaultExt = "xls"

            If System.IO.File.Exists(.FileName) Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(.FileName)
            Else
                .InitialDirectory = LaActual.CarpetaUbicació
            End If

            .Filter = "Excel Files(*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
            .FilterIndex = 1

            If .ShowDialog() = DialogResult.OK Then
                txtArxiutxtCamí.Text = .FileName
                ' A new file means a new list of sheets.
                zOmplirComboFulls()
            End If

        End With

    End Sub
    Private Sub btnLlegir_Click(sender As Object, e As EventArgs) Handles btnLlegir.Click

        Dim oCnn As OleDb.OleDbConnection = Nothing
        Dim oDAP As OleDb.OleDbDataAdapter = Nothing
        Dim oTabla As DataTable = Nothing
        Dim xlsAp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xlsLlibre As Microsoft.Office.Interop.Excel.Workbook = Nothing

        Try
            Cursor = Cursors.WaitCursor
            ' An empty combo means no workbook could be listed, so nothing is read.
            If comboFulls.Items.Count = 0 Then Cursor = Cursors.Default : Exit Sub

            ' Combo items have the form "index  name", so Val of the first two characters gives
            ' the sheet index, e.g. "3  Dades" gives 3 and "12  Resum" gives 12.
            Dim vNumFull As Integer = Val(Microsoft.VisualBasic.Left(comboFulls.Text, 2))

            mColCodiAntic = modFuncions.XlsColAZtoNum(txtColCodiAntic.Text)
            mColCodiNou = modFuncions.XlsColAZtoNum(txtColCodiNou.Text)

            Dim oDataColCodi(0) As DataColumn
            Dim oDataColCodiNou(0) As DataColumn
            oCnn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)

            oCnn.Open()
            ' The whole accounts table is loaded once so each code can be looked up in memory.
            Dim oCmd As String = "SELECT ComCodi, ComDescripció, ComNif FROM Comptes"
            oDAP = New OleDb.OleDbDataAdapter(oCmd, oCnn)
            oTabla = New DataTable()

            oDAP.Fill(oTabla)

            ' Making ComCodi the primary key is what allows Rows.Find by code below.
            oDataColCodi(0) = oTabla.Columns("ComCodi") ' com string
            oTabla.PrimaryKey = oDataColCodi

            Dim mCodiAntic As String = ""
            Dim mCodiNou As String = ""
            Dim mDescrip As String = ""
            Dim mExistAntic As Boolean = False
            Dim mExistNou As Boolean = False
            Dim mErrors As String = ""
            Dim mIndexRow As Integer = -1
            Dim mda As Double = 0

            '1- creem un objecte per obrir l'excel
            xlsAp = New Microsoft.Office.Interop.Excel.Application
            xlsLlibre = xlsAp.Workbooks.Open(txtArxiutxtCamí.Text)
            Dim fullET As Microsoft.Office.Interop.Excel.Worksheet = xlsLlibre.Worksheets(vNumFull)

            Dim oCel As Object
            Dim oRow As Integer

            mHiHaErrors = False
            DGV1.Rows.Clear()

            ' The text boxes convert implicitly to integers; non-numeric text raises an error
            ' handled in Catch, and a first row greater than the last reads nothing.
            For oRow = txtFilaPrimer.Text To txtFilaÚltim.Text

                If mColCodiAntic <> 0 Then
                    oCel = CType(fullET.Cells(oRow, mColCodiAntic), Microsoft.Office.Interop.Excel.Range)
                    ' Appending "" turns an empty cell into an empty string and a number into its
                    ' text, e.g. 4300001 becomes "4300001".
                    mCodiAntic = oCel.value & ""
                End If

                If mColCodiNou <> 0 Then
                    oCel = CType(fullET.Cells(oRow, mColCodiNou), Microsoft.Office.Interop.Excel.Range)
                    mCodiNou = oCel.value & ""
                End If

                ' Per-row results are cleared so one row's findings do not carry into the next.
                mErrors = ""
                mDescrip = ""
                mExistNou = False
                mExistAntic = False

                ' A missing old code only leaves a message; ExistAntic stays False, so processing
                ' skips the row.
                Dim rowAntic As DataRow = oTabla.Rows.Find(mCodiAntic)
                If Not IsNothing(rowAntic) Then
                    mDescrip = rowAntic.Item("ComDescripció") & ""
                    mExistAntic = True
                Else
                    mErrors &= "No exist." & mCodiAntic & Space(4)
                End If

                ' A new code that already exists is a blocking error, shown in red by
                ' DGV1_CellFormatting.
                rowAntic = oTabla.Rows.Find(mCodiNou)
                If Not IsNothing(rowAntic) Then
                    mExistNou = True
                    mErrors &= "Exist." & mCodiNou
                    mHiHaErrors = True
                End If

                ' Argument order must match the column order set up in zConfigurarDGV1.
                DGV1.Rows.Add(mCodiAntic, mCodiNou, mDescrip, mExistAntic, mExistNou, mErrors)

                mIndexRow += 1
            Next oRow

            ' Database and Excel objects are released before the duplicate checks, which need only
            ' the grid.
            oTabla.Dispose()
            oDAP.Dispose()
            oCnn.Close()

            xlsLlibre.Close()  ' tanca el link a nostre llibre 
            xlsAp.Quit()
            xlsAp = Nothing

            ' "@" is a sentinel so the first row never matches; after sorting, equal codes are
            ' adjacent and every occurrence after the first gets "REPE." prepended, e.g. old codes
            ' A, B, B mark only the third row.
            Dim mCodiAnt As String = "@"

            DGV1.Sort(DGV1.Columns("CodiAntic"), System.ComponentModel.ListSortDirection.Ascending)

            For Each r As DataGridViewRow In DGV1.Rows
                If r.Cells("CodiAntic").Value = mCodiAnt Then
                    r.Cells("Avís").Value = "REPE." & mCodiAnt & Space(4) & r.Cells("Avís").Value
                    mHiHaErrors = True
                End If
                mCodiAnt = r.Cells("CodiAntic").Value
            Next

            mCodiAnt = "@"

            ' The same check for new codes; empty new codes are also equal to one another and get
            ' marked. The grid stays sorted by new code, which is the order processing follows.
            DGV1.Sort(DGV1.Columns("CodiNou"), System.ComponentModel.ListSortDirection.Ascending)

            For Each r As DataGridViewRow In DGV1.Rows
                If r.Cells("CodiNou").Value = mCodiAnt Then
                    r.Cells("Avís").Value = "REPE." & mCodiAnt & Space(4) & r.Cells("Avís").Value
                    mHiHaErrors = True
                End If
                mCodiAnt = r.Cells("CodiNou").Value
            Next

            Cursor = Cursors.Default

            ' Settings are saved only after a read that did not fail.
            zDesarSettings()

            If mHiHaErrors Then

                Dim msgHiHaErrors As String = Trad("Hi ha errors en les dades (color vermell) que impedeixen el procés{ES}Existen errores en los datos (color rojo) que impiden el proceso")
                MsgBox(msgHiHaErrors, vbExclamation)

                btnProcessar.Visible = True

            Else
                btnProcessar.Visible = True
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            ' Each object is released only if it was created before the failure; the workbook is
            ' closed without saving.
            If oTabla IsNot Nothing Then oTabla.Dispose()
            If oDAP IsNot Nothing Then oDAP.Dispose()
            If oCnn IsNot Nothing Then oCnn.Close()
            If xlsAp IsNot Nothing Then
                If xlsLlibre IsNot Nothing Then xlsLlibre.Close(False)
                xlsAp.Quit()
            End If
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Renames accounts row by row in the grid's current order, only when the old code exists, the
    ''' new code is non-empty, does not exist yet and neither code carries a "REPE." warning.
    ''' </summary>
    Private Sub btnProcessar_Click(sender As Object, e As EventArgs) Handles btnProcessar.Click

        Dim oClsGWCompte As New clsGwCompte
        Dim mCodiNou As String = ""
        Dim mCodiAntic As String = ""
        Dim index As Integer = 0
        Dim msg As String = ""

        Try
            Cursor = Cursors.WaitCursor
            For Each r As DataGridViewRow In DGV1.Rows

                ' Moving the current cell and repainting lets the user follow progress row by row.
                DGV1.CurrentCell = Me.DGV1(0, index)
                DGV1.Refresh()

                If r.Cells("ExistAntic").Value = True Then
                    mCodiAntic = r.Cells("CodiAntic").Value
                    mCodiNou = r.Cells("CodiNou").Value

                    If mCodiNou <> "" Then
                        ' InStr returns 0 when "REPE." is absent from the warning text.
                        If r.Cells("ExistNou").Value = False And InStr(r.Cells("Avís").Value, "REPE.") = 0 Then
                            Do
                                ' CanviCodi reports success as a Boolean; on failure the user
                                ' chooses: Retry calls it again, Ignore moves to the next row,
                                ' Abort ends the whole loop.
                                If oClsGWCompte.CanviCodi(LaActual, mCodiAntic, mCodiNou) Then Exit Do
                                Select Case MsgBox(Trad("Voleu continuar el procés ?{ES}Desea continuar el proceso ?"), MsgBoxStyle.AbortRetryIgnore)
                                    Case MsgBoxResult.Ignore
                                        Exit Do
                                    Case MsgBoxResult.Abort
                                        ' After Abort the completion messages are still shown.
                                        Exit For
                                    Case MsgBoxResult.Retry
                                End Select
                            Loop
                        End If
                    End If
                End If
                index += 1
            Next

            ' Hidden again so the same list cannot be applied twice without a new read.
            btnProcessar.Visible = False

            Cursor = Cursors.Default
            MsgBox(Trad(201, "Procés finalitzat"))

            msg = "Cal que procediu a fer una reacumulació d'assentaments per comprovar la coherència dels canvis efectuats."
            msg &= "{ES}És preciso iniciar una reacumulación de asientos para asegurar la coherencia de los cambios efectuados."
            MsgBox(Trad(msg), vbExclamation)


        Catch ex As Exception
            Cursor = Cursors.Default
            ' Shows which pair of codes was being processed when the error occurred.
            MsgBox(mCodiAntic & " -> " & mCodiNou & fCR(1) & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Lower-case letters typed are inserted in upper case so column letters stay uppercase; pasted
    ''' text is not converted.
    ''' </summary>
    Private Sub txtColCodiAntic_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColCodiAntic.KeyPress
        If Char.IsLower(e.KeyChar) Then
            txtColCodiAntic.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If

    End Sub
    Private Sub txtColCodiNou_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtColCodiNou.KeyPress
        If Char.IsLower(e.KeyChar) Then
            txtColCodiNou.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the workbook with the program the system associates with it.
    ''' </summary>
    Private Sub pictVeureDocument_Click(sender As Object, e As EventArgs) Handles pictVeureDocument.Click
        If txtArxiutxtCamí.Text <> "" Then
            If System.IO.File.Exists(txtArxiutxtCamí.Text) Then
                ObrirAmbElSistema(txtArxiutxtCamí.Text)
            Else
                MsgBox(Trad(9010.002, "L'arxiu no existeix.")) ' L'arxiu no existeix
            End If
        End If
    End Sub
    ''' <summary>
    ''' Defines the six columns by position; the other methods refer to them by these names, and
    ''' ExistAntic and ExistNou are hidden columns holding the Boolean lookup results.
    ''' </summary>
    Private Sub zConfigurarDGV1()

        DGV1.Rows.Clear()

        Dim iCol As Integer = 0

        With DGV1
            .ColumnCount = 6
            .EnableHeadersVisualStyles = False
            .ColumnHeadersHeight = 18
            .ColumnHeadersVisible = True
            .RowTemplate.Height = 18
        End With

        With DGV1.Columns(iCol)
            .Name = "CodiAntic"
            .HeaderText = Trad("Codi ANTIC{ES}Código ANTIGUO")
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 90
            .ReadOnly = True
        End With

        iCol += 1
        With DGV1.Columns(iCol)
            .Name = "CodiNou"
            .HeaderText = Trad("Códi NOU{ES}Código NUEVO")
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 90
            .ReadOnly = True
        End With

        iCol += 1
        With DGV1.Columns(iCol)
            .Name = "ComDescripció"
            .HeaderText = Trad("Descripció{ES}Descripción")
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 300
            .ReadOnly = True
        End With

        iCol += 1
        With DGV1.Columns(iCol)
            .Name = "ExistAntic"
            .ReadOnly = True
            .Visible = False
        End With

        iCol += 1
        With DGV1.Columns(iCol)
            .Name = "ExistNou"
            .ReadOnly = True
            .Visible = False
        End With

        iCol += 1
        With DGV1.Columns(iCol)
            .Name = "Avís"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 200
            .ReadOnly = True
        End With

        iCol += 1

    End Sub

    ''' <summary>
    ''' Writes the values that Load reads back with the same keys.
    ''' </summary>
    Private Sub zDesarSettings()
        SaveSetting(Application.ProductName, Me.Name, "Arxiu", txtArxiutxtCamí.Text)
        SaveSetting(Application.ProductName, Me.Name, "FilaPrimerMov", txtFilaPrimer.Text)
        SaveSetting(Application.ProductName, Me.Name, "FilaÚltimMov", txtFilaÚltim.Text)
        SaveSetting(Application.ProductName, Me.Name, "ColCodiAntic", txtColCodiAntic.Text)
        SaveSetting(Application.ProductName, Me.Name, "ColCodiNou", txtColCodiNou.Text)
    End Sub
    ''' <summary>
    ''' Opens the workbook in Excel only to list its sheets as "index  name", the format btnLlegir
    ''' parses.
    ''' </summary>
    Private Sub zOmplirComboFulls()

        Dim xlsAp As Microsoft.Office.Interop.Excel.Application = Nothing

        Try
            comboFulls.Items.Clear()
            If txtArxiutxtCamí.Text <> "" Then

                xlsAp = New Microsoft.Office.Interop.Excel.Application
                Dim xlsLlibre As Microsoft.Office.Interop.Excel.Workbook = xlsAp.Workbooks.Open(txtArxiutxtCamí.Text)

                If xlsLlibre.Worksheets.Count > 0 Then

                    Dim i As Integer

                    For i = 1 To xlsLlibre.Worksheets.Count
                        comboFulls.Items.Add(i & "  " & xlsLlibre.Worksheets(i).Name)
                    Next i
                    ' The first sheet is selected by default.
                    comboFulls.SelectedIndex = 0

                End If

                xlsLlibre.Close()
                xlsAp.Quit()

            End If

        Catch ex As Exception
            ' On failure Excel is closed if it was started, so no hidden instance stays open.
            If xlsAp IsNot Nothing Then
                xlsAp.Quit()
            End If
            MsgBox(ex.Message, vbExclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Paints the warning cell red when it contains "REPE." or the new code already exists; rows
    ''' whose old code is missing are not coloured. Since this runs whenever a cell is painted, it
    ''' can set mHiHaErrors after btnLlegir's own check.
    ''' </summary>
    Private Sub DGV1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV1.CellFormatting
        Try
            If DGV1.Columns(e.ColumnIndex).Name = "Avís" Then
                If InStr(e.Value, "REPE.") > 0 Or DGV1.Rows(e.RowIndex).Cells("ExistNou").Value = True Then
                    e.CellStyle.BackColor = Color.Red
                    mHiHaErrors = True
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try

    End Sub

End Class
