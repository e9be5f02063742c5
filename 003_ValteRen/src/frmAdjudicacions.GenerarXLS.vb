' Builds an Excel .xls report through Office interop from two tables. Each row of yTable becomes
' one budget column, starting at column O and filled from the form's parallel budget arrays. Each
' row of xTable becomes one detail line, starting at row 12. A detail amount goes under the budget
' column whose code and cost centre both match, or into column N (pending) when none matches. SUM
' formulas then give row, column and grand totals. The target file is chosen before any sheet
' work, progress is shown in lblProcésEnCurs, and mCancelarExportacio can stop the detail loop
' early.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class frmAdjudicacions
    Inherits System.Windows.Forms.Form

#Region "Opcions XTabAssentDet"

    ''' <summary>
    ''' xTable supplies the accounting detail lines and yTable the budgets. mPressupostsArray,
    ''' mCentresArray and the date and sum arrays are read by the same index as yTable's rows, so
    ''' they need an entry for every yTable row.
    ''' </summary>
    Private Sub zGenerarXLS(ByVal xTable As DataTable, ByVal yTable As DataTable)
        Dim sfilexls = ""
        Dim dfh1 As Date
        ' A new Excel instance is started for every call, and every exit path below closes the
        ' workbook and quits it.
        Dim exApp As New Excel.Application
        Dim exLibre As Excel.Workbook = exApp.Workbooks.Add
        Dim exSheet As New Excel.Worksheet
        exSheet = exLibre.Sheets(1)
        Dim exFila As Integer
        Dim exCella As Integer

        Try
            dfh1 = Now
            With SaveFileDialog1
                ' When the process was launched with the XlsSiiRep argument (compared
                ' case-insensitively), the file name comes from the third command-line option
                ' instead of being generated.
                If UCase(modGemWinComú.pbComLinArgProcés) = UCase("XlsSiiRep") Then
                    .FileName = pbComLinArgOpció3
                Else
                    ' The generated name combines "GW-", the translated word (both language
                    ' variants are passed in one string, separated by {ES}) and a timestamp.
                    .FileName = "GW-" & modGemWinComú.Trad("Adjudicacions{ES}Adjudicaciones", "", False) & Trim(Format(dfh1, "yyyyMMdd_hhmmss")) & ".xls"
                End If
                .DefaultExt = ".xls"
                .Filter = "Excel Files(*.xls)|*.xls|All files (*.*)|*.*"
                .FilterIndex = 1
                .OverwritePrompt = False

                If .ShowDialog() = DialogResult.OK Then
                    sfilexls = .FileName
                Else
                    ' On cancel, the workbook is closed without saving and Excel is quit, so no
                    ' hidden Excel process is left behind.
                    exLibre.Close(False)
                    exApp.Quit()
                    Exit Sub
                End If
            End With

            ' Layout: row 10 holds headers in B..N, row 11 holds totals, and data starts at row
            ' 12. Budget columns start at O (15); rows 2, 3 and 7–9 of those columns hold the
            ' budget code, centre, start date, end date and amount.
            exFila = 1
            exCella = 0
            With exSheet
                .Cells.EntireColumn.Font.Size = 9
                .Range("O6").Font.Bold = True
                .Range("O1", "AN8").HorizontalAlignment = 3
                .Range("O1", "AN8").VerticalAlignment = 2
                .Range(exSheet.Cells(9, 7).address, exSheet.Cells(9, 8).address).VerticalAlignment = 2
                exSheet.Range("A1", "M1").EntireColumn.AutoFit()
                ' These labels sit in column N, beside the budget rows 7–9 that they caption.
                .Cells(7, 14) = "FECHA INICIO"
                .Cells(8, 14) = "FECHA FIN"
                .Cells(9, 14) = "IMPORTE"
                .Range("B10", "M10").Interior.ColorIndex = XLColor.Black
                .Range("B10", "N10").Font.ColorIndex = 2
                .Range("B11", "N11").Font.Name = "Arial"
                .Range("B10", "N10").HorizontalAlignment = 3
                .Range("B10", "N10").VerticalAlignment = 2
                .Range("B10", "N10").EntireRow.RowHeight = 50
                .Range("B11", "C11").Interior.ColorIndex = 9
                .Range("B11", "N11").Font.ColorIndex = 2
                .Range("L3", "N10").Interior.ColorIndex = XLColor.Black
                ' The 13 headers run from column B (2) to N (14). N, "PENDIENTE IMPUTAR", receives
                ' amounts that match no budget.
                exCella = 2

                .Cells(10, exCella) = "CUENTA CONTABLE"
                exCella = exCella + 1
                .Cells(10, exCella) = "CENTRO"
                exCella = exCella + 1
                .Cells(10, exCella) = "CONTROL"
                exCella = exCella + 1
                .Cells(10, exCella) = "REF. DOCUEMTO"
                exCella = exCella + 1
                .Cells(10, exCella) = "FECHA ASIENTO"
                exCella = exCella + 1
                .Cells(10, exCella) = "DESCRIPCIÓN ASIENTO"
                exCella = exCella + 1
                .Cells(10, exCella) = "PROVEEDOR"
                exCella = exCella + 1
                .Cells(10, exCella) = "CONCEPTO"
                exCella = exCella + 1
                .Cells(10, exCella) = "IMPORTE"
                exCella = exCella + 1
                .Cells(10, exCella) = "FECHA PAGO"
                exCella = exCella + 1
                .Cells(10, exCella) = "FORMA PAGO"
                exCella = exCella + 1
                .Cells(10, exCella) = "COMENTARIOS"
                exCella = exCella + 1
                .Cells(10, exCella) = "PENDIENTE IMPUTAR"
                .Range("L4", "L9").Font.ColorIndex = 2
                .Range("L4", "L9").Font.Bold = True
                .Range("L4", "L9").Font.Italic = True

                .Range("B11:G11").Merge()
                .Range("B11").Font.Italic = True
                .Range("B11").HorizontalAlignment = 3

                .Range("N7", "AN9").Font.ColorIndex = 2
                .Range("N7", "AN9").Font.Italic = True


                ' exCella starts at 14 and is incremented before use, so the first budget lands in
                ' column 15 (O). After the loop it equals 14 plus the number of yTable rows.
                exCella = 14
                exFila = 2
                Dim spointer2 As Integer = 0
                ' scel walks the Excel palette indexes used to shade rows 3–5 of each budget
                ' column.
                Dim scel As Integer = 2
                lblProcésEnCurs.Visible = True
                For Each dRegistre As DataRow In yTable.Rows
                    exCella = exCella + 1
                    Dim impexis As Long = 0

                    Dim cadenaconexion As OleDbConnection = New OleDbConnection(modValteRen.LaActual.CadenaConnexió)
                    cadenaconexion.Open()
                    Dim consulta As String = "SELECT AsdImport FROM AssentDet ad LEFT JOIN Pressupost pr ON ad.PreId_presupuesto = pr.PreId WHERE ad.PreId = '" & mPressupostsArray(spointer2) & "'"
                    cadenaconexion.Dispose()

                    lblProcésEnCurs.Text = CStr(exCella - 14) & " / " & CStr(yTable.Rows.Count)
                    lblProcésEnCurs.Refresh()

                    ' The code and centre cells are set to text format before they are written, so
                    ' Excel keeps them exactly as given (for example leading zeros).
                    .Range(exSheet.Cells(2, exCella).address).NumberFormat = "@"
                    .Range(exSheet.Cells(3, exCella).address).NumberFormat = "@"

                    ' Values are written only when the budget array is non-empty; spointer2 still
                    ' advances on every iteration.
                    If mPressupostsArray.Length > 0 Then
                        .Cells(2, exCella).value = mPressupostsArray(spointer2)
                        .Cells(3, exCella).value = mCentresArray(spointer2)
                        .Cells(7, exCella).value = mPressupostsDataIniciArray(spointer2)
                        .Cells(8, exCella).value = mPressupostsDataFiArray(spointer2)
                        Dim imp2 As Double = CDbl(mPressupostosSumAssArray(spointer2))
                        .Cells(9, exCella).value = imp2
                    End If


                    scel = scel + 1
                    .Range(exSheet.Cells(3, exCella).address, exSheet.Cells(5, exCella).address).VerticalAlignment = 2

                    ' The first column gets index 3. Once scel reaches 57, beyond the 56-entry
                    ' palette, it resets to 2, and that column is left unshaded.
                    If scel >= 57 Then scel = 2 Else .Range(exSheet.Cells(3, exCella).address, exSheet.Cells(5, exCella).address).Interior.ColorIndex = scel
                    .Range(exSheet.Cells(1, exCella).address, exSheet.Cells(2, exCella).address).Interior.ColorIndex = XLColor.Gray25
                    .Range(exSheet.Cells(1, exCella).address, exSheet.Cells(2, exCella).address).Font.ColorIndex = 3
                    .Range(exSheet.Cells(1, exCella).address, exSheet.Cells(2, exCella).address).Font.Size = 12
                    .Range(exSheet.Cells(1, exCella).address, exSheet.Cells(2, exCella).address).Font.Bold = True

                    .Range(exSheet.Cells(1, exCella).address, exSheet.Cells(2, exCella).address).Borders.LineStyle = 1
                    .Range(exSheet.Cells(1, exCella).address, exSheet.Cells(2, exCella).address).Borders.Weight = 3
                    .Range(exSheet.Cells(1, exCella).address, exSheet.Cells(2, exCella).address).Borders.Weight = 3
                    .Range(exSheet.Cells(7, exCella).address, exSheet.Cells(9, exCella).address).Interior.ColorIndex = XLColor.Black

                    ' The header band styling of B10:M10 and row 11 is applied again on every
                    ' budget iteration.
                    .Range("B10", "M10").Interior.ColorIndex = XLColor.Black
                    .Range("B10", "M10").Font.ColorIndex = 2
                    .Range("B11", "M11").Font.Name = "Arial"
                    .Range("B10", "M10").HorizontalAlignment = 3
                    .Range("B10", "M10").VerticalAlignment = 2
                    .Range("B10", "M10").EntireRow.RowHeight = 50
                    .Range("B11", "N11").Interior.ColorIndex = 10
                    .Range("B11", "N11").Font.ColorIndex = 2
                    .Range("M3", "M10").Interior.ColorIndex = XLColor.Black
                    spointer2 = spointer2 + 1
                Next

                lblProcésEnCurs.Visible = False
                ' The grand-total column sits just after the last budget column. For example, with
                ' 3 budgets in O..Q it is R.
                .Cells(10, exCella + 1) = "TOTAL IMPUTADO"
                .Range(exSheet.Cells(10, exCella + 1).address).VerticalAlignment = 2
                .Range(exSheet.Cells(10, exCella + 1).address).Font.Italic = True
                .Range(exSheet.Cells(10, exCella + 1).address).Font.Underline = True

                Dim i As Integer = 0
                Dim spointer As Integer = 0
                Dim encont As Boolean
                exFila = 11
                lblProcésEnCurs.Visible = True
                For Each dRegistre As DataRow In xTable.Rows
                    ' Cancelling resets the flag and leaves the loop. Totals, formatting and
                    ' saving still run, so the file holds only the rows written so far.
                    If mCancelarExportacio Then mCancelarExportacio = False : Exit For
                    encont = False
                    exFila = exFila + 1
                    ' Columns C, D and E (centre, control, document reference) are forced to text
                    ' before their values are written.
                    .Range(exSheet.Cells(exFila, 3).address).NumberFormat = "@"
                    .Range(exSheet.Cells(exFila, 4).address).NumberFormat = "@"
                    .Range(exSheet.Cells(exFila, 5).address).NumberFormat = "@"
                    lblProcésEnCurs.BackColor = Color.DeepSkyBlue
                    lblProcésEnCurs.Text = CStr(exFila - 11) & " / " & CStr(xTable.Rows.Count) & Space(20) & Trim(dRegistre!AsdIdDet) & Space(5) & dRegistre!AscData
                    lblProcésEnCurs.Refresh()
                    .Cells(exFila, 2).value = dRegistre!AsdCompte
                    .Cells(exFila, 3).value = dRegistre!AsdCentreCost
                    .Cells(exFila, 4).value = dRegistre!AsdControl
                    .Cells(exFila, 5).value = dRegistre!AsdRefDocument
                    .Cells(exFila, 6).value = dRegistre!AscData
                    .Cells(exFila, 7).value = dRegistre!ComDescripció
                    .Cells(exFila, 8).Value = dRegistre!ComNif
                    .Cells(exFila, 9).value = dRegistre!AsdDescripció
                    ' Column 11 (FECHA PAGO) and column 12 (FORMA PAGO) come from the MaxAscData
                    ' and MaxAsdCompte1 fields. Column 13 (COMENTARIOS) is left empty.
                    .Cells(exFila, 11).value = dRegistre!MaxAscData.ToString
                    .Cells(exFila, 12).value = dRegistre!MaxAsdCompte1
                    .Cells(exFila, 10).value = dRegistre!AsdImport
                    ' Matching is tried only when the line has a non-empty budget code.
                    If Not IsNothing(dRegistre!PreCodi) AndAlso dRegistre!PreCodi.ToString <> "" AndAlso Not IsDBNull(dRegistre!PreCodi) Then
                        For i = 0 To mPressupostsArray.Length - 1
                            ' A line is placed under budget i only when both the code and the cost
                            ' centre equal entry i. encont keeps it to the first match.
                            If dRegistre!PreCodi.ToString = mPressupostsArray(i) And dRegistre!AsdCentreCost.ToString = mCentresArray(i) And encont = False Then
                                .Cells(exFila, 15 + i) = dRegistre!AsdImport
                                encont = True
                            End If
                            ' The column total in row 11 sums rows 12 through 12 + rowcount − 1.
                            ' The text depends only on the row count, so rewriting it for each
                            ' line visited yields the same formula.
                            .Range(exSheet.Cells(11, 15 + i).Address).Formula = "=SUM(" & .Cells(12, 15 + i).Address & ":" & .Cells(12 + xTable.Rows.Count - 1, 15 + i).Address & ")"
                            If encont = True Then Exit For
                        Next
                    End If
                    ' An unmatched line's amount goes to column N, so every amount lands in
                    ' exactly one of N or a budget column.
                    If encont = False Then .Cells(exFila, 14).Value = dRegistre!AsdImport
                    ' The row total sums the budget columns only, not N. Example: with budgets in
                    ' O..Q, a line matched to the second budget has its amount in P12, and R12
                    ' becomes =SUM($O$12:$Q$12).
                    .Range(exSheet.Cells(exFila, exCella + 1).Address).Formula = "=SUM(" & .Cells(exFila, 15).Address & ":" & .Cells(exFila, exCella).Address & ")"
                    .Range(exSheet.Cells(exFila, exCella + 1).Address).NumberFormat = "#,##0.00€"

                    ' The border range spans from two rows above the current row down to it,
                    ' across B..N, so each pass overlaps the previous rows.
                    .Range(exSheet.Cells(exFila - 2, 2).address, exSheet.Cells(exFila, 14).address).Borders.LineStyle = 3
                Next

                ' The grand total in row 11 adds the per-budget column totals from O11 to the last
                ' budget column.
                .Range(exSheet.Cells(11, exCella + 1).Address).Formula = "=SUM(" & .Cells(11, 15).Address & ":" & .Cells(11, exCella).Address & ")"
                .Range(exSheet.Cells(11, exCella + 1).Address).NumberFormat = "#,##0.00€"
                lblProcésEnCurs.Visible = False
                .Range(exSheet.Cells(10, exCella + 1).address, exSheet.Cells(exFila, exCella + 1).address).Font.Bold = True
                ' N11 totals the unmatched amounts and J11 totals all line amounts. J11 should
                ' therefore equal N11 plus the grand total when every row was written.
                .Range("N11").Formula = "=SUM(" & .Cells(12, 14).Address & ":" & .Cells(exFila, 14).Address & ")"
                .Range(exSheet.Cells(11, 14).address, exSheet.Cells(exFila, 14).address).NumberFormat = "#,##0.00€"
                .Range("J11").Formula = "=SUM(" & .Cells(12, 10).Address & ":" & .Cells(exFila, 10).Address & ")"
                .Range(exSheet.Cells(11, 10).address, exSheet.Cells(exFila, 10).address).NumberFormat = "#,##0.00€"

                ' Font, border and currency formatting cover the whole block of budget columns
                ' from row 11 down to the last data row.
                .Range(exSheet.Cells(11, 15).address, exSheet.Cells(exFila, exCella).address).Font.ColorIndex = 8
                .Range(exSheet.Cells(11, 15).address, exSheet.Cells(exFila, exCella).address).Borders.LineStyle = 4

                .Range(exSheet.Cells(11, 15).address, exSheet.Cells(exFila, exCella).address).NumberFormat = "#,##0.00€"

                .Range(exSheet.Cells(9, 15).address, exSheet.Cells(9, exCella).address).NumberFormat = "#,##0.00€"

                .Range(exSheet.Cells(11, 15).address, exSheet.Cells(11, exCella).address).Interior.ColorIndex = 9
                .Range(exSheet.Cells(11, 15).address, exSheet.Cells(11, exCella).address).Interior.ColorIndex = 1
                ' Columns are autofitted last, after all values and formats are in place, so the
                ' widths reflect the final content.
                .Cells.EntireColumn.AutoFit()
                lblProcésEnCurs.BackColor = Color.Transparent
                lblProcésEnCurs.Text = "-"
                lblProcésEnCurs.Refresh()
                Me.Cursor = Cursors.Default
            End With
            ' xlExcel8 saves in the Excel 97–2003 .xls format that matches the dialog filter.
            ' Excel is quit before the user is offered to open the file with the system's default
            ' program.
            exLibre.SaveAs(sfilexls, Excel.XlFileFormat.xlExcel8, , , , , Excel.XlSaveAsAccessMode.xlNoChange)
            exLibre.Close()
            exApp.Quit()
            Dim MissatgeStr = modGemWinComú.Trad("Voleu visualitzar el document excel creat ?{ES}Desea visualizar el documento excel creado ?", "", False)
            If MsgBox(MissatgeStr, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then ObrirAmbElSistema(sfilexls)
        Catch ex As Exception
            ' On any error, the cursor and progress label are reset and the message is shown, then
            ' Excel is closed and quit so no background instance remains.
            Me.Cursor = Cursors.Default
            lblProcésEnCurs.Visible = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            exLibre.Close()
            exApp.Quit()
        End Try

    End Sub

#End Region


End Class
