' Loads bank statement movements from an Excel worksheet into a grid and lets the user search
' rows, rewrite descriptions and assign contra accounts, one row at a time or in bulk. It then
' turns each grid row into an accounting entry. zConfigurarDGV1 creates the grid columns at load.
' Other code reads them both by name and by index 0 to 6, so btnLlegir, zOmplirDGV1deXML and
' zDesarDades all depend on the same column order. Grid contents persist between sessions in
' Dades.xml beside the executable, and the import layout persists in registry settings under
' "ExcelImport". Each description is held split across two cells: its first 35 characters and the
' overflow.
Imports Microsoft.Office.Interop

Public Class frmImportarExtracteBanc

    ''' <summary>
    ''' Used only to look up the bank account's description for lblComDescripció, at load and after
    ''' picking an account; entry generation validates the account with its own local instance.
    ''' </summary>
    Private mClsGwCompteBanc As New clsGwCompte

    ''' <summary>
    ''' Filled in Me_Load in Catalan or Spanish according to LaActual.Idioma, and shown by most of
    ''' the column-letter LostFocus handlers.
    ''' </summary>
    Private mMsgCodColError As String                   'Codi de columna Incorrecte

    Private Sub btnBuidar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuidar.Click
        Dim sMsg As String
        sMsg = "Voleu esborrar totes les línies ?{ES}Desea eliminar todas las líneas ?"
        ' DefaultButton2 makes No the default answer, so pressing Enter keeps the rows.
        If MsgBox(Trad(sMsg, "", False), MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DGV1.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Starts at the current row and moves down to the first row whose joined description contains
    ''' the search text, compared case-insensitively. It replaces every occurrence in that row only
    ''' and stops, so each click handles one row. The cursor is left on the changed row. If no row
    ''' down to the last one matches, nothing changes and the cursor ends on the last row.
    ''' </summary>
    Private Sub btnCanviar1_Click(sender As System.Object, e As System.EventArgs) Handles btnCanviar1.Click

        'CANVIAR
        Dim iI As Integer
        Dim sDescripció As String = ""
        Dim sDescripcióNova As String = ""

        If DGV1.Rows.Count = 0 Then Exit Sub
        If txtCercar.Text = "" Then Exit Sub

        Try
            ' CurrentCell is Nothing when no cell is selected; reading RowIndex then raises, and
            ' the Catch reports it.
            iI = DGV1.CurrentCell.RowIndex

            Do
                ' The two cells are joined so that a match spanning the 35-character split is
                ' still found.
                sDescripció = DGV1.CurrentRow.Cells("Descripció").Value & DGV1.CurrentRow.Cells("Descripció2").Value
                If InStr(sDescripció, txtCercar.Text, CompareMethod.Text) Then
                    ' Start 1 and count -1 replace every occurrence using text comparison. The
                    ' result is split again: a 50-character result gives characters 1-35 to
                    ' Descripció and 36-50 to Descripció2, while a 20-character result leaves
                    ' Descripció2 empty.
                    sDescripcióNova = Replace(sDescripció, txtCercar.Text, txtCanviar.Text, 1, -1, CompareMethod.Text)
                    DGV1.CurrentRow.Cells("Descripció2").Value = Mid(sDescripcióNova, 36) & ""
                    DGV1.CurrentRow.Cells("Descripció").Value = Strings.Left(sDescripcióNova, 35)
                    Exit Sub
                End If

                If iI < DGV1.Rows.Count - 1 Then          ' Or fins la darrera fila
                    iI = iI + 1                          ' Incrementa l'índex.
                    ' Setting CurrentCell also moves CurrentRow, which is what the next pass of
                    ' the loop reads.
                    DGV1.CurrentCell = DGV1(1, iI)          ' Mou el cursor a la fila següent.
                Else
                    Exit Sub
                End If
            Loop

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the matching rows first and shows that count in a confirmation; only on Yes does a
    ''' second pass rewrite the descriptions.
    ''' </summary>
    Private Sub btnCanviarTots_Click(sender As System.Object, e As System.EventArgs) Handles btnCanviarTots.Click

        'CANVIAR
        Dim dgvrCurrentRow As DataGridViewRow
        Dim sDescripció As String
        Dim sDescripcióNova As String
        Dim iNumCanvis As Integer = 0
        Dim iResposta As Integer

        If DGV1.Rows.Count = 0 Then Exit Sub
        If txtCercar.Text = "" Then Exit Sub
        For Each dgvrCurrentRow In DGV1.Rows
            sDescripció = dgvrCurrentRow.Cells("Descripció").Value & dgvrCurrentRow.Cells("Descripció2").Value
            ' Counting uses the same joined, case-insensitive test as the replacement pass, so the
            ' number shown is the number of rows that will change text.
            If InStr(sDescripció, txtCercar.Text, CompareMethod.Text) Then
                iNumCanvis = iNumCanvis + 1
            End If
        Next

        If iNumCanvis = 0 Then
            MsgBox("No s'ha trobat cap coincidència")
            Exit Sub
        End If

        iResposta = MsgBox("S'han trobat " & iNumCanvis & " coincidències amb l'expressió buscada." & fCR(1) & "Voleu procedir a la seva substitució ?", MsgBoxStyle.YesNo)

        If iResposta = vbYes Then

            ' Every row is rewritten, not only matching ones. Rows without a match keep their text
            ' but are re-split at 35 characters, e.g. a 30-character Descripció plus a
            ' 10-character Descripció2 becomes 35 and 5.
            For Each dgvrCurrentRow In DGV1.Rows
                sDescripció = dgvrCurrentRow.Cells("Descripció").Value & dgvrCurrentRow.Cells("Descripció2").Value
                sDescripcióNova = Replace(sDescripció, txtCercar.Text, txtCanviar.Text, 1, -1, CompareMethod.Text)
                dgvrCurrentRow.Cells("Descripció").Value = Strings.Left(sDescripcióNova, 35)
                dgvrCurrentRow.Cells("Descripció2").Value = Mid(sDescripcióNova, 36)
            Next
            DGV1.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Steps through rows like btnCanviar1 but sets Contrapartida instead of the description.
    ''' optCercarContrDescr chooses the match rule: description text, or an exact Double match of
    ''' Import against txtCercarContrImport. Rows that already hold the target contra account are
    ''' passed over, so repeated clicks walk down to the next row that still needs it.
    ''' </summary>
    Private Sub btnCanviar1Contr_Click(sender As System.Object, e As System.EventArgs) Handles btnCanviar1Contr.Click

        'CANVIAR
        Dim iI As Integer
        Dim sDescripció As String = ""
        Dim sDescripcióNova As String = ""

        If DGV1.Rows.Count = 0 Then Exit Sub
        ' In amount mode no description text is needed; the amount box is kept numeric by its
        ' LostFocus handler and by optCercarContrDescr_CheckedChanged.
        If optCercarContrDescr.Checked And txtCercarContrDescr.Text = "" Then Exit Sub
        ' A blank target account stops the button, so it never clears Contrapartida.
        If txtContrapartida.Text = "" Then Exit Sub

        Try
            iI = DGV1.CurrentCell.RowIndex

            Do
                If optCercarContrDescr.Checked Then
                    sDescripció = DGV1.CurrentRow.Cells("Descripció").Value & DGV1.CurrentRow.Cells("Descripció2").Value
                    If InStr(sDescripció, txtCercarContrDescr.Text, CompareMethod.Text) <> 0 And
                       DGV1.CurrentRow.Cells("Contrapartida").Value <> txtContrapartida.Text Then
                        DGV1.CurrentRow.Cells("Contrapartida").Value = txtContrapartida.Text
                        Exit Sub
                    End If
                Else
                    ' Both sides go through CDbl, so a box value of 12.50 matches an Import of
                    ' 12.5 but not 12.499.
                    If CDbl(txtCercarContrImport.Text) = CDbl(DGV1.CurrentRow.Cells("Import").Value) And
                       DGV1.CurrentRow.Cells("Contrapartida").Value <> txtContrapartida.Text Then
                        DGV1.CurrentRow.Cells("Contrapartida").Value = txtContrapartida.Text
                        Exit Sub
                    End If
                End If

                If iI < DGV1.Rows.Count - 1 Then          ' Or fins la darrera fila
                    iI = iI + 1                          ' Incrementa l'índex.
                    DGV1.CurrentCell = DGV1(1, iI)          ' Mou el cursor a la fila següent.
                Else
                    Exit Sub
                End If
            Loop

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Bulk variant of btnCanviar1Contr. Its count includes rows that already hold
    ''' txtContrapartida, and after confirmation every matching row is given the account.
    ''' </summary>
    Private Sub btnCanviarTotsContr_Click(sender As System.Object, e As System.EventArgs) Handles btnCanviarTotsContr.Click

        'CANVIAR
        Dim dgvrCurrentRow As DataGridViewRow
        Dim sDescripció As String
        Dim iNumCanvis As Integer = 0
        Dim iResposta As Integer

        If DGV1.Rows.Count = 0 Then Exit Sub
        If optCercarContrDescr.Checked And txtCercarContrDescr.Text = "" Then Exit Sub
        If txtContrapartida.Text = "" Then Exit Sub

        For Each dgvrCurrentRow In DGV1.Rows
            If optCercarContrDescr.Checked Then
                sDescripció = dgvrCurrentRow.Cells("Descripció").Value & dgvrCurrentRow.Cells("Descripció2").Value
                If InStr(sDescripció, txtCercarContrDescr.Text, CompareMethod.Text) Then
                    iNumCanvis = iNumCanvis + 1
                End If
            Else
                If CDbl(txtCercarContrImport.Text) = CDbl(dgvrCurrentRow.Cells("Import").Value) Then
                    iNumCanvis = iNumCanvis + 1
                End If
            End If
        Next

        If iNumCanvis = 0 Then
            MsgBox("No s'ha trobat cap coincidència")
            Exit Sub
        End If

        iResposta = MsgBox("S'han trobat " & iNumCanvis & " coincidències amb l'expressió buscada." & fCR(1) & "Voleu procedir a l'assignació de la contrapartida " & txtContrapartida.Text & " ?", MsgBoxStyle.YesNo)

        If iResposta = vbYes Then

            ' The match test is repeated rather than remembering the rows from the counting pass;
            ' nothing changes the grid between the two passes except this loop.
            For Each dgvrCurrentRow In DGV1.Rows

                If optCercarContrDescr.Checked Then
                    sDescripció = dgvrCurrentRow.Cells("Descripció").Value & dgvrCurrentRow.Cells("Descripció2").Value
                    If InStr(sDescripció, txtCercarContrDescr.Text, CompareMethod.Text) Then
                        dgvrCurrentRow.Cells("Contrapartida").Value = txtContrapartida.Text
                    End If
                Else
                    If CDbl(txtCercarContrImport.Text) = CDbl(dgvrCurrentRow.Cells("Import").Value) Then
                        dgvrCurrentRow.Cells("Contrapartida").Value = txtContrapartida.Text
                    End If
                End If

            Next
            DGV1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Moves to the next matching row below the current one. The current row itself is never
    ''' tested, so repeated clicks step from match to match. When nothing further matches, the
    ''' cursor ends on the last row.
    ''' </summary>
    Private Sub btnCercar_Click(sender As System.Object, e As System.EventArgs) Handles btnCercar.Click

        Dim iI As Integer
        Dim sDescripció As String = ""

        If txtCercar.Text = "" Then Exit Sub
        If DGV1.Rows.Count = 0 Then Exit Sub

        Try
            iI = DGV1.CurrentCell.RowIndex

            ' Stopping at Rows.Count - 1 keeps iI + 1 inside the grid: with 5 rows and the cursor
            ' on index 4, the loop body never runs.
            Do Until iI >= DGV1.Rows.Count - 1
                iI = iI + 1                          ' Incrementa l'índex.
                DGV1.CurrentCell = DGV1(1, iI)          ' Mou el cursor a la fila següent.
                sDescripció = DGV1.CurrentRow.Cells("Descripció").Value & DGV1.CurrentRow.Cells("Descripció2").Value
                If InStr(sDescripció, txtCercar.Text, CompareMethod.Text) Then
                    Exit Sub
                End If
            Loop

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Search counterpart of btnCanviar1Contr with the same description or amount criterion; it
    ''' only moves the cursor and ignores the current contra account.
    ''' </summary>
    Private Sub btnCercarContr_Click(sender As System.Object, e As System.EventArgs) Handles btnCercarContr.Click

        Dim iI As Integer
        Dim sDescripció As String = ""

        If optCercarContrDescr.Checked And txtCercarContrDescr.Text = "" Then Exit Sub
        If DGV1.Rows.Count = 0 Then Exit Sub

        Try
            iI = DGV1.CurrentCell.RowIndex

            Do Until iI >= DGV1.Rows.Count - 1
                iI = iI + 1                              ' Incrementa l'índex.
                DGV1.CurrentCell = DGV1(1, iI)         ' Mou el cursor a la fila següent.
                If optCercarContrDescr.Checked Then
                    sDescripció = DGV1.CurrentRow.Cells("Descripció").Value & DGV1.CurrentRow.Cells("Descripció2").Value
                    If InStr(sDescripció, txtCercarContrDescr.Text, CompareMethod.Text) Then
                        Exit Sub
                    End If
                Else
                    If CDbl(txtCercarContrImport.Text) = CDbl(DGV1.CurrentRow.Cells("Import").Value) Then
                        Exit Sub
                    End If
                End If
            Loop

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnDesar_Click(sender As System.Object, e As System.EventArgs) Handles btnDesar.Click
        ' zDesarDades asks the user itself before writing anything.
        zDesarDades()
    End Sub

    ''' <summary>
    ''' Validates the bank account, the default contra account and the default cost centre, then
    ''' checks every row, all before writing anything. A bad date or contra account therefore stops
    ''' the run with no entries created. The second pass creates one entry header per grid row with
    ''' one or two detail lines. The bank line and the contra line always take opposite debit/credit
    ''' sides for the same amount.
    ''' </summary>
    Private Sub btnGenerarAssentaments_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerarAssentaments.Click

        'GENERAR ASSENTAMENTS
        Dim clsGwCompteBanc As clsGwCompte
        Dim clsGwCompteConstra As clsGwCompte
        Dim clsGwCentreCost As clsGwCentreCost

        Dim sDiari As String                            'Codi del diari
        Dim clsGwAssentCap As clsGwAssentCap            'Assentament destí: capçalera
        Dim clsGwAssentDet As clsGwAssentDet            'Assentament destí: detall
        Dim dImport As Double                           'Import

        Dim dgvrRow As DataGridViewRow

        Dim iNumMoviments As Integer

        Dim iNumLínies As Integer

        Dim iBarraAnterior As Integer

        Try

            If DGV1.Rows.Count = 0 Then Exit Sub

            'S'ha d'especificar un compte.
            clsGwCompteBanc = New clsGwCompte
            ' Each lookup object is emptied before use. clsGwCentreCost is only loaded when a
            ' default cost centre is given, and its CenCodi is what rows without their own CCost
            ' receive.
            clsGwCompteBanc.Buidar()

            clsGwCompteConstra = New clsGwCompte
            clsGwCompteConstra.Buidar()

            clsGwCentreCost = New clsGwCentreCost
            clsGwCentreCost.Buidar()

            'Validar compte
            clsGwCompteBanc.Carregar(LaActual, txtCompte.Text, Nothing)
            ' A bank account code that is not operative aborts before the progress bar is shown
            ' and focuses the account box.
            If Not clsGwCompteBanc.ComÉsOperatiu Then
                Dim sMsg As String
                sMsg = "El compte bancari no és apropiat.{ES}La cuenta bancaria no es apropiada." : sMsg = Trad(sMsg, "", False)
                MsgBox(sMsg & fCR(1) & txtCompte.Text)
                txtCompte.Focus()
                Exit Sub
            End If

            'Validar contrapartida per defecte
            If txtContrapartidaPerDefecte.Text <> "" Then
                clsGwCompteConstra.Carregar(LaActual, txtContrapartidaPerDefecte.Text, Nothing)
                If Not clsGwCompteConstra.ComÉsOperatiu Then
                    Dim sMsg As String
                    sMsg = "El compte de contrapartida per defecte no és apropiat.{ES}La cuenta de contrapartida por defecto no es apropiada." : sMsg = Trad(sMsg, "", False)
                    MsgBox(sMsg & fCR(1) & txtContrapartidaPerDefecte.Text)
                    txtContrapartidaPerDefecte.Focus()
                    Exit Sub
                End If
            End If

            'Validar centre de cost, si existeix.
            If LaActual.OpcióCostos Then
                If txtCCostPerDefecte.Text <> "" Then
                    clsGwCentreCost.Carregar(LaActual, txtCCostPerDefecte.Text, Nothing)
                    If Not clsGwCentreCost.CenÉsOperatiu Then
                        Dim sMsg As String
                        sMsg = "El centre de cost per defecte no és apropiat.{ES}El centro de coste por defecto no es apropiado." : sMsg = Trad(sMsg, "", False)
                        MsgBox(sMsg & fCR(1) & txtCCostPerDefecte.Text)
                        txtCCostPerDefecte.Focus()
                        Exit Sub
                    End If
                    If clsGwCentreCost.CenBloquejat Then
                        Dim sMsg As String
                        sMsg = "El centre de cost per defecte està bloquejat.{ES}El centro de coste por defecto está bloqueado." : sMsg = Trad(sMsg, "", False)
                        MsgBox(sMsg & fCR(1) & txtCCostPerDefecte.Text)
                        txtCCostPerDefecte.Focus()
                        Exit Sub
                    End If
                End If
            End If

            ' One header object and one detail object are reused for every row; Buidar at the
            ' start of each use clears the previous row's values.
            clsGwAssentCap = New clsGwAssentCap
            clsGwAssentDet = New clsGwAssentDet

            iNumMoviments = 0
            iNumLínies = 0
            iBarraAnterior = 0

            'Donar format a la barra de progrés
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure
            ' The progress bar is ten characters of text: dots for pending work, blocks for work
            ' done.
            ToolStripBarraProgrés.Text = StrDup(10, "·")
            ToolStripBarraProgrés.Visible = True

            'Validar les dates i el compte contrapartida
            For Each dgvrRow In DGV1.Rows
                'La data de l'assentament ha d'estar dins l'exercici corresponent
                If Not LaActual.ÉsExercici(dgvrRow.Cells("DataAss").Value) Then
                    ' Reached for the first row whose DataAss lies outside the current exercise;
                    ' the run stops before any entry is created.
                    MsgBox(Trad(8.014, "La data és fora de l'exercici", False) & " " & dgvrRow.Cells("DataAss").Value)
                    Exit Sub
                End If
                ' Rows without their own contra account are not checked here; they use the
                ' default, already validated above, or get no contra line at all.
                If Trim(dgvrRow.Cells("Contrapartida").Value) <> "" Then
                    'El compte de contrapartida s'ha d'haver especificat
                    clsGwCompteConstra.Carregar(LaActual, Trim(dgvrRow.Cells("Contrapartida").Value), Nothing)
                    ToolStripProcésEnCurs.Text = "A - " & iNumMoviments + 1 & "   " & dgvrRow.Cells("DataAss").Value & "   " & Trim(dgvrRow.Cells("Descripció").Value) & "   " & dgvrRow.Cells("Import").Value & "   " & Trim(dgvrRow.Cells("Contrapartida").Value)
                    StatusStrip1.Refresh()
                    iNumMoviments = iNumMoviments + 1
                    ' Blocks shown are Int(10 * done / total): 3 of 7 rows gives Int(4.28) = 4,
                    ' i.e. four blocks then six dots after Left cuts the text to ten characters.
                    ' In this pass only rows with a contra account advance the count.
                    iBarraAnterior = Int(10 * iNumMoviments / DGV1.Rows.Count)
                    ToolStripBarraProgrés.Text = Strings.Left(StrDup(iBarraAnterior, "█") & StrDup(10, "·"), 10)

                    ' The row's own code was loaded just above; the first code that is not
                    ' operative stops the run.
                    If Not clsGwCompteConstra.ComÉsOperatiu Then
                        MsgBox("La contrapartida " & dgvrRow.Cells("Contrapartida").Value & " no és apropiada.")
                        Exit Sub
                    End If
                End If
            Next

            ' Second pass: the counter restarts and now counts the entries created.
            iNumMoviments = 0
            For Each dgvrRow In DGV1.Rows

                'Crear un assentament nou.
                clsGwAssentCap.Buidar()
                'El diari ha d'existir
                clsGwAssentCap.ClsComptabilitat = LaActual
                'Crea una nova capçalera d'assentament amb el codi de diari actual
                sDiari = Trim(Strings.Left(comboDiaris.Text, 2))
                ToolStripProcésEnCurs.Text = "B - " & iNumMoviments + 1 & "   " & dgvrRow.Cells("DataAss").Value & "   " & Trim(dgvrRow.Cells("Descripció").Value) & "   " & dgvrRow.Cells("Import").Value
                StatusStrip1.Refresh()

                iBarraAnterior = Int(10 * (iNumMoviments + 1) / DGV1.Rows.Count)
                ToolStripBarraProgrés.Text = Strings.Left(StrDup(iBarraAnterior, "█") & StrDup(10, "·"), 10)
                ' The journal code is the first two characters of the combo text, trimmed. A new
                ' entry number is fetched for that journal before the date and journal are set and
                ' the header is written.
                clsGwAssentCap.BuscarNouAscNúmero(sDiari, False, Nothing)
                clsGwAssentCap.AscData = CDate(dgvrRow.Cells("DataAss").Value)
                clsGwAssentCap.AscDiari = sDiari
                ' The detail lines below take AscIdCap from this header after it has been created.
                clsGwAssentCap.CrearNouAssentCap()
                iNumMoviments = iNumMoviments + 1

                'Afegir les dades a l'assentament
                With clsGwAssentDet
                    .Buidar()

                    .AsdIdCap = clsGwAssentCap.AscIdCap
                    .AsdLínia = 1
                    ' The first detail line always posts to the bank account typed in txtCompte.
                    .AsdCompte = txtCompte.Text
                    'Centre de cost
                    If clsGwCompteBanc.ComCalCentreCost Then
                        ' The bank line gets a cost centre only when the bank account requires
                        ' one: the row's CCost if filled, otherwise the default centre's code.
                        If Trim(dgvrRow.Cells("CCost").Value) <> "" Then
                            .AsdCentreCost = Trim(dgvrRow.Cells("CCost").Value)
                        Else
                            .AsdCentreCost = clsGwCentreCost.CenCodi
                        End If
                    End If
                    .AsdDescripció = Trim(dgvrRow.Cells("Descripció").Value)
                    .AsdControl = Trim(dgvrRow.Cells("Control").Value)

                    'Autonumérica
                    .clsAssentCap.Carregar(clsGwAssentCap.ClsComptabilitat, clsGwAssentCap.AscIdCap, Nothing)

                    'Import.
                    'Si margenNet és negatiu donem d'alta un mov. a l'haver.
                    dImport = CDbl(dgvrRow.Cells("Import").Value)
                    ' The sign decides the side. An Import of -120.50 posts 120.50 as credit (H)
                    ' on the bank account, while +120.50 posts as debit (D). Zero goes to D.
                    If dImport < 0 Then
                        .AsdImport = -dImport
                        .AsdDH = "H"
                    Else
                        .AsdImport = dImport
                        .AsdDH = "D"
                    End If

                    .CrearNouAssentDet(Nothing)
                    iNumLínies = iNumLínies + 1
                End With

                'Crear el moviment complementari
                If Trim(dgvrRow.Cells("Contrapartida").Value) <> "" Or txtContrapartidaPerDefecte.Text <> "" Then
                    ' A second line is written only when the row has its own contra account or a
                    ' default exists; otherwise the entry holds just the bank line.
                    With clsGwAssentDet
                        .Buidar()

                        .AsdIdCap = clsGwAssentCap.AscIdCap
                        .AsdLínia = 2
                        ' The row's own contra account takes precedence over the default.
                        If Trim(dgvrRow.Cells("Contrapartida").Value) <> "" Then
                            .AsdCompte = Trim(dgvrRow.Cells("Contrapartida").Value)
                        Else
                            .AsdCompte = txtContrapartidaPerDefecte.Text
                        End If
                        .AsdDescripció = Trim(dgvrRow.Cells("Descripció").Value)
                        .AsdControl = Trim(dgvrRow.Cells("Control").Value)
                        'Centre de cost
                        If LaActual.OpcióCostos Then
                            ' Unlike the bank line, the contra line takes a cost centre whenever
                            ' the cost option is on, whatever the account.
                            If Trim(dgvrRow.Cells("CCost").Value) <> "" Then
                                .AsdCentreCost = Trim(dgvrRow.Cells("CCost").Value)
                            Else
                                .AsdCentreCost = clsGwCentreCost.CenCodi
                            End If
                        End If

                        'Autonumérica
                        .clsAssentCap.Carregar(clsGwAssentCap.ClsComptabilitat, clsGwAssentCap.AscIdCap, Nothing)

                        'Import.
                        'Si margenNet és negatiu donem d'alta un mov. al deure i a l'haver el compte contrapartida.
                        dImport = CDbl(dgvrRow.Cells("Import").Value)
                        ' Opposite side from the bank line with the same amount: an Import of
                        ' -120.50 posts 120.50 as D on the contra account against the H on the
                        ' bank.
                        If dImport < 0 Then
                            .AsdImport = -dImport
                            .AsdDH = "D"
                        Else
                            .AsdImport = dImport
                            .AsdDH = "H"
                        End If

                        .CrearNouAssentDet(Nothing)
                        iNumLínies = iNumLínies + 1
                    End With
                End If
            Next

            ' The summary counts entries and detail lines, e.g. 10 rows that all have contra
            ' accounts give 10 entries and 20 lines.
            If LaActual.Idioma = "CA" Or LaActual.Idioma = "AN" Then
                MsgBox("Procés finalitzat." & fCR(1) & "S'han creat " & iNumMoviments & " assentaments amb un total de " & iNumLínies & " línies." & fCR(2) & "Ara caldria engegar el procés de 'Reacumular assentaments' del GemWin.")
            Else
                MsgBox("Proceso finalizado." & fCR(1) & "Se han creado " & iNumMoviments & " asientos con un total de " & iNumLínies & " lineas." & fCR(2) & "Ahora deberia ejecutar el proceso de 'Reacumular assientos' del GemWin.")
            End If
            'Esborra la barra de progrés
            ToolStripProcésEnCurs.Text = "--"
            ToolStripProcésEnCurs.BackColor = SystemColors.Control
            ToolStripBarraProgrés.Visible = False
            StatusStrip1.Refresh()
        Catch ex As Exception
            ' Entries created before an exception are not removed by this handler.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the workbook through Excel COM interop and reads rows txtFilaPrimer to txtFilaÚltim of
    ''' the first worksheet. It appends them to the grid, optionally after clearing it. Column
    ''' letters from the text boxes choose which cell feeds each field. A worksheet row with no date
    ''' and a zero amount continues the previous movement's description instead of adding a row.
    ''' Settings are saved only after a successful read.
    ''' </summary>
    Private Sub btnLlegir_Click(sender As System.Object, e As System.EventArgs) Handles btnLlegir.Click

        Dim oApp As Excel.Application = Nothing

        Dim bExcelEjecutant As Boolean = False          'True si cal tancar l'excel en cas d'error.

        Dim oWB As Excel.Workbook
        Dim bWBObert As Boolean = False                 'True si cal tancar el workbook.

        Dim sMissatge As String                         'Missatge

        Dim iFilaExcelPrimer As Integer                 'Fila de l'Excel a la que s'ha de revisar
        Dim iFilaExcelÚltim As Integer                  'Fila de l'Excel fins a on s'ha de revisar

        Dim iColData As Integer
        Dim iColDescripcio As Integer
        Dim iColDescripcio2 As Integer
        Dim iColImport As Integer
        Dim iColContrapartida As Integer
        Dim iColControl As Integer
        Dim iColCCost As Integer

        Dim oWS As Excel.Worksheet
        Dim oRng As Object

        Dim sContrapartida As String = ""
        Dim dImport As Double
        Dim dData As DateTime
        Dim sDescripció As String
        Dim sDescripció2 As String
        Dim sControl As String = ""
        Dim sCCost As String = ""

        Dim iResposta As MsgBoxResult                   'Resposta de la caixa de diàleg.

        Dim iFilaActual As Integer                      'Fila del dgv1 que s'està treballant.

        Try

            'Primer de tot, mirem que estigui omplert el camí al fitxer a importar
            If txtArxiutxtCamí.Text = "" Then Exit Sub

            'Mirem que existeix el fitxer.
            If Not System.IO.File.Exists(txtArxiutxtCamí.Text) Then
                MsgBox(txtArxiutxtCamí.Text & fCR(2) & Trad("L'arxiu no existeix{ES}El fichero no existe", "", False) _
                       , MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            sMissatge = Trad("Voleu eliminar prèviament les # files de l'actual llista ?{ES}Desea eliminar previamente las # filas de la actual lista ?", "", False)
            ' The question is asked only when the grid already has rows; answering No appends the
            ' new rows after the existing ones.
            If DGV1.Rows.Count > 0 Then
                sMissatge = Replace(sMissatge, "#", DGV1.Rows.Count)
                iResposta = MsgBox(sMissatge, MsgBoxStyle.YesNo)
                If iResposta = MsgBoxResult.Yes Then
                    DGV1.Rows.Clear()
                End If
            End If

            ' A column letter becomes its 1-based index from its character code: "A" gives 65 - 64
            ' = 1, and "c" is upper-cased to "C" and gives 3. Only the first character counts.
            ' Optional columns left blank stay 0 and are never read.
            iColData = Asc(UCase(txtColData.Text)) - 64
            iColDescripcio = Asc(UCase(txtColDescripció.Text)) - 64
            iColDescripcio2 = 0
            If txtColDescripció2.Text <> "" Then iColDescripcio2 = Asc(UCase(txtColDescripció2.Text)) - 64
            iColImport = Asc(UCase(txtColImport.Text)) - 64

            iColContrapartida = 0
            If txtColContrapartida.Text <> "" Then iColContrapartida = Asc(UCase(txtColContrapartida.Text)) - 64

            iColControl = 0
            If txtColControl.Text <> "" Then iColControl = Asc(UCase(txtColControl.Text)) - 64

            iColCCost = 0
            If txtColCCost.Text <> "" Then iColCCost = Asc(UCase(txtColCCost.Text)) - 64

            ' Index of the last existing grid row, or -1 when the grid is empty; it tracks the row
            ' that continuation lines are appended to.
            iFilaActual = DGV1.Rows.Count - 1

            oApp = New Excel.Application
            ' Set as soon as Excel starts so the Catch knows it must quit it.
            bExcelEjecutant = True

            'Obrim el llibre.
            oWB = oApp.Workbooks.Open(txtArxiutxtCamí.Text)
            bWBObert = True

            'Col.locem el Sheet1 com a actiu.
            oWS = oWB.Worksheets(1)

            ' CLng results are stored in Integer variables; a non-numeric row box raises, and the
            ' Catch reports it.
            iFilaExcelPrimer = CLng(txtFilaPrimer.Text)
            iFilaExcelÚltim = CLng(txtFilaÚltim.Text)

            'Ompliment del grid.
            For iI As Integer = iFilaExcelPrimer To iFilaExcelÚltim
                'Posa la Data
                oRng = oWS.Cells(iI, iColData)
                ' An empty date cell becomes DateTime.MinValue, which marks a possible
                ' continuation row further down.
                If oRng.value & "" = "" Then
                    dData = DateTime.MinValue
                Else
                    dData = CDate(oRng.value & "")
                End If

                'Posa la Descripció
                oRng = oWS.Cells(iI, iColDescripcio)
                ' With a second description column, the two cells are joined with a space and
                ' trimmed, then split at 35: a 48-character text leaves 35 characters in
                ' sDescripció and 13 in sDescripció2.
                sDescripció = oRng.value & ""
                If txtColDescripció2.Text <> "" Then
                    oRng = oWS.Cells(iI, iColDescripcio2)
                    sDescripció += " " & oRng.value
                    sDescripció = Trim(sDescripció)
                End If
                sDescripció2 = Mid(sDescripció, 36) & ""
                sDescripció = Strings.Left(sDescripció, 35)

                'Posa l'Import
                oRng = oWS.Cells(iI, iColImport)
                ' Non-numeric amounts, including empty cells, become 0.
                If IsNumeric(oRng.value & "") = True Then
                    dImport = oRng.value & ""
                Else
                    dImport = 0
                End If

                'Posa la Contrapartida
                If txtColContrapartida.Text <> "" Then
                    ' Read only when a contra column letter is set; without one, sContrapartida
                    ' keeps its initial empty value for every row.
                    oRng = oWS.Cells(iI, iColContrapartida)
                    sContrapartida = oRng.value & ""
                End If

                'Posa el Control
                If txtColControl.Text <> "" Then
                    oRng = oWS.Cells(iI, iColControl)
                    sControl = oRng.value & ""
                End If

                'Posa el Centre de cost
                If txtColCCost.Text <> "" Then
                    oRng = oWS.Cells(iI, iColCCost)
                    sCCost = oRng.value & ""
                End If

                'Mirem si cal crear una nova fila o afegir la descripció a la primera.
                If dData = CDate("01/01/0001") And dImport = 0 Then
                    ' Continuation row (date MinValue and amount 0): its text is appended to the
                    ' grid row at iFilaActual. If that row already has overflow text, it goes to
                    ' Descripció2 with no length limit. Otherwise it is added to Descripció and
                    ' re-split when longer than 35, e.g. 30 + 1 + 10 = 41 characters leaves 35 and
                    ' 6.
                    If DGV1(2, iFilaActual).Value <> "" Then
                        DGV1(2, iFilaActual).Value = DGV1(2, iFilaActual).Value & " " & sDescripció
                    Else
                        DGV1(1, iFilaActual).Value = DGV1(1, iFilaActual).Value & " " & sDescripció
                        If Len(DGV1(1, iFilaActual).Value) > 35 Then
                            DGV1(2, iFilaActual).Value = Mid(DGV1(1, iFilaActual).Value, 36)
                            DGV1(1, iFilaActual).Value = Strings.Left(DGV1(1, iFilaActual).Value, 35)
                        End If

                    End If
                Else
                    ' Arguments follow the grid's column order: date, description, overflow,
                    ' amount, contra account, control, cost centre.
                    DGV1.Rows.Add(dData, sDescripció, sDescripció2, dImport, sContrapartida, sControl, sCCost)

                    ' The cursor follows each row as it is added.
                    iFilaActual = iFilaActual + 1

                    'Col.loquem la fila del DGV.
                    DGV1.CurrentCell = DGV1(0, iFilaActual)
                End If
            Next

            'Posar la primera fila com a actual.
            If iFilaActual >= 0 Then
                ' Reached when the grid holds at least one row; the cursor goes back to the
                ' first row so searches start from the top.
                DGV1.CurrentCell = DGV1(0, 0)          ' Mou el cursor a la primera fila
            End If


            'Tanquem el WorkBook
            oWB.Close()
            'Tanquem l'excel
            oApp.Quit()

            'Desem els settings.
            zDesarSettings()

        Catch ex As Exception
            ' On failure, Excel is quit if it was started, and the settings are not saved.
            MsgBox(Me.Name & "_btnLlegir" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If bExcelEjecutant Then
                oApp.Quit()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The dialog opens in the folder of the current file when that file exists, otherwise in
    ''' LaActual.CarpetaUbicació; cancelling keeps the old path.
    ''' </summary>
    Private Sub btnTriaArxiu_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaArxiu.Click
        'La carpeta base per defecte
        'Diàleg tria arxiu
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

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtArxiutxtCamí.Text = .FileName
            End If
        End With
    End Sub

    Private Sub btnTriaCCostDefecte_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCCostDefecte.Click
        Dim sCodi As String

        sCodi = txtCCostPerDefecte.Text
        sCodi = TriaCentre(sCodi)
        ' An empty code from the picker is treated as a cancel and leaves the box unchanged; the
        ' contra pickers below follow the same rule.
        If sCodi <> "" Then txtCCostPerDefecte.Text = sCodi

    End Sub

    Private Sub btnTriaCompte_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCompte.Click
        Dim sCodi As String

        sCodi = txtCompte.Text
        sCodi = TriaCompte(sCodi)
        ' Besides storing the code, reloads the bank account into mClsGwCompteBanc to show its
        ' description.
        If sCodi <> "" Then
            txtCompte.Text = sCodi
            mClsGwCompteBanc.Carregar(LaActual, sCodi, Nothing)
            lblComDescripció.Text = mClsGwCompteBanc.ComDescripció
        End If

    End Sub

    Private Sub btnTriaContrapartida_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaContrapartida.Click
        Dim sCodi As String

        sCodi = txtContrapartida.Text
        sCodi = TriaCompte(sCodi)
        If sCodi <> "" Then txtContrapartida.Text = sCodi

    End Sub

    Private Sub btnTriaContrapartidaDefecte_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaContrapartidaDefecte.Click
        Dim sCodi As String

        sCodi = txtContrapartidaPerDefecte.Text
        sCodi = TriaCompte(sCodi)
        If sCodi <> "" Then txtContrapartidaPerDefecte.Text = sCodi
    End Sub

    ''' <summary>
    ''' Opens the edit form modally, then refreshes the grid. Moving the current cell to column 1
    ''' and back to column 0 of the same row leaves the cursor on that row's date cell.
    ''' </summary>
    Private Sub DGV1_DoubleClick(sender As Object, e As System.EventArgs) Handles DGV1.DoubleClick
        If IsNothing(DGV1.CurrentRow) Then
            Exit Sub
        End If

        My.Forms.frmImportarExtracteBancEdit.ShowDialog()
        DGV1.Refresh()
        DGV1.CurrentCell = DGV1(1, DGV1.CurrentCell.RowIndex)
        DGV1.CurrentCell = DGV1(0, DGV1.CurrentCell.RowIndex)
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' On close, the window geometry and import settings are stored, then zDesarDades asks
        ' whether to keep the grid in Dades.xml.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        'Desem la posició del formulari.

        'Desem els preferits de l'usuari.
        zDesarSettings()

        'Desem les dades temporalment.
        zDesarDades()

    End Sub

    ''' <summary>
    ''' Restores window geometry and translates captions. It configures the grid before filling it
    ''' from Dades.xml, because rows can only be added once the seven columns exist. It then fills
    ''' the journal combo and restores the import settings from the registry.
    ''' </summary>
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            If Me.Tag <> "" Then
                Me.Text = Trad(Me.Tag, Me.Text, False)
            End If
            ' Controls with a Tag get translated text. Containers whose name starts with "grp" are
            ' searched one level deeper, so controls nested in any other container keep their
            ' design-time text.
            For Each oObj As Object In Me.Controls
                If oObj.tag <> "" Then
                    oObj.text = Trad(oObj.tag, oObj.text, False)
                End If
                If LCase(Strings.Left(oObj.name, 3)) = "grp" Then
                    For Each oObj2 As Object In oObj.Controls
                        If oObj2.tag <> "" Then
                            oObj2.text = Trad(oObj2.tag, oObj2.text, False)
                        End If
                    Next
                End If
            Next

            If LaActual.Idioma = "CA" Or LaActual.Idioma = "AN" Then
                mMsgCodColError = "Codi de columna incorrecte." & fCR(1) & "Entreu una lletra de la A a la Z"
            Else
                mMsgCodColError = "Código de columna incorrecto." & fCR(1) & "Entre una letra de la A a la Z"
            End If

            ' Cost-centre inputs are usable only when the accounting has the cost option.
            btnTriaCCostDefecte.Enabled = LaActual.OpcióCostos
            txtCCostPerDefecte.Enabled = LaActual.OpcióCostos
            lblCCostPerDefecte.Enabled = LaActual.OpcióCostos

            'Configuració del Grid.
            zConfigurarDGV1()

            'Ompliment del Grid via Xml.
            zOmplirDGV1deXML()

            'Els diaris per a la comptabilització automàtica.
            LaActual.DiarisOmplirCombo(comboDiaris)

            ' Settings come from the registry section ExcelImport under the product name. Defaults
            ' apply on first use: account 572, rows 1 to 1, date in A, description in B, amount in
            ' C.
            txtArxiutxtCamí.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "Arxiu", "")
            txtCompte.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "Compte", "572")
            ' The restored bank account is loaded at once so its description shows.
            mClsGwCompteBanc.Carregar(LaActual, txtCompte.Text, Nothing)
            lblComDescripció.Text = mClsGwCompteBanc.ComDescripció
            txtContrapartidaPerDefecte.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ContrapartidaPerDefecte", "")

            txtFilaPrimer.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "FilaPrimerMov", "1")
            txtFilaÚltim.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "FilaÚltimMov", "1")
            txtColData.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColData", "A")
            txtColDescripció.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColDescripció", "B")
            txtColDescripció2.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColDescripció2", "")
            txtColImport.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColImport", "C")
            txtColContrapartida.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColContrapartida", "")
            txtColControl.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColControl", "")
            txtColCCost.Text = GetSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColCCost", "")

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub pictVeureDocument_Click(sender As System.Object, e As System.EventArgs) Handles pictVeureDocument.Click
        ' The file is handed to ObrirAmbElSistema only when the path is filled and the file
        ' exists.
        If txtArxiutxtCamí.Text <> "" Then
            If System.IO.File.Exists(txtArxiutxtCamí.Text) Then
                ObrirAmbElSistema(txtArxiutxtCamí.Text)
            Else
                MsgBox(Trad(9010.002, "L'arxiu no existeix.", False))
            End If
        End If
    End Sub

    Private Sub txtCCostPerDefecte_LostFocus(sender As Object, e As System.EventArgs) Handles txtCCostPerDefecte.LostFocus
        txtCCostPerDefecte.Text = Trim(txtCCostPerDefecte.Text)
    End Sub

    Private Sub txtCercarContrImport_LostFocus(sender As Object, e As System.EventArgs) Handles txtCercarContrImport.LostFocus
        ' The amount box is normalised on leaving: a numeric value is rewritten with two decimals
        ' (12.5 becomes 12.50 in the current number format), and anything else becomes 0 in that
        ' format, so the CDbl calls in the contra searches get a number.
        Dim sImport As String = PuntToComa(txtCercarContrImport.Text, True)
        If IsNumeric(sImport) Then
            txtCercarContrImport.Text = Format(CDbl(sImport), "0.00")
        Else
            txtCercarContrImport.Text = Format(0, "0.00")
        End If
    End Sub

    Private Sub txtColData_LostFocus(sender As Object, e As System.EventArgs) Handles txtColData.LostFocus
        txtColData.Text = UCase(txtColData.Text)
        ' Accepts any text found inside the alphabet string, e.g. "D" or "DE", and btnLlegir then
        ' uses only its first character. An empty box also passes, since InStr returns 1 for an
        ' empty search string.
        If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", txtColData.Text) = 0 Then
            MsgBox("Codi de columna incorrecte." & fCR(1) & "Entreu una lletra de la A a la Z")
            txtColData.Focus()
        End If

    End Sub

    Private Sub txtColDescripció_LostFocus(sender As Object, e As System.EventArgs) Handles txtColDescripció.LostFocus
        txtColDescripció.Text = UCase(txtColDescripció.Text)
        If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", txtColDescripció.Text) = 0 Then
            MsgBox(mMsgCodColError)
            txtColDescripció.Focus()
        End If
    End Sub

    Private Sub txtColDescripció2_LostFocus(sender As Object, e As System.EventArgs) Handles txtColDescripció2.LostFocus
        ' The optional column boxes are trimmed and skip the check when blank, which means that
        ' column is not read.
        txtColDescripció2.Text = Trim(UCase(txtColDescripció2.Text))
        If txtColDescripció2.Text <> "" Then
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", txtColDescripció2.Text) = 0 Then
                MsgBox(mMsgCodColError)
                txtColDescripció2.Focus()
            End If
        End If
    End Sub

    Private Sub txtColImport_LostFocus(sender As Object, e As System.EventArgs) Handles txtColImport.LostFocus
        txtColImport.Text = UCase(txtColImport.Text)
        If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", txtColImport.Text) = 0 Then
            MsgBox(mMsgCodColError)
            txtColImport.Focus()
        End If
    End Sub

    Private Sub txtColContrapartida_LostFocus(sender As Object, e As System.EventArgs) Handles txtColContrapartida.LostFocus
        txtColContrapartida.Text = Trim(UCase(txtColContrapartida.Text))
        If txtColContrapartida.Text <> "" Then
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", txtColContrapartida.Text) = 0 Then
                MsgBox(mMsgCodColError)
                txtColContrapartida.Focus()
            End If
        End If
    End Sub

    Private Sub txtColControl_LostFocus(sender As Object, e As System.EventArgs) Handles txtColControl.LostFocus
        txtColControl.Text = Trim(UCase(txtColControl.Text))
        If txtColControl.Text <> "" Then
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", txtColControl.Text) = 0 Then
                MsgBox(mMsgCodColError)
                txtColControl.Focus()
            End If
        End If
    End Sub

    Private Sub txtColccost_LostFocus(sender As Object, e As System.EventArgs) Handles txtColCCost.LostFocus
        txtColCCost.Text = Trim(UCase(txtColCCost.Text))
        If txtColCCost.Text <> "" Then
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", txtColCCost.Text) = 0 Then
                MsgBox(mMsgCodColError)
                txtColCCost.Focus()
            End If
        End If
    End Sub

    Private Sub txtContrapartidaPerDefecte_LostFocus(sender As Object, e As System.EventArgs) Handles txtContrapartidaPerDefecte.LostFocus
        txtContrapartidaPerDefecte.Text = Trim(txtContrapartidaPerDefecte.Text)
    End Sub

    Private Sub txtFilaPrimer_LostFocus(sender As Object, e As System.EventArgs) Handles txtFilaPrimer.LostFocus
        ' Val keeps the leading number and Int drops decimals: "12abc" becomes 12, "3.7" becomes 3
        ' and "abc" becomes 0.
        txtFilaPrimer.Text = Int(Val(txtFilaPrimer.Text))
    End Sub

    Private Sub txtFilaÚltim_LostFocus(sender As Object, e As System.EventArgs) Handles txtFilaÚltim.LostFocus
        txtFilaÚltim.Text = Int(Val(txtFilaÚltim.Text))
    End Sub

    Private Sub optCercarContrDescr_CheckedChanged(sender As Object, e As System.EventArgs) Handles optCercarContrDescr.CheckedChanged
        ' Switches contra matching between description and amount. The disabled box is cleared,
        ' and the amount box is reset to 0.00 so that CDbl can still convert it.
        If optCercarContrDescr.Checked Then
            txtCercarContrDescr.Enabled = True
            txtCercarContrImport.Enabled = False
            txtCercarContrImport.Text = ""
        Else
            txtCercarContrDescr.Enabled = False
            txtCercarContrDescr.Text = ""
            txtCercarContrImport.Enabled = True
            txtCercarContrImport.Text = Format(0, "0.00")
        End If
    End Sub

#Region "Funcions"

    ''' <summary>
    ''' Builds the seven grid columns. Rows.Add in btnLlegir and zOmplirDGV1deXML, and the DGV1(1,
    ''' …) and DGV1(2, …) accesses in btnLlegir, rely on their positions 0 to 6; other code reads
    ''' them by these names. Clearing rows first lets this run on an already filled grid.
    ''' </summary>
    Private Sub zConfigurarDGV1()
        'Assigna la estructura de càrrega del moviment

        Dim oColumn As DataGridViewColumn

        DGV1.Rows.Clear()

        With DGV1
            .ColumnCount = 7

            .EnableHeadersVisualStyles = False

            .ColumnHeadersHeight = 18
            .ColumnHeadersVisible = True

            .RowTemplate.Height = 18

            'Configuració de les columnes.

            'DataAss
            oColumn = .Columns(0)
            With oColumn
                .Name = "DataAss"
                .HeaderText = Trad(8, "Data", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Display format only; the cell value itself stays a Date.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .ReadOnly = False
            End With

            'Descripció
            oColumn = .Columns(1)
            With oColumn
                .Name = "Descripció"
                .HeaderText = Trad(10, "Descripció", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
            End With

            'Descripció2
            oColumn = .Columns(2)
            With oColumn
                .Name = "Descripció2"
                .HeaderText = Trad("Descripció excedida{ES}Descripción excedida", "", True)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
            End With

            'Import
            oColumn = .Columns(3)
            With oColumn
                .Name = "Import"
                .HeaderText = Trad(11, "Import", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .ReadOnly = False
            End With

            'Contrapartida
            oColumn = .Columns(4)
            With oColumn
                .Name = "Contrapartida"
                .HeaderText = "Contraptda"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
            End With

            'Control
            oColumn = .Columns(5)
            With oColumn
                .Name = "Control"
                .HeaderText = Trad("Núm.document{ES}Núm.documento", "", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
            End With

            'CCost
            oColumn = .Columns(6)
            With oColumn
                .Name = "CCost"
                .HeaderText = Trad(12, "Centre de Cost", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
                ' The cost centre column is hidden without the cost option but is still filled,
                ' saved and reloaded.
                .Visible = LaActual.OpcióCostos
            End With

        End With

    End Sub

    ''' <summary>
    ''' Asks first. It then copies every cell of every grid row into a DataTable with one column per
    ''' grid column and writes the result as DataSet XML to Dades.xml next to the executable.
    ''' zOmplirDGV1deXML reads that file back at load.
    ''' </summary>
    Private Sub zDesarDades()

        Dim iResp As Windows.Forms.DialogResult
        iResp = MsgBox(Trad("Voleu desar provisionalment les dades en un fitxer temporal ?{ES}Desea guardar provisionalmente los datos en un fichero temporal ?", "", False), vbYesNo)

        If iResp <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        'Desa les dades a un xml.
        Dim sCamí As String
        Dim sFitxer As System.IO.FileStream
        Dim dtTaula As New DataTable
        Dim dsTaulaPetita As New DataSet
        Dim dgvCurrentRow As DataGridViewRow
        ' One buffer sized to the column count is reused; each DataRowCollection.Add copies its
        ' values into a new row.
        Dim oRow(DGV1.Columns.Count - 1) As Object
        Dim iNumFila As Integer = 0
        Dim iBarraAnterior As Integer

        sCamí = IO.Path.Combine(Windows.Forms.Application.StartupPath, "Dades.xml")

        Try
            'Posem format a la barra de progrés
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure
            ToolStripBarraProgrés.Text = StrDup(10, "·")
            ToolStripBarraProgrés.Visible = True

            For Each objColumn As Object In DGV1.Columns
                ' Columns get the DataTable's default names, so the file is read back by position,
                ' not by name.
                dtTaula.Columns.Add()
            Next

            'Carregem les dades.
            For Each dgvCurrentRow In DGV1.Rows

                iNumFila = iNumFila + 1
                ToolStripProcésEnCurs.Text = "Desant... " & iNumFila & "   " & dgvCurrentRow.Cells("DataAss").Value & "   " & Trim(dgvCurrentRow.Cells("Descripció").Value) & "   " & dgvCurrentRow.Cells("Import").Value & "   " & Trim(dgvCurrentRow.Cells("Contrapartida").Value)
                iBarraAnterior = Int(10 * iNumFila / DGV1.Rows.Count)
                ToolStripBarraProgrés.Text = Strings.Left(StrDup(iBarraAnterior, "█") & StrDup(10, "·"), 10)

                StatusStrip1.Refresh()
                For i As Integer = 0 To dgvCurrentRow.Cells.Count - 1
                    oRow(i) = dgvCurrentRow.Cells(i).Value
                Next
                dtTaula.Rows.Add(oRow)
            Next

            'Esborrem el fitxer si ja existeix.
            If System.IO.File.Exists(sCamí) Then
                ' File.OpenWrite does not truncate an existing file, so the old one is deleted
                ' first; otherwise bytes from a longer earlier file would remain after the new
                ' XML.
                System.IO.File.Delete(sCamí)
            End If

            sFitxer = System.IO.File.OpenWrite(sCamí)
            dsTaulaPetita.Tables.Add(dtTaula)
            dsTaulaPetita.WriteXml(sFitxer)
            sFitxer.Close()

            MsgBox(Trad(201, "Procés finalitzat", False) & fCR(1) & Trad("S'han desat les dades actuals al fitxer:{ES}Se han guardado los datos actuales en el fichero:", "", False) & fCR(2) & sCamí)

            'Esborra la barra de progrés
            ToolStripProcésEnCurs.Text = "--"
            ToolStripProcésEnCurs.BackColor = SystemColors.Control
            ToolStripBarraProgrés.Visible = False
            StatusStrip1.Refresh()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the import layout and accounts under the same registry keys Me_Load reads; called
    ''' after a successful Excel read and when the form closes.
    ''' </summary>
    Private Sub zDesarSettings()
        'Desa els settings del workbook a la Registry.
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "Arxiu", txtArxiutxtCamí.Text)
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "Compte", txtCompte.Text)
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ContrapartidaPerDefecte", txtContrapartidaPerDefecte.Text)

        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "FilaPrimerMov", txtFilaPrimer.Text)
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "FilaÚltimMov", txtFilaÚltim.Text)
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColData", txtColData.Text)
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColDescripció", txtColDescripció.Text)
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColDescripció2", txtColDescripció2.Text)
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColImport", txtColImport.Text)
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColContrapartida", txtColContrapartida.Text)
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColControl", txtColControl.Text)
        SaveSetting(Windows.Forms.Application.ProductName, "ExcelImport", "ColCCost", txtColCCost.Text)

    End Sub

    ''' <summary>
    ''' Replaces the grid with the rows in Dades.xml when that file exists. The table's column count
    ''' decides the mapping. 5 columns fill the grid up to the contra account with blank control and
    ''' cost centre, 6 add the control, and 7 fill every column. A table with any other count adds
    ''' nothing.
    ''' </summary>
    Private Sub zOmplirDGV1deXML()
        'Omple el Grid amb les dades que hi han al fitxer xml local.
        Dim sCamí As String
        Dim xmlReader As Xml.XmlReader = Nothing
        Dim oRow(DGV1.Columns.Count - 1) As Object
        Dim xmlDataSet As New DataSet
        Dim xmlDataTable As New DataTable
        Dim xmlDataRow As DataRow
        Dim oRowNew As Windows.Forms.DataGridViewRow = New DataGridViewRow
        Dim dData As DateTime

        sCamí = IO.Path.Combine(Windows.Forms.Application.StartupPath, "Dades.xml")
        Try

            If System.IO.File.Exists(sCamí) Then
                DGV1.Rows.Clear()
                xmlReader = System.Xml.XmlReader.Create(sCamí, New Xml.XmlReaderSettings())
                xmlDataSet.ReadXml(xmlReader)

                For Each xmlDataTable In xmlDataSet.Tables
                    For Each xmlDataRow In xmlDataTable.Rows
                        ' The first column is converted to a Date and .Date drops any time part; a
                        ' value that cannot be converted raises, and loading stops with a message,
                        ' keeping the rows added so far.
                        dData = xmlDataRow(0) & ""
                        dData = dData.Date
                        Select Case xmlDataTable.Columns.Count
                            Case 5
                                DGV1.Rows.Add(dData,
                                              xmlDataRow(1) & "",
                                              Trim(xmlDataRow(2) & ""),
                                              CDbl(xmlDataRow(3) & ""),
                                              Trim(xmlDataRow(4) & ""),
                                              "",
                                              "")
                            Case 6
                                DGV1.Rows.Add(dData,
                                              xmlDataRow(1) & "",
                                              Trim(xmlDataRow(2) & ""),
                                              CDbl(xmlDataRow(3) & ""),
                                              Trim(xmlDataRow(4) & ""),
                                              Trim(xmlDataRow(5) & ""),
                                              "")
                            Case 7
                                DGV1.Rows.Add(dData,
                                              xmlDataRow(1) & "",
                                              Trim(xmlDataRow(2) & ""),
                                              CDbl(xmlDataRow(3) & ""),
                                              Trim(xmlDataRow(4) & ""),
                                              Trim(xmlDataRow(5) & ""),
                                              Trim(xmlDataRow(6) & ""))
                        End Select
                    Next
                Next
                xmlReader.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the reader also on the path where reading failed before the explicit Close in
            ' the Try.
            If xmlReader IsNot Nothing Then xmlReader.Close()
        End Try

    End Sub

#End Region

End Class
