Imports System.IO

Partial Public Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks in red each default account that is not an operative account of the ledger, and each
    ''' default cost centre that does not exist. Empty boxes are not marked.
    ''' </summary>
    Private Sub zComprovarComptesDefecte()
        ' One account object and one centre object serve every box. An empty box skips the load,
        ' and the colour test below checks the text first, so whatever an earlier box loaded is
        ' never judged for an empty one.
        Dim lCompte As New clsGwCompte
        Dim lCentre As New clsGwCentreCost
        For Each lTxt As TextBox In {txtDefVenComCompte0, txtDefVenComCompte1, txtDefVenComCompte2, txtDefSuplertsCompte0, txtDefIvaCompte0, txtDefIvaCompte1, txtDefIvaCompte2}
            If Trim(lTxt.Text) <> "" Then lCompte.Carregar(LaActual, Trim(lTxt.Text), Nothing)
            lTxt.BackColor = IIf(Trim(lTxt.Text) <> "" AndAlso Not lCompte.ComÉsOperatiu, Color.Red, SystemColors.Window)
        Next
        For Each lTxt As TextBox In {txtDefCCost0, txtDefCCost1, txtDefCCost2, txtDefSuplertsCCost0}
            If Trim(lTxt.Text) <> "" Then lCentre.Carregar(LaActual, Trim(lTxt.Text), Nothing)
            ' A centre counts as missing when CenCodi is empty after its load.
            lTxt.BackColor = IIf(Trim(lTxt.Text) <> "" AndAlso lCentre.CenCodi = "", Color.Red, SystemColors.Window)
        Next
    End Sub

    ''' <summary>
    ''' Reads the rows of the chosen sheet into the grid, one invoice per row, by the column letters
    ''' of the template. With "all rows" it reads on until the invoice number is empty. Empty
    ''' accounts and centres take the template defaults; the XLS columns keep what the sheet had.
    ''' It ends with zComprovacionsPrèvies.
    ''' </summary>
    Private Sub btnLlegir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlegir.Click
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Try
            ' The generate button stays hidden while rows are read, and the Catch hides it again
            ' after a failure.
            btnGenerarAssentaments.Visible = False
            If Not File.Exists(txtArxiuExcelCamí.Text) Then
                MsgBox(Trad(9010.002, "L'arxiu no existeix.", False))
                Exit Sub
            End If
            ' With no sheet entries yet, the list is filled from the file now. This opens Excel
            ' once before the read below opens it again.
            If comboFulls.Items.Count = 0 Then zOmplirComboFulls()
            ' The combo is still empty when the workbook gave no sheets or the fill failed, so
            ' reading stops here.
            If comboFulls.Text = "" Then
                MsgBox(Trad("Escolliu el full del document Excel{ES}Escoja la hoja del documento Excel", "", False))
                Exit Sub
            End If
            ' Answering No keeps the current rows, and the new ones are appended after them.
            If DGV1.Rows.Count > 0 Then
                If MsgBox("Voleu esborrar abans les " & DGV1.Rows.Count & " files de l'actual llista ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then DGV1.Rows.Clear()
            End If
            xlApp = New Microsoft.Office.Interop.Excel.Application
            xlWorkBook = xlApp.Workbooks.Open(txtArxiuExcelCamí.Text)
            ' The sheet number comes from the "N  Name" entries written by zOmplirComboFulls. Val
            ' of the first two characters gives 3 for "3  Vendes" and 12 for "12  Compres".
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = xlWorkBook.Worksheets.Item(CInt(Val(Microsoft.VisualBasic.Left(comboFulls.Text, 2))))
            ' Declared before the lambdas, which capture it, so each call reads the row the loop
            ' has reached.
            Dim lFila As Long
            ' The cell by the column letter of a template box; no letter gives Nothing.
            Dim lCel = Function(xCol As TextBox) As Object
                           If Trim(xCol.Text) = "" Then Return Nothing
                           Return xlWorkSheet.Cells(lFila, XlsColAZtoNum(xCol.Text))
                       End Function
            Dim lValor = Function(xCol As TextBox) If(lCel(xCol) Is Nothing, Nothing, lCel(xCol).Value)
            ' Concatenating "" turns an empty cell or an unset column into "" before trimming.
            Dim lText = Function(xCol As TextBox) Trim(lValor(xCol) & "")
            ' An unset column gives 0. Otherwise fObjToDbl's value of the cell is rounded to two
            ' decimals.
            Dim lImport = Function(xCol As TextBox) If(lCel(xCol) Is Nothing, 0, Math.Round(fObjToDbl(lCel(xCol)), 2))
            ' A real date is kept, and a number is taken as an OLE Automation serial date. Text or
            ' an empty cell gives pbDataBuida.
            Dim lData = Function(xCol As TextBox) As Date
                            Dim o As Object = lValor(xCol)
                            If IsDate(o) Then Return CDate(o)
                            If IsNumeric(o) Then Return Date.FromOADate(CDbl(o))
                            Return pbDataBuida
                        End Function
            ' With chkCompletar on, a non-empty code goes through LaActual.ExpandirCodiCompte,
            ' while an empty code stays empty.
            Dim lCompte = Function(xCodi As String) IIf(chkCompletar.Checked And xCodi <> "", LaActual.ExpandirCodiCompte(xCodi), xCodi)
            ' The default replaces only an empty code on a line with a non-zero amount. For
            ' example, "" with 250.00 gives the default box's text, "" with 0 stays "", and a code
            ' read from the sheet is never replaced.
            Dim lDefecte = Function(xLlegit As String, xDef As TextBox, xImport As Double) IIf(xLlegit = "" And xImport <> 0, Trim(xDef.Text), xLlegit)

            ' Index i of each of these arrays belongs to the same line, 0 to 2.
            Dim lColVenCom As TextBox() = {txtColVenComCompte0, txtColVenComCompte1, txtColVenComCompte2}
            Dim lColCCost As TextBox() = {txtColCCost0, txtColCCost1, txtColCCost2}
            Dim lColVenComImp As TextBox() = {txtColVenComImport0, txtColVenComImport1, txtColVenComImport2}
            Dim lColIva As TextBox() = {txtColIvaCompte0, txtColIvaCompte1, txtColIvaCompte2}
            Dim lColIvaQuota As TextBox() = {txtColIvaQuota0, txtColIvaQuota1, txtColIvaQuota2}

            Me.Cursor = Cursors.WaitCursor
            lFila = CLng(Val(txtFilaPrimer.Text))
            ' With chkTots the bound is Long.MaxValue, so only an empty invoice number ends the
            ' loop. Otherwise the range is inclusive, and a last row below the first reads
            ' nothing.
            Dim lÚltima As Long = IIf(chkTots.Checked, Long.MaxValue, CLng(Val(txtFilaÚltim.Text)))
            Do While lFila <= lÚltima
                ' An empty invoice number ends the read in all-rows mode, but inside a fixed range
                ' it only skips the row.
                If lText(txtColNúmFra) = "" Then
                    If chkTots.Checked Then Exit Do
                    lFila += 1
                    Continue Do
                End If
                ToolStripProcésEnCurs.Text = lFila & "   " & lText(txtColNúmFra)
                ' The loop runs on the UI thread, so the status strip is repainted by hand to show
                ' progress.
                StatusStrip1.Refresh()
                Dim lVenCom(2) As String, lCCost(2) As String, lVenComImp(2) As Double, lIva(2) As String, lIvaQuota(2) As Double
                For i As Integer = 0 To 2
                    lVenCom(i) = lCompte(lText(lColVenCom(i)))
                    lCCost(i) = lText(lColCCost(i))
                    lVenComImp(i) = lImport(lColVenComImp(i))
                    lIva(i) = lCompte(lText(lColIva(i)))
                    lIvaQuota(i) = lImport(lColIvaQuota(i))
                Next
                Dim lSupl As String = lCompte(lText(txtColSuplertsCompte0)), lSuplCC As String = lText(txtColSuplertsCCost0)
                ' With supplements off the amount is forced to 0, which also keeps lDefecte from
                ' filling the supplement defaults.
                Dim lSuplImp As Double = IIf(chkSuplerts.Checked, lImport(txtColSuplertsImport0), 0)
                Dim lDataFra As Date = lData(txtColDataFra)
                ' The values must follow the grid's column order. The assessment date falls back
                ' to the invoice date when no column is set. Rectifying and currency fields are
                ' blank or zero when their options are off, and the currency code is upper-cased.
                ' The codes as read, before defaults, go last.
                DGV1.Rows.Add(lText(txtColNúmFra), lText(txtColSèrie), lDataFra, IIf(Trim(txtColDataAss.Text) = "", lDataFra, lData(txtColDataAss)),
                              lCompte(lText(txtColCliProCompte)), lText(txtColCliProNom), lText(txtColCliProNif), lText(txtColRefDocument), lText(txtColComentari),
                              lText(txtColPressupost), lText(txtColPartida), lText(txtColCarrer), lText(txtColPoblació), lText(txtColCodiPostal), lText(txtColPaís),
                              lText(txtColDescripció), lImport(txtColTotalFra), lData(txtColDataVencim),
                              lDefecte(lVenCom(0), txtDefVenComCompte0, lVenComImp(0)), lDefecte(lCCost(0), txtDefCCost0, lVenComImp(0)), lVenComImp(0),
                              lDefecte(lVenCom(1), txtDefVenComCompte1, lVenComImp(1)), lDefecte(lCCost(1), txtDefCCost1, lVenComImp(1)), lVenComImp(1),
                              lDefecte(lVenCom(2), txtDefVenComCompte2, lVenComImp(2)), lDefecte(lCCost(2), txtDefCCost2, lVenComImp(2)), lVenComImp(2),
                              lDefecte(lSupl, txtDefSuplertsCompte0, lSuplImp), lDefecte(lSuplCC, txtDefSuplertsCCost0, lSuplImp), lSuplImp,
                              lDefecte(lIva(0), txtDefIvaCompte0, lIvaQuota(0)), lImport(txtColIvaBase0), lImport(txtColIvaPerc0), lIvaQuota(0),
                              lDefecte(lIva(1), txtDefIvaCompte1, lIvaQuota(1)), lImport(txtColIvaBase1), lImport(txtColIvaPerc1), lIvaQuota(1),
                              lDefecte(lIva(2), txtDefIvaCompte2, lIvaQuota(2)), lImport(txtColIvaBase2), lImport(txtColIvaPerc2), lIvaQuota(2),
                              lText(txtColIvaClave), lText(txtColIBAN),
                              IIf(chkRectificatives.Checked, lText(txtColRecTipus), ""), IIf(chkRectificatives.Checked, lData(txtColRecData), pbDataBuida),
                              IIf(chkRectificatives.Checked, lText(txtColRecSerie), ""), IIf(chkRectificatives.Checked, lText(txtColRecNumFac), ""),
                              IIf(chkRectificatives.Checked, lImport(txtColRecBase), 0), IIf(chkRectificatives.Checked, lImport(txtColRecImportIVA), 0),
                              IIf(chkRectificatives.Checked, lImport(txtColRecImpRecEq), 0),
                              IIf(chkDivisa.Checked, UCase(lText(txtColDivisaMoneda)), ""), IIf(chkDivisa.Checked, lImport(txtColDivisaCanvi), 0), "",
                              lVenCom(0), lVenCom(1), lVenCom(2), lCCost(0), lCCost(1), lCCost(2), lSupl, lSuplCC, lIva(0), lIva(1), lIva(2))
                lFila += 1
            Loop
            ' The workbook is closed without saving and Excel is quit before the checks run.
            xlWorkBook.Close(False)
            xlApp.Quit()
            xlApp = Nothing
            Me.Cursor = Cursors.Default
            ' Selecting the first cell gives the grid a current row after the load.
            If DGV1.Rows.Count > 0 Then DGV1.CurrentCell = DGV1(0, 0)
            zComprovacionsPrèvies()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Closing the workbook and quitting Excel here keeps a failed read from leaving Excel
            ' running.
            If xlApp IsNot Nothing Then
                If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
                xlApp.Quit()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            btnGenerarAssentaments.Visible = False
        End Try
    End Sub

End Class
