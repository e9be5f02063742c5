' Event handlers and helpers for the selection side of the adjudications form. Four multi-filter
' panels are opened by their buttons and hidden by clicks elsewhere on the form; saving a panel
' hides it and rebuilds the grid through zOmplirGrid. Pickers run modal dialogs and read the
' chosen code back from shared fields such as pbTriat and pbTriatCentreCodi, which they seed
' before showing the dialog. Validation functions check typed codes against the database through
' the shared pbConexió connection. btnPercPress_Click collects the centre, pressupost and partida
' of every selected grid row and passes them to the distribution form.
Imports ValteRen.modFuncions
Imports System.Data.OleDb
Imports System.Reflection
Imports GemCA
Imports GemWeb
Imports GemCA.TripleLayerSecurity

Partial Public Class frmAdjudicacions
    Inherits Form

    ''' <summary>
    ''' Toggles the pressupost search box between editable and locked, and clears its text whenever
    ''' it becomes locked, so a locked box never keeps a stale filter value.
    ''' </summary>
    Private Sub btnPressupostBuit_CheckedChanged(sender As Object, e As EventArgs)
        If txtBuscaPressupost.ReadOnly = False Then
            txtBuscaPressupost.ReadOnly = True
            txtBuscaPressupost.Text = ""
        Else
            txtBuscaPressupost.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Works like the pressupost toggle, applied to the partida search box.
    ''' </summary>
    Private Sub btnPartidaBuida_CheckedChanged(sender As Object, e As EventArgs)
        If txtBuscaPartida.ReadOnly = False Then
            txtBuscaPartida.ReadOnly = True
            txtBuscaPartida.Text = ""
        Else
            txtBuscaPartida.ReadOnly = False
        End If
    End Sub

    Private Sub btnTriaPartida_Click(sender As Object, e As EventArgs) Handles btnTriaPartida.Click
        zTriaCodi()
    End Sub

    Private Sub btnTriaPartida1_Click(sender As Object, e As EventArgs) Handles btnTriaPartida1.Click
        zTriaCodi1()
    End Sub

    ''' <summary>
    ''' Each Guardar button hides its own panel and rebuilds the grid with an empty argument, so the
    ''' checked items in that panel take effect only when the panel is saved.
    ''' </summary>
    Private Sub btnGuardarCompte_Click(sender As Object, e As EventArgs) Handles btnGuardarCompte.Click
        pnlCompte.Visible = False
        zOmplirGrid("")
    End Sub

    Private Sub btnGuardarCentre_Click(sender As Object, e As EventArgs) Handles btnGuardarCentre.Click
        pnlCentre.Visible = False
        zOmplirGrid("")
    End Sub

    Private Sub btnGuardarPartides_Click(sender As Object, e As EventArgs) Handles btnGuardarPartides.Click
        pnlPartides.Visible = False
        zOmplirGrid("")
    End Sub

    Private Sub btnGuardarPressupost_Click(sender As Object, e As EventArgs) Handles btnGuardarPressupost.Click
        pnlPressupost.Visible = False
        zOmplirGrid("")
    End Sub

    ''' <summary>
    ''' When the cost option is on and no code is given, the default cost centre is used and written
    ''' into txtBuscaPartida before the centre is loaded. When the option is off, txtBuscaCentre is
    ''' cleared instead.
    ''' </summary>
    Private Sub wVisualitzarPartida(xAsdCentreCost As String)
        Try
            If LaActual.OpcióCostos Then
                Dim CaCentreCost As New clsGwCentreCost
                If xAsdCentreCost = "" Then
                    xAsdCentreCost = LaActual.CentreCostPredeterminat

                    txtBuscaPartida.Text = LaActual.CentreCostPredeterminat
                End If
                CaCentreCost.Carregar(LaActual, xAsdCentreCost, Nothing)
                If CaCentreCost.CenCodi = "" Then
                    If xAsdCentreCost = "" Then
                    Else
                    End If
                Else
                End If
            Else
                txtBuscaCentre.Text = ""
            End If
        Catch ex As Exception
            ' The message joins the form name, the running method's name and the exception text,
            ' so the user can tell which handler failed.
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Clears both the filter fields and the assignment fields by calling their button handlers
    ''' directly, with the sender and event arguments passed through.
    ''' </summary>
    Private Sub mnuNetejarCampsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NetejarCampsToolStripMenuItem.Click
        btnEsborrarFiltres_Click(sender, e)
        btnEsborrarFiltresAss_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Clicking the form body, either group box or the grid hides all four multi-filter panels, so
    ''' an open panel is dismissed without saving and the grid is not reloaded.
    ''' </summary>
    Private Sub Me_Click(sender As Object, e As EventArgs) Handles Me.Click
        pnlCompte.Visible = False
        pnlCentre.Visible = False
        pnlPartides.Visible = False
        pnlPressupost.Visible = False
    End Sub

    Private Sub GroupBoxFiltratge_Click(sender As Object, e As EventArgs) Handles GroupBoxFiltratge.Click
        pnlCompte.Visible = False
        pnlCentre.Visible = False
        pnlPartides.Visible = False
        pnlPressupost.Visible = False
    End Sub

    Private Sub GroupBoxAssignacio_Click(sender As Object, e As EventArgs) Handles GroupBoxAssignacio.Click
        pnlCompte.Visible = False
        pnlCentre.Visible = False
        pnlPartides.Visible = False
        pnlPressupost.Visible = False
    End Sub

    Private Sub dgv1_Click(sender As Object, e As EventArgs) Handles dgv1.Click
        pnlCompte.Visible = False
        pnlCentre.Visible = False
        pnlPartides.Visible = False
        pnlPressupost.Visible = False
    End Sub

    Private Sub btnFiltratgeMúltipleCompte_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMúltipleCompte.Click
        pnlCompte.Visible = True
    End Sub

    Private Sub btnFiltratgeMúltipleCentre_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMúltipleCentre.Click
        pnlCentre.Visible = True
    End Sub

    Private Sub btnFiltratgeMúltiplePartida_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMúltiplePartida.Click
        pnlPartides.Visible = True
    End Sub

    Private Sub btnFiltratgeMúltiplePressupost_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMúltiplePressupost.Click
        pnlPressupost.Visible = True
    End Sub

    ''' <summary>
    ''' The picker runs before the ReadOnly check, but its result is applied only while the search
    ''' box is editable.
    ''' </summary>
    Private Sub btnTriaCentreCost_Click(sender As Object, e As EventArgs) Handles btnTriaCentreCost.Click
        Try
            Dim xError = False
            Dim pbCentreCost As New clsGwCentreCost
            mCentre = TriaCentre(txtBuscaCentre.Text)
            If txtBuscaCentre.ReadOnly = False Then

                If mCentre <> "" Then
                    ' A centre that fails zComprovarCentre or is blocked sets xError. mCentre is
                    ' then restored to the box's current text, and the handler calls itself to
                    ' reopen the picker. The loop ends once a valid centre is chosen or the picker
                    ' returns an empty code.
                    If zComprovarCentre(mCentre, False, True, "") = True Then
                        pbCentreCost.Carregar(LaActual, mCentre, Nothing)
                        If pbCentreCost.CenBloquejat = True Then
                            MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat", False), "#", mCentre & " " & pbCentreCost.CenDescripció), MsgBoxStyle.Exclamation)
                            mCentre = txtBuscaCentre.Text
                            txtBuscaCentre.Focus()
                            xError = True
                        Else
                            ' A valid, unblocked centre is written into the box and shown, and
                            ' focus moves to the refresh button so the user can reload straight
                            ' away.
                            txtBuscaCentre.Text = mCentre
                            wVisualitzarCentre(txtBuscaCentre.Text)
                            btnRefrescar.Focus()
                        End If
                    Else
                        txtBuscaCentre.Focus()
                        xError = True
                    End If
                End If
                If xError = True Then
                    btnTriaCentreCost_Click(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same retry loop as btnTriaCentreCost_Click, but for the assignment box. The picker is
    ''' TriaCentrePressupost, which can limit the centres to the pressupost typed in
    ''' txtAssignaPressupost.
    ''' </summary>
    Private Sub btnTriaCentreCost1_Click(sender As Object, e As EventArgs) Handles btnTriaCentreCost1.Click
        Try
            Dim xError = False
            Dim pbCentreCost As New clsGwCentreCost
            mCentre = TriaCentrePressupost(txtAssignaCentre.Text)
            If mCentre <> "" Then
                If zComprovarCentre(mCentre, False, True, "") = True Then
                    pbCentreCost.Carregar(LaActual, mCentre, Nothing)
                    If pbCentreCost.CenBloquejat = True Then
                        MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat", False), "#", mCentre & " " & pbCentreCost.CenDescripció), MsgBoxStyle.Exclamation)
                        mCentre = txtAssignaCentre.Text
                        txtAssignaCentre.Focus()
                        xError = True
                    Else
                        txtAssignaCentre.Text = mCentre
                        ' SendKeys queues a Tab, so focus moves on from the centre box once the
                        ' message loop handles it, after wVisualitzarCentre has run.
                        SendKeys.Send("{TAB}")
                        wVisualitzarCentre(txtAssignaCentre.Text)
                    End If
                Else
                    txtAssignaCentre.Focus()
                    xError = True
                End If
            End If
            If xError = True Then
                btnTriaCentreCost1_Click(sender, e)
            End If
            If txtAssignaPressupost.Text <> "" Then
            End If
        Catch ex As Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' OleDb parameters are positional, so the order added here must match the three ?
    ''' placeholders: AscNúmero, AsdCompte, AscDiari. Every query in btnPercPress_Click uses that
    ''' same WHERE clause.
    ''' </summary>
    Private Sub zParametresAssent(cmd As OleDbCommand, pnumero As Integer, pcompte As String, pdiari As String)
        cmd.Parameters.AddWithValue("?", pnumero)
        cmd.Parameters.AddWithValue("?", pcompte)
        cmd.Parameters.AddWithValue("?", pdiari)
    End Sub

    ''' <summary>
    ''' For each selected grid row it reads the row's entry number, account and journal, then looks
    ''' up the linked centre, pressupost and partida codes and descriptions plus the pressupost
    ''' total. The results go to frmPercentPressupostsDistrib.
    ''' </summary>
    Private Sub btnPercPress_Click(sender As Object, e As EventArgs)
        Dim Sql As String
        Dim cmd As New OleDbCommand
        pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
        pbConexió.Open()
        Dim pnumero As Integer
        Dim pcompte As String
        Dim pdiari As String
        ' Count.ToString is converted back to an integer as the upper bound. With 3 selected rows,
        ' each array has indexes 0 to 3, and i fills 0 to 2 in selection order.
        Dim pcentre(dgv1.SelectedRows.Count.ToString) As String
        Dim pcentredesc(dgv1.SelectedRows.Count.ToString) As String
        Dim ppressupost(dgv1.SelectedRows.Count.ToString) As String
        Dim ppressupostdesc(dgv1.SelectedRows.Count.ToString) As String
        Dim ppartida(dgv1.SelectedRows.Count.ToString) As String
        Dim ppartidadesc(dgv1.SelectedRows.Count.ToString) As String
        ' Overwritten on every row, so the distribution form receives the total found for the last
        ' row processed.
        Dim totalpressupost As Double

        Dim i As Integer = 0
        ' The Finally block closes and disposes the connection even when a query throws. The
        ' exception still leaves this method, so the distribution form is not shown in that case.
        Try
        For Each row As DataGridViewRow In dgv1.SelectedRows
            Dim rowIndex = row.Index
            pnumero = dgv1.Rows(rowIndex).Cells("AscNúmero").Value
            pcompte = dgv1.Rows(rowIndex).Cells("AsdCompte").Value
            pdiari = dgv1.Rows(rowIndex).Cells("AscDiari").Value
            ' The LEFT JOINs keep the detail line even when it has no centre, pressupost or
            ' partida. The missing column then comes back as DBNull and is stored as an empty
            ' string. ExecuteScalar returns the first column of the first matching row.
            Sql = "SELECT ce.CenCodi FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = ? And ad.AsdCompte = ? AND ac.AscDiari = ?"
            cmd = New OleDbCommand(Sql, pbConexió)
            zParametresAssent(cmd, pnumero, pcompte, pdiari)
            If Not IsDBNull(cmd.ExecuteScalar()) Then
                pcentre(i) = cmd.ExecuteScalar()
            Else
                pcentre(i) = ""
            End If
            Sql = "SELECT ce.CenDescripció FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = ? And ad.AsdCompte = ? AND ac.AscDiari = ?"
            cmd = New OleDbCommand(Sql, pbConexió)
            zParametresAssent(cmd, pnumero, pcompte, pdiari)
            If Not IsDBNull(cmd.ExecuteScalar()) Then
                pcentredesc(i) = cmd.ExecuteScalar()
            Else
                pcentredesc(i) = ""
            End If
            Sql = "SELECT pr.PreCodi FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = ? And ad.AsdCompte = ? AND ac.AscDiari = ?"
            cmd = New OleDbCommand(Sql, pbConexió)
            zParametresAssent(cmd, pnumero, pcompte, pdiari)
            If Not IsDBNull(cmd.ExecuteScalar()) Then
                ppressupost(i) = cmd.ExecuteScalar()
            Else
                ppressupost(i) = ""
            End If
            Sql = "SELECT pr.PreDesc FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = ? And ad.AsdCompte = ? AND ac.AscDiari = ?"
            cmd = New OleDbCommand(Sql, pbConexió)
            zParametresAssent(cmd, pnumero, pcompte, pdiari)
            If Not IsDBNull(cmd.ExecuteScalar()) Then
                ppressupostdesc(i) = cmd.ExecuteScalar()
            Else
                ppressupostdesc(i) = ""
            End If
            Sql = "SELECT pa.ParCodi FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = ? And ad.AsdCompte = ? AND ac.AscDiari = ?"
            cmd = New OleDbCommand(Sql, pbConexió)
            zParametresAssent(cmd, pnumero, pcompte, pdiari)
            If Not IsDBNull(cmd.ExecuteScalar()) Then
                ppartida(i) = cmd.ExecuteScalar()
            Else
                ppartida(i) = ""
            End If
            Sql = "SELECT pa.ParDesc FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = ? And ad.AsdCompte = ? AND ac.AscDiari = ?"
            cmd = New OleDbCommand(Sql, pbConexió)
            zParametresAssent(cmd, pnumero, pcompte, pdiari)
            If Not IsDBNull(cmd.ExecuteScalar()) Then
                ppartidadesc(i) = cmd.ExecuteScalar()
            Else
                ppartidadesc(i) = ""
            End If
            ' The correlated subquery sums prepimport over all PressupostPartides rows of the
            ' row's pressupost. A pressupost with no partida rows gives DBNull, which is stored as
            ' 0.
            Sql = "SELECT (SELECT SUM(pa.prepimport) FROM PressupostPartides pa WHERE pa.preppreid = pr.preid) AS imports FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = ? And ad.AsdCompte = ? AND ac.AscDiari = ?"
            cmd = New OleDbCommand(Sql, pbConexió)
            zParametresAssent(cmd, pnumero, pcompte, pdiari)
            If Not IsDBNull(cmd.ExecuteScalar()) Then
                totalpressupost = cmd.ExecuteScalar()
            Else
                totalpressupost = 0
            End If

            i += 1
        Next
        Finally
            pbConexió.Close()
            pbConexió.Dispose()
        End Try

        ' The form's array fields are resized and then replaced by the local arrays, so the form
        ' gets the filled arrays, including the one extra unused slot at the end.
        Dim frm As New frmPercentPressupostsDistrib
        With frm
            ReDim .mCenCodiInicial(dgv1.SelectedRows.Count.ToString)
            ReDim .mCenDescripcióInicial(dgv1.SelectedRows.Count.ToString)
            ReDim .mPreCodiInicial(dgv1.SelectedRows.Count.ToString)
            ReDim .mPreDescripcióInicial(dgv1.SelectedRows.Count.ToString)
            ReDim .mParCodiInicial(dgv1.SelectedRows.Count.ToString)
            ReDim .mParDescripcióInicial(dgv1.SelectedRows.Count.ToString)

            .mCenCodiInicial = pcentre
            .mCenDescripcióInicial = pcentredesc
            .mPreCodiInicial = ppressupost
            .mPreDescripcióInicial = ppressupostdesc
            .mParCodiInicial = ppartida
            .mParDescripcióInicial = ppartidadesc
            .mTotalDistribuir = totalpressupost

            ' The form is modal. Dispose runs only after the user closes it.
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Runs on Leave, not on each keystroke, so typing is not reformatted midway. Val reads the
    ''' leading number and ignores the rest: "7abc" becomes 7 and is shown as "7.00", while text
    ''' with no number becomes "0.00".
    ''' </summary>
    Private Sub txtAssignaPercentatgePressupost_TextChanged(sender As Object, e As EventArgs) Handles txtAssignaPercentatgePressupost.Leave
        txtAssignaPercentatgePressupost.Text = Format(Val(txtAssignaPercentatgePressupost.Text), "0.00")
    End Sub

    ''' <summary>
    ''' Checking or unchecking the select-all box sets every item in the account list to the same
    ''' state. Items checked one by one are overwritten either way.
    ''' </summary>
    Private Sub chkSeleccionaTotsComptes_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeleccionaTotsComptes.CheckedChanged

        If chkSeleccionaTotsComptes.Checked = False Then
            For i = 0 To chkListBoxComptes.Items.Count - 1
                chkListBoxComptes.SetItemChecked(i, False)
            Next
        Else
            For i = 0 To chkListBoxComptes.Items.Count - 1
                chkListBoxComptes.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub chkSeleccionaTotsCentres_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeleccionaTotsCentre.CheckedChanged
        If chkSeleccionaTotsCentre.Checked = False Then
            For i = 0 To chkListBoxCentre.Items.Count - 1
                chkListBoxCentre.SetItemChecked(i, False)
            Next
        Else
            For i = 0 To chkListBoxCentre.Items.Count - 1
                chkListBoxCentre.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub chkSeleccionaTotsPartides_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeleccionaTotsPartides.CheckedChanged

        If chkSeleccionaTotsPartides.Checked = False Then
            For i = 0 To chkListBoxPartides.Items.Count - 1
                chkListBoxPartides.SetItemChecked(i, False)
            Next
        Else
            For i = 0 To chkListBoxPartides.Items.Count - 1
                chkListBoxPartides.SetItemChecked(i, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Bound to MouseClick, so it runs only on user clicks, not when code sets Checked. The grid is
    ''' reloaded only when the box ends up checked, with mPrimeraCarregadaDgv reset first.
    ''' </summary>
    Private Sub chkCarregarTots_CheckedChanged(sender As Object, e As EventArgs) Handles chkCarregarTots.MouseClick
        If chkCarregarTots.Checked = True Then
            mPrimeraCarregadaDgv = False
            zOmplirGrid("")
        End If
    End Sub

    Private Sub chkSeleccionaTotsPressupost_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeleccionaTotsPressupost.CheckedChanged

        If chkSeleccionaTotsPressupost.Checked = False Then
            For i = 0 To chkListBoxPressupost.Items.Count - 1
                chkListBoxPressupost.SetItemChecked(i, False)
            Next
        Else
            For i = 0 To chkListBoxPressupost.Items.Count - 1
                chkListBoxPressupost.SetItemChecked(i, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only raises the shared cancel flag. Any running export has to poll mCancelarExportacio to
    ''' stop.
    ''' </summary>
    Private Sub btnCancelarExportacio_Click(sender As Object, e As EventArgs)

        mCancelarExportacio = True

    End Sub

    ''' <summary>
    ''' Selects every grid row, which btnPercPress_Click then processes through SelectedRows.
    ''' </summary>
    Private Sub btnSeleccionarTots_Click(sender As Object, e As EventArgs) Handles btnSeleccionarTots.Click
        For Each row As DataGridViewRow In dgv1.Rows
            row.Selected = True
        Next
    End Sub

    Private Sub btnEsborrarFiltresAss_Click(sender As Object, e As EventArgs) Handles btnEsborrarFiltresAss.Click
        txtAssignaCentre.Text = ""
        txtAssignaPartida.Text = ""
        txtAssignaPressupost.Text = ""

    End Sub

    ''' <summary>
    ''' Same logic as wVisualitzarPartida, except that the default centre is written into
    ''' txtBuscaCentre.
    ''' </summary>
    Private Sub wVisualitzarCentre(xAsdCentreCost As String)
        Try
            If LaActual.OpcióCostos Then
                Dim CaCentreCost As New clsGwCentreCost
                If xAsdCentreCost = "" Then
                    xAsdCentreCost = LaActual.CentreCostPredeterminat

                    txtBuscaCentre.Text = LaActual.CentreCostPredeterminat
                End If
                CaCentreCost.Carregar(LaActual, xAsdCentreCost, Nothing)
                If CaCentreCost.CenCodi = "" Then
                    If xAsdCentreCost = "" Then
                    Else
                    End If
                Else
                End If
            Else
                txtBuscaCentre.Text = ""
            End If
        Catch ex As Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False only when both date boxes are filled, ComprovarDates returns a non-empty
    ''' result for the end date, and comprovarDataFiMajor rejects the range. Every other case
    ''' returns True, including an empty end date.
    ''' </summary>
    Private Function xComprovacioFinal() As Boolean
        xComprovacioFinal = False
        If txtBuscaData1.Text <> "" Then
            If ComprovarDates(txtBuscaData1, False) <> "" Then
                If txtBuscaData.Text <> "" And txtBuscaData1.Text <> "" Then
                    If Not comprovarDataFiMajor() Then Exit Function
                End If
            End If
        End If
        xComprovacioFinal = True
    End Function

    ''' <summary>
    ''' Checks each non-empty assignment code against its table and stops at the first one that is
    ''' not found, showing that message and returning False. Empty boxes are not checked, so all
    ''' three empty returns True.
    ''' </summary>
    Private Function xComprovacioFinalAssigna() As Boolean

        xComprovacioFinalAssigna = False
        If txtAssignaCentre.Text <> "" Then
            pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
            pbConexió.Open()
            Dim xSql1 As String
            Dim xBuscaSql1 As OleDbCommand
            Dim cen As String
            xSql1 = "Select CenCodi FROM Centres Where CenCodi = ?"
            xBuscaSql1 = New OleDbCommand(xSql1, pbConexió)
            xBuscaSql1.Parameters.AddWithValue("?", txtAssignaCentre.Text)
            ' When no row matches, ExecuteScalar returns Nothing. In VB a String holding Nothing
            ' compares equal to "", so an unknown code such as "X9" reaches the message below.
            cen = xBuscaSql1.ExecuteScalar()
            pbConexió.Close()
            pbConexió.Dispose()
            If cen = "" Then
                ' The text holds both languages joined by {ES}. Trad is given an empty key and
                ' picks the version to show.
                MsgBox(Trad("El Centre no esxisteix.{ES}El Centro no existe.", "", False), MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If
        If txtAssignaPartida.Text <> "" Then
            pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
            pbConexió.Open()
            Dim xSql1 As String
            Dim xBuscaSql1 As OleDbCommand
            Dim par As String
            xSql1 = "Select ParCodi FROM Partides Where ParCodi = ?"
            xBuscaSql1 = New OleDbCommand(xSql1, pbConexió)
            xBuscaSql1.Parameters.AddWithValue("?", txtAssignaPartida.Text)
            par = xBuscaSql1.ExecuteScalar()
            pbConexió.Close()
            pbConexió.Dispose()
            If par = "" Then
                MsgBox(Trad("La Partida no esxisteix.{ES}La Partida no existe.", "", False), MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If
        If txtAssignaPressupost.Text <> "" Then
            pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
            pbConexió.Open()
            Dim xSql1 As String
            Dim xBuscaSql1 As OleDbCommand
            Dim pre As String
            xSql1 = "Select PreCodi FROM Pressupost Where PreCodi = ?"
            xBuscaSql1 = New OleDbCommand(xSql1, pbConexió)
            xBuscaSql1.Parameters.AddWithValue("?", txtAssignaPressupost.Text)
            pre = xBuscaSql1.ExecuteScalar()
            pbConexió.Close()
            pbConexió.Dispose()
            If pre = "" Then
                MsgBox(Trad("El Pressupost no esxisteix.{ES}El Presupuesto no existe.", "", False), MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If

        xComprovacioFinalAssigna = True


    End Function

    ''' <summary>
    ''' Seeds pbTriat with the current code, and the partida dialog, filtered by mPreId, may replace
    ''' it. After the dialog closes, the original code is returned unless the dialog changed
    ''' pbTriat, and Nothing becomes "".
    ''' </summary>
    Public Function TriaCodiPressupost(ByVal xCodi As String) As String

        pbTriat = xCodi
        Dim fSelPartides As New frmSeleccionaPartides
        fSelPartides.mPreId = mPreId
        fSelPartides.ShowDialog()
        fSelPartides.Dispose()
        TriaCodiPressupost = pbTriat
        If TriaCodiPressupost Is Nothing Then TriaCodiPressupost = ""

    End Function

    ''' <summary>
    ''' Opens its own local connection, which hides the form-level pbConexió inside this function,
    ''' and uses it only to turn the typed pressupost code into mPreId before showing the centre
    ''' picker.
    ''' </summary>
    Public Function TriaCentrePressupost(xCen As String) As String
        Dim xSql3 As String
        Dim cmd3 As OleDbCommand
        Dim pbConexió As New OleDbConnection(LaActual.CadenaConnexió)
        pbConexió.Open()
        TriaCentrePressupost = ""
        pbTriatCentreCodi = Trim(xCen)
        pbTriatCentreFiltreNom = ""
        Dim fCentre As New frmCentresTria
        If txtAssignaPressupost.Text <> "" Then
            ' Like with no wildcard in the parameter matches the exact code. If no pressupost
            ' matches, mPreId receives Nothing, which counts as "" below, so the picker is not
            ' filtered.
            xSql3 = "Select PreId from Pressupost where PreCodi Like ?"
            cmd3 = New OleDbCommand(xSql3, pbConexió)
            cmd3.Parameters.AddWithValue("?", txtAssignaPressupost.Text)
            mPreId = cmd3.ExecuteScalar()
        End If
        pbConexió.Close()
        pbConexió.Dispose()
        If mPreId <> "" Then fCentre.mPreId = mPreId
        fCentre.ShowDialog()
        fCentre.Dispose()
        ' The picker reports its choice through pbTriatCentreCodi, which was seeded with the
        ' trimmed input. Returning the seed unchanged means the user kept the original centre.
        TriaCentrePressupost = pbTriatCentreCodi
        If TriaCentrePressupost Is Nothing Then TriaCentrePressupost = ""
    End Function

    ''' <summary>
    ''' Passes the partida and centre filters to the pressupost dialog only when they are set, so
    ''' empty fields leave the dialog unfiltered. The result is read back from pbTriat, the same way
    ''' as in TriaCodiPressupost.
    ''' </summary>
    Public Function TriaPressupostFiltrat(ByVal xCodi As String) As String

        pbTriat = xCodi
        Dim fSelPressupost As New frmSeleccionaPressupost
        If mParId <> "" Then fSelPressupost.mParId = mParId
        If mCenCodi <> "" Then fSelPressupost.mCenCodi = mCenCodi
        fSelPressupost.ShowDialog()
        fSelPressupost.Dispose()
        TriaPressupostFiltrat = pbTriat
        If TriaPressupostFiltrat Is Nothing Then TriaPressupostFiltrat = ""

    End Function

End Class
