' Loads the temporary table Res347Net into a read-only grid, sorts it by the chosen ordering
' option and totals its amounts against the minimum typed in txtImportMinim. Rows are marked for a
' letter through the R347_Selector column. A double-click toggles one row and saves it through
' mClsRes347. The bulk buttons run UPDATE statements on the temporary database and then call
' zCarregarDGV to rebuild the grid and totals. The same minimum also drives the cell highlighting
' and the report and letter parameters, so it must parse as a number whenever those run.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmResum347
    Inherits System.Windows.Forms.Form

#Region "Funcions i procediments privats"

    ''' <summary>
    ''' Gets the debit total for periods xPeriA through xPeriZ by treating the vector filled by
    ''' Load_Deure as running totals. It takes the entry at xPeriZ and subtracts the entry just
    ''' before xPeriA. For example, xPeriA=4 and xPeriZ=6 give vVector(6) - vVector(3). Both indexes
    ''' must fall within 0..13, the bounds of vVector. The return type is undeclared, so the result
    ''' comes back as Object.
    ''' </summary>
    Private Function zAcumulatDeure(ByVal xPeriA As Integer, ByVal xPeriZ As Integer, ByVal xRow As DataRow)

        ' Retorna el deure acumulat als períodes que van de xPeriA a xPeriZ
        Dim vVector(13) As Double
        Dim vValor

        Call Load_Deure(vVector, xRow)

        vValor = vVector(xPeriZ)

        ' When xPeriA is 0 there is no earlier entry to subtract, so the running total at xPeriZ
        ' is returned as it stands.
        If xPeriA > 0 Then
            vValor = vValor - vVector(xPeriA - 1)
        End If

        zAcumulatDeure = vValor

    End Function

    ''' <summary>
    ''' Mirrors zAcumulatDeure for the credit side, reading the vector that Load_Haver fills. With
    ''' xPeriA=1 and xPeriZ=3 the result is vVector(3) - vVector(0). The same 0..13 index range
    ''' applies.
    ''' </summary>
    Private Function zAcumulatHaver(ByVal xPeriA As Integer, ByVal xPeriZ As Integer, ByVal xRow As DataRow)

        ' Retorna l'haver acumulat als períodes que van de xPeriA a xPeriZ
        Dim vVector(13) As Double
        Dim vValor

        Call Load_Haver(vVector, xRow)

        vValor = vVector(xPeriZ)

        If xPeriA > 0 Then
            vValor = vValor - vVector(xPeriA - 1)
        End If

        zAcumulatHaver = vValor

    End Function

    ''' <summary>
    ''' Fills ListComptes with a header line and then one "account - description" line per client
    ''' account (entries matched by "CLR") and per supplier account (matched by "PRS") in
    ''' LaActual.Excepcionals. The matched arrays are kept in mCLR and mPRS.
    ''' </summary>
    Private Sub zCarregarComptesCliPro()
        '----------------------------------------------------------
        ' Carregar els comptes de Clients i Proveidors
        '----------------------------------------------------------
        Dim cnn As OleDbConnection
        Dim vSQL As String = ""
        Dim vNumReg As Integer = 0
        Dim vClsCompte As New clsGwCompte
        Dim vComComplet As String = ""
        Dim vCom As String = ""

        ' The connection is used only by the INSERT statements that seed default accounts.
        ' Descriptions are read through clsGwCompte.
        cnn = New OleDbConnection(LaActual.CadenaConnexió)
        cnn.Open()
        Dim vOrdre As New OleDbCommand

        ListComptes.Items.Clear()

        ' Clients
        mCLR = Filter(LaActual.Excepcionals, "CLR", True, CompareMethod.Text)
        ' If no client entry exists, a default 430 entry is written to the database.
        ' LaActual.ExcepcionalsCarregar must run before filtering again, because Filter reads the
        ' in-memory list and not the table.
        If mCLR.Length = 0 Then
            vSQL = "INSERT INTO Excepcionals (ExcTipus, ExcCompte) VALUES ('CLR', '430')"
            vOrdre = New OleDbCommand(vSQL, cnn)
            vNumReg = vOrdre.ExecuteNonQuery
            Call LaActual.ExcepcionalsCarregar()
            mCLR = Filter(LaActual.Excepcionals, "CLR", True, CompareMethod.Text)
        End If
        ListComptes.Items.Add("----------" & Trad(1035.002, "Clients ( Valors acumulats al Deure )") & "---")
        For Each vComComplet In mCLR
            ' Skips the first three characters and trims the rest, so an entry "CLR430" yields the
            ' account "430".
            vCom = Trim(Mid(vComComplet, 4))
            ' One clsGwCompte instance is reused, and each Carregar call replaces the description
            ' read for the previous account.
            vClsCompte.Carregar(LaActual, vCom)
            ListComptes.Items.Add(vCom & " - " & vClsCompte.ComDescripció)
        Next vComComplet

        ' Proveidors
        mPRS = Filter(LaActual.Excepcionals, "PRS", True, CompareMethod.Text)
        ' Suppliers get two default entries, 400 and 410, and the list is reloaded and filtered
        ' again in the same way as for clients.
        If mPRS.Length = 0 Then
            vSQL = "INSERT INTO Excepcionals (ExcTipus, ExcCompte) VALUES ('PRS', '400')"
            vOrdre = New OleDbCommand(vSQL, cnn)
            vNumReg = vOrdre.ExecuteNonQuery
            vSQL = "INSERT INTO Excepcionals (ExcTipus, ExcCompte) VALUES ('PRS', '410')"
            vOrdre = New OleDbCommand(vSQL, cnn)
            vNumReg = vOrdre.ExecuteNonQuery
            Call LaActual.ExcepcionalsCarregar()
            mPRS = Filter(LaActual.Excepcionals, "PRS", True, CompareMethod.Text)
        End If
        ListComptes.Items.Add("----------" & Trad(1035.003, "Proveïdors ( Valors acumulats a l'Haver )") & "---")
        For Each vComComplet In mPRS
            vCom = Trim(Mid(vComComplet, 4))
            vClsCompte.Carregar(LaActual, vCom)
            ListComptes.Items.Add(vCom & " - " & vClsCompte.ComDescripció)
        Next vComComplet

        cnn.Close()
        cnn.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds mTmpTable from Res347Net and binds it through BS_DGV to dgv1 with adding and
    ''' deleting hidden. It then recomputes the three count/total pairs shown below the grid. Each
    ''' button that changes Res347Net calls this method to show its changes.
    ''' </summary>
    Private Sub zCarregarDGV()

        Dim vSql As String
        Dim vTotal(2) As Double
        Dim vQuants(2) As Long

        Call LaTemporal.ObrirConnexió()
        Try

            vSql = "Select * From Res347Net Order by R347_AB, R347_Descripció, R347_NIF"
            mTmpAdapt = New OleDbDataAdapter(vSql, LaTemporal.Connexió)
            mTmpTable = New DataTable
            mTmpAdapt.Fill(mTmpTable)

            ' zOrdenar sets mTmpTable.DefaultView.Sort, which BS_DGV uses once the table is bound.
            ' It runs before the new table is bound, so its row-count test sees whatever the grid
            ' shows at that moment.
            Call zOrdenar()
            BS_DGV.DataSource = mTmpTable
            BS_DGV.Filter = ""
            With BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
            Call zConfiguraGrid()

            ' Index 0 holds rows at or above the minimum, index 1 rows below it, and index 2 all
            ' rows. With a minimum of 100 and amounts 150, 50 and 100, the counts are 2, 1 and 3
            ' and the totals are 250, 50 and 300.
            vTotal(0) = 0 : vTotal(1) = 0 : vTotal(2) = 0
            vQuants(0) = 0 : vQuants(1) = 0 : vQuants(2) = 0

            For Each mRow In mTmpTable.Rows
                vQuants(2) += 1
                vTotal(2) += mRow("R347_Acumulat")
                ' CDbl throws if txtImportMinim holds non-numeric text. With no Catch here, the
                ' exception reaches the caller after the Finally block closes the connection.
                If mRow("R347_Acumulat") >= CDbl(txtImportMinim.Text) Then
                    vQuants(0) += 1
                    vTotal(0) += mRow("R347_Acumulat")
                Else
                    vQuants(1) += 1
                    vTotal(1) += mRow("R347_Acumulat")
                End If
            Next

            lblQuantsGrans.Text = vQuants(0)
            txtTotalGrans.Text = Format(vTotal(0), "#,0.00")
            lblQuantsPetits.Text = vQuants(1)
            txtTotalPetits.Text = Format(vTotal(1), "#,0.00")
            lblQuants.Text = vQuants(2)
            txtTotal.Text = Format(vTotal(2), "#,0.00")

        Finally
            Call LaTemporal.TancarConnexió()
        End Try

    End Sub

    ''' <summary>
    ''' Returns xNom after MajNoAccents, keeping only the characters listed in vValid and reducing
    ''' runs of spaces.
    ''' </summary>
    Private Function zCorregirNom(ByVal xNom As String) As String

        Dim i As Long
        Dim vString As String
        Dim vValid As String

        xNom = MajNoAccents(xNom)

        vValid = "abcçdefghijklmnñopqrstuvwxyz ABCÇDEFGHIJKLMNÑOPQRSTUVWXYZÁÉÍÓÚáéíóú0123456789-."

        vString = xNom
        ' Scans from the end because Replace removes every occurrence of a bad character at once,
        ' which can shorten the string. For a position past the new length, Mid returns "" and
        ' InStr of an empty string returns 1, so nothing more is removed there.
        For i = Len(vString) To 1 Step -1
            If InStr(vValid, Mid(vString, i, 1)) = 0 Then
                vString = Replace(vString, Mid(vString, i, 1), "")
            End If
        Next i

        ' Each Replace makes one pass. Four spaces become two after the first Replace, because
        ' three collapse to one, and then one after the second.
        vString = Replace(vString, "   ", " ")
        vString = Replace(vString, "  ", " ")
        zCorregirNom = vString

    End Function

    ''' <summary>
    ''' Sets width, header, alignment and format for each Res347Net column shown. Every column named
    ''' here must exist in the bound table, because Columns(name) returns Nothing for an unknown
    ''' name and the With block would then fail.
    ''' </summary>
    Private Sub zConfiguraGrid()

        Dim vCol As Integer
        With dgv1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersWidth = 25
            .EnableHeadersVisualStyles = False
            .ColumnHeadersVisible = True
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        ' vCol hands out consecutive DisplayIndex values in the order of the blocks below. After
        ' the fifteen listed columns it is 15.
        vCol = 0
        With dgv1.Columns("R347_AB")
            .Width = 30
            .HeaderText = "Cl"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_NIF")
            .Width = 80
            .HeaderText = Trad(121, "Nif", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_Descripció")
            .Width = 175
            .HeaderText = Trad(29, "Nom", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_País")
            .Width = 30
            .HeaderText = "País"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_Província")
            .Width = 20
            .HeaderText = "Pr."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_Acumulat")
            .Width = 80
            .HeaderText = Trad(11, "Import", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_AcumulatT1")
            .Width = 80
            .HeaderText = "Trim. 1"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_AcumulatT2")
            .Width = 80
            .HeaderText = "Trim. 2"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_AcumulatT3")
            .Width = 80
            .HeaderText = "Trim. 3"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_AcumulatT4")
            .Width = 80
            .HeaderText = "Trim. 4"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_Selector")
            .Width = 35
            .HeaderText = "Carta"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_Carrer")
            .Width = 130
            .HeaderText = Trad(3020.113, "Carrer")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_CodiPostal")
            .Width = 60
            .HeaderText = Trad(3020.116, "Cod.Pos.")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_Població")
            .Width = 130
            .HeaderText = Trad(3020.114, "Població")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = vCol : vCol += 1
        End With

        With dgv1.Columns("R347_PaísNom")
            .Width = 100
            .HeaderText = Trad(9505, "País")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DisplayIndex = vCol : vCol += 1
        End With

        ' Any column not configured above is pushed to a display index of vCol or higher and
        ' hidden. A new column therefore needs its own block above this loop to stay visible.
        For Each dgvCol As DataGridViewColumn In dgv1.Columns
            If dgvCol.DisplayIndex >= vCol Then
                dgvCol.Visible = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Applies the sort chosen by the four ordering options to mTmpTable.DefaultView. It disables
    ''' grpOrdenar when the grid has no rows.
    ''' </summary>
    Private Sub zOrdenar()

        Try
            ' While mPrimeraActivacio is set, nothing changes: neither the sort nor the group's
            ' enabled state.
            If Not mPrimeraActivacio Then
                If dgv1.Rows.Count > 0 Then
                    grpOrdenar.Enabled = True
                    ' The checks are independent, so if several options were checked, the last
                    ' matching line would set the sort.
                    If optOrdenarClaveNomNif.Checked Then mTmpTable.DefaultView.Sort = "R347_AB, R347_Descripció, R347_NIF"
                    If optOrdenarNomClaveNif.Checked Then mTmpTable.DefaultView.Sort = "R347_Descripció, R347_AB, R347_NIF"
                    If optOrdenarNifNomClave.Checked Then mTmpTable.DefaultView.Sort = "R347_NIF, R347_Descripció, R347_AB"
                    ' Sorting by amount puts the largest R347_Acumulat first and breaks ties by
                    ' NIF.
                    If optOrdenarImport.Checked Then mTmpTable.DefaultView.Sort = "R347_Acumulat Desc, R347_NIF"
                Else
                    grpOrdenar.Enabled = False
                End If
            End If

        Catch ex As Exception
            ' Any sorting error is reported with the form and method name and closes the form.
            MsgBox(Me.Name + " - " + System.Reflection.MethodBase.GetCurrentMethod.Name + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
            Me.Close()
        End Try
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Each ordering option re-runs zOrdenar on change. The binding source follows the table's
    ''' DefaultView, so the grid re-sorts without reloading.
    ''' </summary>
    Private Sub optOrdenarNomClaveNif_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOrdenarNomClaveNif.CheckedChanged
        Call zOrdenar()
    End Sub

    Private Sub optOrdenarClaveNomNif_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOrdenarClaveNomNif.CheckedChanged
        Call zOrdenar()
    End Sub

    Private Sub optOrdenarNifNomClave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOrdenarNifNomClave.CheckedChanged
        Call zOrdenar()
    End Sub

    ''' <summary>
    ''' The NIF text box and the client/supplier options can be used only while chkNIF is checked.
    ''' </summary>
    Private Sub chkNIF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNIF.CheckedChanged
        txtNIF.ReadOnly = Not chkNIF.Checked
        optClient.Enabled = chkNIF.Checked
        optProveidor.Enabled = chkNIF.Checked
    End Sub

    Private Sub optOrdenarImport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOrdenarImport.CheckedChanged
        Call zOrdenar()
    End Sub

    ''' <summary>
    ''' The grid is read-only, so the selector is toggled here and not by editing the cell.
    ''' </summary>
    Private Sub dgv1_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentDoubleClick

        Dim vCol As String

        vCol = dgv1.Columns(e.ColumnIndex).Name
        Select Case vCol
            Case "R347_Selector"
                ' Inverts the cell value, then loads the matching record by R347_AB and R347_NIF,
                ' copies the new value and saves it. This keeps Res347Net in step with the grid
                ' without a reload.
                dgv1.Rows(e.RowIndex).Cells("R347_Selector").Value = Not dgv1.Rows(e.RowIndex).Cells("R347_Selector").Value
                Call mClsRes347.Carregar(dgv1.Rows(e.RowIndex).Cells("R347_AB").Value, dgv1.Rows(e.RowIndex).Cells("R347_NIF").Value)
                mClsRes347.R347_Selector = dgv1.Rows(e.RowIndex).Cells("R347_Selector").Value
                Call mClsRes347.Desar()
        End Select

    End Sub

    ''' <summary>
    ''' Paints R347_Acumulat cells below the minimum in PeachPuff. DBNull values are skipped.
    ''' </summary>
    Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting

        Dim vNomColumna As String

        If Not IsDBNull(e.Value) Then
            vNomColumna = dgv1.Columns(e.ColumnIndex).Name
            Select Case vNomColumna
                Case "R347_Acumulat"
                    ' IsNumeric guards CDbl so that half-typed text in the minimum box does not
                    ' throw on every repaint.
                    If IsNumeric(txtImportMinim.Text) AndAlso e.Value < CDbl(txtImportMinim.Text) Then
                        e.CellStyle.BackColor = Color.PeachPuff
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Only the captions change here. Counts and totals keep the old minimum until zCarregarDGV
    ''' runs again.
    ''' </summary>
    Private Sub txtImportMinim_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImportMinim.TextChanged
        btnSelCartaGrans.Text = "sel. >= " + txtImportMinim.Text
        lblGrans.Text = ">= " + txtImportMinim.Text
        lblPetits.Text = "< " + txtImportMinim.Text
    End Sub

    ''' <summary>
    ''' Marks every row of Res347Net for a letter and reloads the grid.
    ''' </summary>
    Private Sub btnSelCartaTots_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelCartaTots.Click
        Try
            Call LaTemporal.ObrirConnexió()

            Dim vSQL As String
            Dim vNumReg As Long
            vSQL = "UPDATE Res347Net SET R347_Selector = True"
            Dim vOrdre As New OleDbCommand(vSQL, LaTemporal.Connexió)
            vNumReg = vOrdre.ExecuteNonQuery

            ' The connection is closed before zCarregarDGV, which opens and closes LaTemporal's
            ' connection itself.
            Call LaTemporal.TancarConnexió()

            Call zCarregarDGV()

        Catch ex As Exception
            MsgBox(Me.Name + "btnSelCartaTots_Click" + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the selector on every row of Res347Net and reloads the grid.
    ''' </summary>
    Private Sub btnSelCartaCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelCartaCap.Click
        Try
            Call LaTemporal.ObrirConnexió()

            Dim vSQL As String
            Dim vNumReg As Long
            vSQL = "UPDATE Res347Net SET R347_Selector = False"
            Dim vOrdre As New OleDbCommand(vSQL, LaTemporal.Connexió)
            vNumReg = vOrdre.ExecuteNonQuery

            Call LaTemporal.TancarConnexió()

            Call zCarregarDGV()

        Catch ex As Exception
            MsgBox(Me.Name + "btnSelCartaCap_Click" + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Selects exactly the rows at or above the minimum and clears all the others in a single
    ''' UPDATE.
    ''' </summary>
    Private Sub btnSelCartaGrans_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelCartaGrans.Click
        Try
            Dim vSQL As String
            Dim vNumReg As Long
            ' The comparison is stored as the selector, so with a minimum of 100 a row of 150
            ' becomes True and a row of 99.5 becomes False. CDbl runs before the connection opens,
            ' so bad text is caught without leaving it open.
            vSQL = "UPDATE Res347Net SET R347_Selector = (R347_Acumulat >= " + aSqlPunt(CDbl(txtImportMinim.Text)) + ")"
            Call LaTemporal.ObrirConnexió()
            Dim vOrdre As New OleDbCommand(vSQL, LaTemporal.Connexió)
            vNumReg = vOrdre.ExecuteNonQuery

            Call LaTemporal.TancarConnexió()

            Call zCarregarDGV()

        Catch ex As Exception
            MsgBox(Me.Name + "btnSelCartaGrans_Click" + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens Resum347Net.rpt from the program folder in a Crystal Reports viewer, reading the
    ''' temporary database at LaTemporal.Camí.
    ''' </summary>
    Private Sub btnLlistar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Dim frm As New frmCrViewer
        Dim TLI As New TableLogOnInfos
        Dim TI As New TableLogOnInfo
        Dim CI As New ConnectionInfo
        Dim vTaules As CrystalDecisions.CrystalReports.Engine.Tables
        Dim vTaula As CrystalDecisions.CrystalReports.Engine.Table

        Try
            With CI ' defineix les dades de connexió
                .DatabaseName = LaTemporal.Camí
            End With

            frm.mCryRpt.Load(Application.StartupPath & "\Resum347Net.rpt")

            vTaules = frm.mCryRpt.Database.Tables
            ' Each report table is given the temporary database path so that the report reads the
            ' same Res347Net data the grid shows.
            For Each vTaula In vTaules
                TI = vTaula.LogOnInfo
                TI.ConnectionInfo = CI
                vTaula.ApplyLogOnInfo(TI)
            Next

            ' CRYSTAL REPORTS: Passar paràmetres al reports (si s'escau)
            Call PasParamCR(frm.mCryRpt, "pIdioma", LaActual.Idioma)
            Call PasParamCR(frm.mCryRpt, "pNomComptabilitat", LaActual.Nom)
            Call PasParamCR(frm.mCryRpt, "pPeriodeText", Trad(8.026, "Any") + ": " + CStr(LaActual.AnyInici))
            ' These two parameters pass optImprimirSuperiors and the current minimum, so the
            ' report can limit rows to the same threshold the grid uses.
            Call PasParamCR(frm.mCryRpt, "pFiltrePerImport", optImprimirSuperiors.Checked)
            Call PasParamCR(frm.mCryRpt, "pImportMínim", CDbl(txtImportMinim.Text))
            ' The ordering key matches the grid's chosen sort: Clave, Nom, Nif or Import.
            If optOrdenarClaveNomNif.Checked Then Call PasParamCR(frm.mCryRpt, "pOrdenació", "Clave")
            If optOrdenarNomClaveNif.Checked Then Call PasParamCR(frm.mCryRpt, "pOrdenació", "Nom")
            If optOrdenarNifNomClave.Checked Then Call PasParamCR(frm.mCryRpt, "pOrdenació", "Nif")
            If optOrdenarImport.Checked Then Call PasParamCR(frm.mCryRpt, "pOrdenació", "Import")

            With frm.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = frm.mCryRpt
                .Refresh()
            End With

            frm.Text = frm.Text + ":  " + Me.Text
            ' The viewer is shown without blocking, so this form stays usable while the report is
            ' open.
            frm.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(Me.Name + "btnLlistar_Click" + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the letter editor as a modal dialog and disposes of it once it closes.
    ''' </summary>
    Private Sub btnEditarCarta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditarCarta.Click
        Dim vfrm As New frmResum347EditCarta
        With vfrm
            ' Passes the first two characters of comboIdioma as the letter language, along with
            ' the current minimum. CDbl throws here if the minimum box is not numeric.
            .mIdiomaCarta = Microsoft.VisualBasic.Left(comboIdioma.Text, 2)
            .mImportMinim = CDbl(txtImportMinim.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

#End Region

End Class
