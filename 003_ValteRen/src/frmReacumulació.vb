Imports System.Data.OleDb

Public Class frmReacumulació

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Text = Trad(Me.Tag, Me.Text, True)
            For Each c In Me.Controls
                If c.tag <> "" Then c.text = Trad(c.tag, c.text, False)
            Next
            lblProgrés.Text = LaActual.Nom
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        ' Both buttons stay disabled while the process runs, so it cannot be started twice. The
        ' form closes afterwards whether or not the process succeeded, and the message appears
        ' only on success.
        btnAcceptar.Enabled = False
        btnSortir.Enabled = False
        If zReacumular() Then
            MsgBox(Trad("Procés acabat{ES}Proceso terminado", "", False))
        End If
        btnSortir.Enabled = True
        Me.Close()
    End Sub

    Private Sub btnSortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Posa a zero els acumulats de Comptes (i de Centres amb l'opció de costos) i torna a
    ''' acumular-hi totes les línies d'assentament amb clsGwAssentDet.AcumularAssentament.
    ''' </summary>
    Private Function zReacumular() As Boolean
        zReacumular = False
        Dim xSql As String
        Dim xCon As OleDbConnection = Nothing
        Try
            Cursor = Cursors.WaitCursor
            xCon = New OleDbConnection(LaActual.CadenaConnexió)
            xCon.Open()
            xSql = ""
            ' Builds one SET list for periods 00 to 13, such as "ComDeure00 = 0, ComHaver00 = 0,
            ' ComDeure01 = 0, …". The UPDATE has no WHERE clause, so every account row is reset.
            For x As Integer = 0 To 13
                xSql = xSql & IIf(x = 0, "", ", ") & "ComDeure" & Format(x, "00") & " = 0, ComHaver" & Format(x, "00") & " = 0"
            Next
            Dim xCmd As New OleDbCommand("Update Comptes Set " & xSql, xCon)
            xCmd.ExecuteNonQuery()
            If LaActual.OpcióCostos Then
                ' The same list, with the Com column prefixes changed to Cen, resets the Centres
                ' totals, but only when the cost option is on.
                xCmd = New OleDbCommand("Update Centres Set " & Replace(Replace(xSql, "ComDeure", "CenDeure"), "ComHaver", "CenHaver"), xCon)
                xCmd.ExecuteNonQuery()
            End If
            Dim xDt As New DataTable
            ' Lines are taken in header and line order, and only their ids are kept. The
            ' connection is closed before the loop, and each line is then loaded on its own.
            Dim xAdp As New OleDbDataAdapter("Select AsdIdDet From AssentDet Order by AsdIdCap, AsdLínia", xCon)
            xAdp.Fill(xDt)
            xCon.Close()
            Dim xDet As New clsGwAssentDet
            Dim xFets As Long = 0
            ' Starts as True. Any line whose AcumularAssentament fails turns it False, but the
            ' loop still processes the remaining lines.
            zReacumular = True
            For Each xRow As DataRow In xDt.Rows
                xDet.clsAssentCap.ClsComptabilitat = LaActual
                xDet.Carregar(xRow("AsdIdDet"))
                If Not xDet.AcumularAssentament(1) Then zReacumular = False
                xFets += 1
                ' Progress reads "(done / total)", for example "(3 / 120)". Refresh repaints the
                ' label because the loop blocks the form's message loop.
                lblProgrés.Text = "(" & xFets & " / " & xDt.Rows.Count & ")"
                lblProgrés.Refresh()
            Next
        Catch ex As Exception
            zReacumular = False
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' On the normal path the connection is already closed; this closes it only when an
            ' exception left it open.
            If xCon IsNot Nothing AndAlso xCon.State <> ConnectionState.Closed Then xCon.Close()
            Cursor = Cursors.Default
        End Try
    End Function

End Class
