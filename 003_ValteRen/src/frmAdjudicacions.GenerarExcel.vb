Imports System.Data.OleDb

Partial Public Class frmAdjudicacions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the rows shown in the grid to Excel with zGenerarXLS: one row per entry line of each
    ''' grid row (same entry and account), and one column per budget and cost centre found on those
    ''' lines, with the budget's dates and the sum the lines assign to it.
    ''' </summary>
    Private Sub btnGenerarExcel_Click(sender As Object, e As EventArgs) Handles btnGenerarExcel.Click
        Try
            ' Nothing is exported when the grid has no table or no rows.
            If pbTable Is Nothing OrElse pbTable.Rows.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim xTable As New DataTable
            Using lConn As New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                lConn.Open()
                ' The LEFT JOIN keeps lines with no budget, with PreCodi null. They still become
                ' export rows, though step 39 leaves them without a budget column.
                Dim lAdapt As New OleDbDataAdapter("SELECT ad.AsdIdDet, ac.AscData, ad.AsdCompte, ad.AsdCentreCost, ad.AsdControl, ad.AsdRefDocument, ad.AsdDescripció, ad.AsdImport, pr.PreCodi, pr.PreDataInici, pr.PreDataFi " &
                                                   "FROM (AssentDet ad INNER JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId " &
                                                   "WHERE ad.AsdIdCap = ? AND ad.AsdCompte = ? ORDER BY ad.AsdLínia", lConn)
                ' OleDb binds "?" markers by position, so these names are only labels. The values
                ' are placeholders that each grid row overwrites before Fill.
                lAdapt.SelectCommand.Parameters.AddWithValue("@AsdIdCap", 0)
                lAdapt.SelectCommand.Parameters.AddWithValue("@AsdCompte", "")
                ' DefaultView.ToTable walks the rows as the grid's current filter and sort show
                ' them, so the export follows the visible order.
                For Each lFila As DataRow In pbTable.DefaultView.ToTable().Rows
                    lAdapt.SelectCommand.Parameters(0).Value = lFila("AsdIdCap")
                    lAdapt.SelectCommand.Parameters(1).Value = lFila("AsdCompte")
                    ' Fill appends to xTable, so this count marks where the lines just added for
                    ' this grid row begin.
                    Dim lAbans As Integer = xTable.Rows.Count
                    lAdapt.Fill(xTable)
                    ' These grid-row values are copied onto each line fetched for that row. The
                    ' column is created on the first pass only.
                    For Each lNom As String In {"ComDescripció", "ComNif", "MaxAscData", "MaxAsdCompte1"}
                        If Not xTable.Columns.Contains(lNom) Then xTable.Columns.Add(lNom, GetType(Object))
                        For r As Integer = lAbans To xTable.Rows.Count - 1
                            xTable.Rows(r)(lNom) = lFila(lNom)
                        Next
                    Next
                Next
            End Using
            ' One column for each budget and centre, in code order.
            Dim yTable As DataTable = xTable.DefaultView.ToTable(True, "PreCodi", "AsdCentreCost", "PreDataInici", "PreDataFi")
            ' With ToTable(True, ...) each distinct budget, centre and date combination is one
            ' row. Lines without a budget code are then dropped.
            yTable.DefaultView.RowFilter = "PreCodi IS NOT NULL AND PreCodi <> ''"
            yTable.DefaultView.Sort = "PreCodi, AsdCentreCost"
            yTable = yTable.DefaultView.ToTable()
            Dim n As Integer = yTable.Rows.Count
            ' With no budgets n is 0, and ReDim to -1 leaves empty arrays.
            ReDim mPressupostsArray(n - 1), mCentresArray(n - 1), mPressupostsDataIniciArray(n - 1), mPressupostsDataFiArray(n - 1), mPressupostosSumAssArray(n - 1)
            For i As Integer = 0 To n - 1
                Dim y As DataRow = yTable.Rows(i)
                ' Appending "" turns DBNull into an empty string.
                mPressupostsArray(i) = y("PreCodi") & ""
                mCentresArray(i) = y("AsdCentreCost") & ""
                mPressupostsDataIniciArray(i) = y("PreDataInici") & ""
                mPressupostsDataFiArray(i) = y("PreDataFi") & ""
                ' Quotes are doubled for the filter syntax, so code O'B becomes 'O''B'. ISNULL
                ' lets a null centre match the empty string stored in mCentresArray.
                mPressupostosSumAssArray(i) = CStr(NullToZero(xTable.Compute("Sum(AsdImport)", "PreCodi = '" & Replace(mPressupostsArray(i), "'", "''") & "' AND ISNULL(AsdCentreCost, '') = '" & Replace(mCentresArray(i), "'", "''") & "'")))
            Next
            ' The cursor is restored before zGenerarXLS opens its save dialog.
            Me.Cursor = Cursors.Default
            zGenerarXLS(xTable, yTable)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " btnGenerarExcel_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
