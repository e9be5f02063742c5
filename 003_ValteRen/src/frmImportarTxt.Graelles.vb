' Partial form code that sets up and fills the two grids used when importing a text file of
' entries. dgvAssentaments shows the imported rows bound to LaTemporal.ImportacióTxtTable, and
' dgvErrors lists the problems found while checking them. zConfigurarDgvErrors must run before
' xLlistarError, because each error row is added as seven positional values that match the seven
' unbound columns it creates. xLlistarError reads the current row through
' LaTemporal.ImportacióTxtRow and the current text line in mLínia. It sets the form-level flags
' wHiHaErrors and wErrorCrític but never clears them. Every method shows its own exceptions in a
' message box instead of passing them to the caller.
Partial Public Class frmImportarTxt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one row to dgvErrors for error code xError. A non-empty xMissatge replaces the text
    ''' chosen from the code. Codes with no case below, such as 16 or 20, end up with an empty
    ''' message unless xMissatge is given.
    ''' </summary>
    Private Sub xLlistarError(ByVal xError As Integer, Optional ByVal xMissatge As String = "")
        Dim mMissatge As String

        mMissatge = ""
        ' Set before the Try, so the flag is raised even if adding the row fails later; nothing
        ' here resets it, so it stays True once any error has been listed.
        wHiHaErrors = True

        Try

            ' A caller-supplied text wins even for codes that have their own case, but the code
            ' alone still decides whether the row is marked critical.
            If xMissatge <> "" Then
                mMissatge = xMissatge
            Else

                Select Case xError
                    Case 1 : mMissatge = Trad(1057.104, "L'opció d'IVA està desactivada", False)
                    Case 2 : mMissatge = Trad(1057.105, "Tipus de línia incorrecte", False)
                    Case 3 : mMissatge = Trad(8.013, "Data incorrecta", False)
                    ' Codes 4, 7 and 15 append pbErrorText, so it must already hold the offending
                    ' value when these codes are reported; code 15 puts " : " before it.
                    Case 4 : mMissatge = Trad(1057.106, "Compte incorrecte", False) & pbErrorText

                    Case 5 : mMissatge = Trad(1057.107, "L'opció de moneda estrangera està desactivada", False)
                    Case 6 : mMissatge = Trad(1057.108, "L'opció de costos està desactivada", False)
                    Case 7 : mMissatge = Trad(1057.109, "Centre Cost incorrecte", False) & pbErrorText
                    Case 8 : mMissatge = Trad(1057.111, "L'opció d'efectes a cobrar està desactivada", False)

                    Case 9 : mMissatge = Trad(1057.112, "L'opció d'efectes a pagar està desactivada", False)
                    Case 10 : mMissatge = Trad(1057.113, "Import Iva incorrecte", False)
                    Case 12 : mMissatge = Trad(1057.115, "Diferència Import Venciments/Assentament", False)
                    Case 13 : mMissatge = Trad(1057.116, "Identificador D/H incorrecte", False)
                    Case 14 : mMissatge = Trad(1057.117, "Data de VENCIMENT incorrecta", False)
                    Case 15 : mMissatge = Trad(1054.9, "C.Cost sobre un Compte improcedent", False) & " : " & pbErrorText
                    Case 21 : mMissatge = Trad(1057.118, "L'opció de cartera de clients està desactivada", False)
                    Case 22 : mMissatge = Trad(1057.123, "L'opció de registre de retencions d'IRPF està desactivada", False)
                End Select
            End If

            ' Critical codes get an X in the first column and set wErrorCrític, while 10, 11 and
            ' 12 are listed without the mark. Code 17 is critical but has no text case, so its
            ' message comes only from xMissatge.
            Dim eCritico As Boolean
            Select Case xError
                Case 1, 2, 3, 4, 6, 7, 8, 9, 13, 14, 15, 17, 21, 22
                    eCritico = True
                    wErrorCrític = True
                Case Else
                    eCritico = False
            End Select

            ' Code 11 describes the entry just finished rather than the current line. It shows the
            ' previous Txt_Id, the number, type and date kept in wNAnt, wTAnt and wDAnt, and a
            ' blank line column. For example, a current row with Txt_Id 8 produces an error row
            ' showing 7.
            If xError = 11 Then      'ByVal xMissatge: Nom Diari
                dgvErrors.Rows.Add(New Object() {" ", LaTemporal.ImportacióTxtRow.Item("Txt_Id") - 1, wNAnt, "", wTAnt, wDAnt, mMissatge})
            Else
                ' The seven values line up with the columns Err, Id, Número, Línia, Tipus, Data
                ' and Error made by zConfigurarDgvErrors. Type and date come from the raw text
                ' line mLínia through zExtreuTxt, and the extracted line type is passed as the
                ' second argument when the date is extracted.
                dgvErrors.Rows.Add(New Object() {IIf(eCritico, "X", " "), LaTemporal.ImportacióTxtRow.Item("Txt_Id"),
                                                 LaTemporal.ImportacióTxtRow.Item("Txt_Número"), LaTemporal.ImportacióTxtRow.Item("Txt_SubNúmero"),
                                                 zExtreuTxt("TipusLínia", " ", mLínia),
                                                 zExtreuTxt("Data", zExtreuTxt("TipusLínia", " ", mLínia), mLínia), mMissatge})

            End If

            ' Resizing after each added row keeps every column fitted to the longest text so far;
            ' each call rescans all rows already listed.
            dgvErrors.AutoResizeColumns()

        Catch ex As Exception
            ' If Rows.Add fails, for instance because dgvErrors has no columns yet, the error is
            ' shown here and that row is lost, though wHiHaErrors is already True.
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    ''' <summary>
    ''' Builds dgvErrors as a read-only grid of seven unbound columns. The order set here is the
    ''' positional order that both Rows.Add calls in xLlistarError depend on, so adding, removing or
    ''' moving a column means changing those calls too.
    ''' </summary>
    Private Sub zConfigurarDgvErrors()

        Try

            With dgvErrors
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .ReadOnly = True

                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .ColumnCount = 7
                .AllowUserToAddRows = False

                ' The counter i walks the columns in order, so inserting a block here shifts the
                ' index of every later column.
                Dim i As Byte = 0
                ' Column 0 holds the X mark for critical errors; only its Name is set, with no
                ' HeaderText.
                .Columns(i).Name = "Err"
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                i += 1
                .Columns(i).Name = "Id"
                .Columns(i).HeaderText = "Id"
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                i += 1
                .Columns(i).Name = "Número"
                .Columns(i).HeaderText = Trad(7.001, "núm.", False)
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                i += 1
                .Columns(i).Name = "Línia"
                .Columns(i).HeaderText = "lín."
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                i += 1
                .Columns(i).Name = "Tipus"
                .Columns(i).HeaderText = Trad(38, "Tipus", False)
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                i += 1
                .Columns(i).Name = "Data"
                .Columns(i).HeaderText = Trad(8, "Data", False)
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                i += 1
                .Columns(i).Name = "Error"
                .Columns(i).HeaderText = Trad(105, "Error", False)
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            End With

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Binds dgvAssentaments to the temporary import table, hides every column and then shows only
    ''' the ones named below, ordered by the counter i.
    ''' </summary>
    Private Sub zConfigurarDgvAssentaments()
        'En aquest mètode es configuren les columnes del datagridview dgvAssentaments

        Dim i As Integer

        Try

            With dgvAssentaments
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .ReadOnly = True
                ' With automatic column generation, binding creates one column per table field.
                ' The loop that follows hides them all, so any field not named below stays hidden.
                .DataSource = LaTemporal.ImportacióTxtTable

                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                For Each cl In .Columns
                    cl.Visible = False
                Next
            End With

            i = 0

            ' Each Columns(name) lookup needs that field to exist in ImportacióTxtTable. A missing
            ' name returns Nothing and the property set throws, so the Catch leaves all later
            ' columns hidden and the grid itself not made visible.
            With dgvAssentaments.Columns("Txt_Id")
                .DisplayIndex = i : .Width = 35 : .HeaderText = "Id"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The Id column takes slot 0 but shows only when LaActual.OpcióMultiDiari is True.
                ' The counter i still advances, so the display order of the other columns does not
                ' depend on this option.
                .Visible = LaActual.OpcióMultiDiari
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Número")
                .DisplayIndex = i : .Visible = True : .Width = 35 : .HeaderText = Trad(7.001, "núm.", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_SubNúmero")
                .DisplayIndex = i : .Visible = True : .Width = 25 : .HeaderText = "lín."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_TipusLin")
                .DisplayIndex = i : .Visible = True : .Width = 23 : .HeaderText = "Tip"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With


            i += 1
            With dgvAssentaments.Columns("Txt_Data")
                .DisplayIndex = i : .Visible = True : .Width = 70 : .HeaderText = Trad(8, "Data", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Compte")
                .DisplayIndex = i : .Visible = True : .Width = 68 : .HeaderText = Trad(9, "Compte", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_CentreCost")
                .DisplayIndex = i : .Visible = True : .Width = 55 : .HeaderText = Trad(13, "C. Cost", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_DH")
                .DisplayIndex = i : .Visible = True : .Width = 23 : .HeaderText = "DH"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Descripció")
                .DisplayIndex = i : .Visible = True : .Width = 110 : .HeaderText = Trad(10, "Descripció", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Control")
                .DisplayIndex = i : .Visible = True : .Width = 100 : .HeaderText = Trad(17, "Control", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Import")
                .DisplayIndex = i : .Visible = True : .Width = 75 : .HeaderText = Trad(11, "Import", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The #,0.00 format groups thousands and always shows two decimals, so 1234.5
                ' appears as 1,234.50 under a culture using comma and point. The separators follow
                ' the current culture.
                .DefaultCellStyle.Format = "#,0.00"
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Divisa")
                ' Both currency columns depend on LaActual.OpcióDivisa, so they appear or
                ' disappear together, while keeping their display slots.
                .DisplayIndex = i : .Visible = LaActual.OpcióDivisa : .Width = 30 : .HeaderText = Trad(15, "Divisa", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_ImportDivisa")
                .DisplayIndex = i : .Visible = LaActual.OpcióDivisa : .Width = 75 : .HeaderText = Trad(16, "Import Div.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_TipusCor")
                .DisplayIndex = i : .Visible = True : .Width = 30 : .HeaderText = "TC"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Venciment")
                .DisplayIndex = i : .Visible = True : .Width = 70 : .HeaderText = Trad(80, "Venciment", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Banc")
                .DisplayIndex = i : .Visible = True : .Width = 40 : .HeaderText = Trad(81, "Banc", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Observació")
                .DisplayIndex = i : .Visible = True : .Width = 100 : .HeaderText = Trad(82, "Observacions", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Situació")
                .DisplayIndex = i : .Visible = True : .Width = 40 : .HeaderText = Trad(83.001, "Sit.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_DataSituació")
                .DisplayIndex = i : .Visible = True : .Width = 70 : .HeaderText = Trad(8.015, "Data Sit.", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_NomCli")
                .DisplayIndex = i : .Visible = True : .Width = 100 : .HeaderText = Trad(29, "Nom", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_NifCli")
                .DisplayIndex = i : .Visible = True : .Width = 60 : .HeaderText = Trad(121, "NIF", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Base")
                .DisplayIndex = i : .Visible = True : .Width = 75 : .HeaderText = Trad(122.002, "Base", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Quota")
                .DisplayIndex = i : .Visible = True : .Width = 75 : .HeaderText = Trad(123, "Import Iva", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Tipus")
                .DisplayIndex = i : .Visible = True : .Width = 40 : .HeaderText = "Tip."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_Percent")
                .DisplayIndex = i : .Visible = True : .Width = 30 : .HeaderText = "%"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_ObservEfecte")
                ' The last two columns follow LaActual.OpcióCarCli and LaActual.OpcióSII. Their
                ' headers come from Trad called with the whole text in the first argument and an
                ' empty second argument.
                .DisplayIndex = i : .Visible = LaActual.OpcióCarCli : .Width = 100
                .HeaderText = Trad("Observ. Efecte Cartera{ES}Observac. Efecto Cartera", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            i += 1
            With dgvAssentaments.Columns("Txt_SIIDescripcióFra")
                .DisplayIndex = i : .Visible = LaActual.OpcióSII : .Width = 100
                .HeaderText = Trad("Descripció Fra.{ES}Descripción Fra.", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            ' Reached only when every named column was found, so a partly configured grid is never
            ' made visible.
            dgvAssentaments.Visible = True

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

End Class
