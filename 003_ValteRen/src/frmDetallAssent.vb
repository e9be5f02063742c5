Imports System.Data.OleDb

''' <summary>
''' Línies d'un compte dins un assentament (des d'una línia d'adjudicacions), amb el centre de cost,
''' el pressupost i la partida de cada una, que s'hi poden canviar.
''' </summary>
Public Class frmDetallAssent

    ''' <summary>
    ''' The caller sets these four fields before the form loads. Me_Load uses them to filter the
    ''' query and to build the header and total labels.
    ''' </summary>
    Public mNumAss As String
    Public mCompteAss As String
    Public mAscDiari As String
    Public mTotalDistribuir As Double
    ''' <summary>
    ''' True quan s'han comprovat i desat els canvis: el que crida refresca la seva graella.
    ''' </summary>
    Public pbComprovacioExistosa As Boolean = False

    ''' <summary>
    ''' Holds the lines loaded in Me_Load and bound to dgv1. btnAcceptar_Click reads its modified
    ''' rows back to write the updates.
    ''' </summary>
    Private mTaula As DataTable

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)
            Me.Text = Trad(Me.Tag, Me.Text, True)
            For Each n In Me.Controls
                If n.tag <> "" Then n.text = Trad(n.tag, n.text, False)
            Next
            pbComprovacioExistosa = False
            lblAssent.Text = Trad(18.001, "Assent.", False) & " " & mAscDiari & " / " & mNumAss & "    " & mCompteAss

            ' Loading goes through the read-only connection string, while saving in
            ' btnAcceptar_Click opens the read-write one.
            Dim xConn As New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            xConn.Open()
            Dim xSql As String = "SELECT ad.AsdIdDet, ad.AsdLínia, ad.AsdDescripció, ad.AsdDH, ad.AsdImport, ad.AsdCentreCost, pr.PreCodi, pa.ParCodi " &
                "FROM ((AssentDet ad INNER JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) " &
                "LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId WHERE ac.AscNúmero = ? AND ad.AsdCompte = ? AND ac.AscDiari = ? ORDER BY ad.AsdLínia"
            Dim xAdapt As New OleDbDataAdapter(xSql, xConn)
            ' OleDb binds the "?" markers by position, so these three values must follow the WHERE
            ' order: number, account, journal. Val turns a non-numeric number into 0.
            xAdapt.SelectCommand.Parameters.AddWithValue("?", CLng(Val(mNumAss)))
            xAdapt.SelectCommand.Parameters.AddWithValue("?", mCompteAss & "")
            xAdapt.SelectCommand.Parameters.AddWithValue("?", mAscDiari & "")
            mTaula = New DataTable
            xAdapt.Fill(mTaula)
            xConn.Close()
            ' The columns are made writable so the grid can store edits to the budget and item
            ' codes that come from the joined tables.
            For Each xCol As DataColumn In mTaula.Columns
                xCol.ReadOnly = False
            Next
            ' Accepting changes sets the loaded state as the baseline, so GetChanges(Modified)
            ' later picks up only the user's edits.
            mTaula.AcceptChanges()

            dgv1.DataSource = mTaula
            dgv1.Columns("AsdIdDet").Visible = False
            For Each xCol As DataGridViewColumn In dgv1.Columns
                ' Only the centre, budget code and item code can be edited, and these are the only
                ' values btnAcceptar_Click writes back.
                xCol.ReadOnly = Not (xCol.Name = "AsdCentreCost" Or xCol.Name = "PreCodi" Or xCol.Name = "ParCodi")
            Next
            dgv1.Columns("AsdLínia").HeaderText = Trad("Línia{ES}Línea", "", False)
            dgv1.Columns("AsdDescripció").HeaderText = Trad(10, "Descripció", False)
            dgv1.Columns("AsdDescripció").Width = 220
            dgv1.Columns("AsdDH").HeaderText = "D/H"
            dgv1.Columns("AsdImport").HeaderText = Trad(11, "Import", False)
            dgv1.Columns("AsdImport").DefaultCellStyle.Format = "#,0.00"
            dgv1.Columns("AsdCentreCost").HeaderText = Trad(13, "C.Cost", False)
            dgv1.Columns("PreCodi").HeaderText = Trad("Pressupost{ES}Presupuesto", "", False)
            dgv1.Columns("ParCodi").HeaderText = Trad("Partida", "", False)

            Dim xSuma As Double = 0
            For Each xRow As DataRow In mTaula.Rows
                ' A "D" line adds its amount and any other value subtracts it. For example, D 100
                ' and H 30 give 70, which is shown next to mTotalDistribuir for comparison.
                xSuma += IIf(xRow("AsdDH") & "" = "D", 1, -1) * NullToZero(xRow("AsdImport"))
            Next
            lblTotal.Text = Format(xSuma, "#,0.00") & "  /  " & Format(mTotalDistribuir, "#,0.00")
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Dim xConn As New OleDbConnection(LaActual.CadenaConnexió)
        Try
            dgv1.EndEdit()
            ' Committing the pending grid and binding edits first means a cell still being edited
            ' counts as a modified row.
            BindingContext(mTaula).EndCurrentEdit()
            xConn.Open()
            ' GetChanges returns Nothing when no row was modified. In that case the form closes
            ' with pbComprovacioExistosa still False.
            Dim xCanvis As DataTable = mTaula.GetChanges(DataRowState.Modified)
            If xCanvis IsNot Nothing Then
                Dim xIds As New List(Of Object())
                For Each xRow As DataRow In xCanvis.Rows
                    ' Every changed row is checked before any update runs, so one invalid row
                    ' stops the save and nothing is written.
                    Dim xId() As Object = zComprovarLínia(xConn, Trim(xRow("AsdCentreCost") & ""), Trim(xRow("PreCodi") & ""), Trim(xRow("ParCodi") & ""))
                    ' Exit Sub leaves the form open so the user can correct the value. The Finally
                    ' block still closes the connection.
                    If xId Is Nothing Then Exit Sub
                    xIds.Add(xId)
                Next
                ' xIds was filled in the same row order as xCanvis, so index i pairs each row with
                ' its looked-up ids.
                For i As Integer = 0 To xCanvis.Rows.Count - 1
                    Dim xCmd As New OleDbCommand("UPDATE AssentDet SET AsdCentreCost = ?, PreId = ?, PrePParId = ? WHERE AsdIdDet = ?", xConn)
                    xCmd.Parameters.AddWithValue("?", Trim(xCanvis.Rows(i)("AsdCentreCost") & ""))
                    ' Blank codes reach this point as {0, 0} from zComprovarLínia, so 0 is written
                    ' to PreId and PrePParId.
                    xCmd.Parameters.AddWithValue("?", xIds(i)(0))
                    xCmd.Parameters.AddWithValue("?", xIds(i)(1))
                    xCmd.Parameters.AddWithValue("?", xCanvis.Rows(i)("AsdIdDet"))
                    xCmd.ExecuteNonQuery()
                Next
                pbComprovacioExistosa = True
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        Finally
            If xConn.State <> ConnectionState.Closed Then xConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Comprova el centre, el pressupost i la partida d'una línia (com frmPercentPressupostsDistrib)
    ''' i en retorna {PreId, ParId}; Nothing si n'hi ha cap que no hi sigui.
    ''' </summary>
    Private Function zComprovarLínia(ByVal xConn As OleDbConnection, ByVal xCentre As String, ByVal xPreCodi As String, ByVal xParCodi As String) As Object()
        ' These ids stay 0 when their code is blank, and that 0 is what gets stored.
        Dim xPreId As Long = 0
        Dim xParId As Long = 0
        If xParCodi <> "" And xPreCodi = "" Then
            MsgBox(Trad("No es permet assignar una Partida sense cap Pressupost.{ES}No se permite asignar una Partida sin ningún Presupuesto.", "", False), vbExclamation)
            Return Nothing
        End If
        ' A non-blank centre must exist in Centres. A blank centre skips both centre checks.
        If xCentre <> "" AndAlso zValor(xConn, "Select CenCodi FROM Centres Where CenCodi = ?", xCentre) Is Nothing Then
            MsgBox(Trad("El Centre " & xCentre & " no existeix.{ES}El Centro " & xCentre & " no existe.", "", False), vbExclamation)
            Return Nothing
        End If
        If xPreCodi <> "" Then
            Dim xV As Object = zValor(xConn, "Select PreId FROM Pressupost Where PreCodi = ?", xPreCodi)
            If xV Is Nothing Then
                MsgBox(Trad("El Pressupost " & xPreCodi & " no existeix.{ES}El Presupuesto " & xPreCodi & " no existe.", "", False), vbExclamation)
                Return Nothing
            End If
            xPreId = xV
            ' With a budget given, the centre must also belong to that budget. For example, centre
            ' "C1" with budget "P" needs a PressupostCentres row pairing "C1" with P's id.
            If xCentre <> "" AndAlso zValor(xConn, "Select PreCenCodi FROM PressupostCentres Where PreCenCodi = ? And PreCenPreId = ?", xCentre, xPreId) Is Nothing Then
                MsgBox(Trad("El Centre " & xCentre & " no existeix en el pressupost " & xPreCodi & "{ES}El Centro " & xCentre & " no existe en el presupuesto " & xPreCodi, "", False), vbExclamation)
                Return Nothing
            End If
        End If
        ' The item is looked up only among the items of the chosen budget. xPreId is non-zero here
        ' because the check at the top rejects an item without a budget.
        If xParCodi <> "" Then
            Dim xV As Object = zValor(xConn, "Select pa.ParId FROM PressupostPartides pp INNER JOIN Partides pa ON pa.ParId = pp.PrePParId Where pa.ParCodi = ? And pp.PrePPreId = ?", xParCodi, xPreId)
            If xV Is Nothing Then
                MsgBox(Trad("La partida " & xParCodi & " no existeix en el pressupost " & xPreCodi & "{ES}La partida " & xParCodi & " no existe en el presupuesto " & xPreCodi, "", False), vbExclamation)
                Return Nothing
            End If
            xParId = xV
        End If
        ' The first element is the budget id and the second the item id, which is the order
        ' btnAcceptar_Click reads them in.
        Return {xPreId, xParId}
    End Function

    ''' <summary>
    ''' Returns the first column of the first row. The values are bound positionally, so they must
    ''' be passed in the order of the "?" markers.
    ''' </summary>
    Private Function zValor(ByVal xConn As OleDbConnection, ByVal xSql As String, ParamArray xValors() As Object) As Object
        Dim xCmd As New OleDbCommand(xSql, xConn)
        For Each xV As Object In xValors
            xCmd.Parameters.AddWithValue("?", xV)
        Next
        Dim xRes As Object = xCmd.ExecuteScalar()
        ' ExecuteScalar gives Nothing when there is no row, and DBNull is also mapped to Nothing.
        ' Callers therefore treat a missing row and a null value the same way.
        If IsDBNull(xRes) Then Return Nothing
        Return xRes
    End Function

End Class
