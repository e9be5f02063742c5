' Builds a balance-check report that compares customer account balances with their pending
' collection due items. On load, the form fills a grouping-length combo and a grid of item
' situations, each with a paid checkbox, and switches captions to Spanish for languages other than
' CA and AN. On click, the temporary database table is created and emptied, every due item whose
' situation is not ticked as paid is copied into it, and a summary row is added for each
' unbalanced leaf account under '43' that has no copied item. The temporary connection is then
' closed before a Crystal report is pointed at that database and shown. The call order
' CreaDbTemporal, CarComprovSaldos_BuidariObrir, filling, TancarConnexió must be kept.
Option Explicit On
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmVencimCobrQuadre

    ''' <summary>
    ''' Prepares the grouping-length choices, the situation grid with its paid flags, and the
    ''' language of the captions.
    ''' </summary>
    Private Sub frmVencimCobrQuadre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mIt As Object
        Dim mCol1 As New DataGridViewCheckBoxColumn
        Dim mSits() As String

        ' Only levels from 3 to 8 inclusive are offered as subtotal group lengths.
        For Each mIt In LaActual.Nivells
            If mIt > 2 And mIt < 9 Then comboLongGrup.Items.Add(mIt)
        Next
        comboLongGrup.Text = 3
        lblSituacions.Text = "Situació dels efectes"

        With dgv1
            .Columns.Clear()
            .RowHeadersVisible = False
            .Rows.Clear()
            .RowTemplate.Height = 18
            ' Setting ColumnCount to 1 creates a text column at index 0, so the checkbox column
            ' added next becomes index 1.
            .ColumnCount = 1
            .Columns.Add(mCol1)
            .AllowUserToAddRows = False
        End With
        With dgv1.Columns(0)
            .Name = "Situació"
            .HeaderText = "Situació"
            .Width = 55
            .ReadOnly = True
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With dgv1.Columns(1)
            .Name = "Cobrat"
            .HeaderText = "Cobrat"
            .Width = 50
            .ReadOnly = False
        End With
        ' Each known situation gets one row, and "C" and "CB" start ticked as paid, so by default
        ' those items are left out of the report.
        mSits = LaActual.VencimCobrSituacions
        If Not IsNothing(mSits) Then
            For i = 0 To mSits.Count - 1
                dgv1.Rows.Add(mSits(i), (mSits(i) = "C") Or (mSits(i) = "CB"))
            Next
        End If

        ' Any language other than CA or AN gets the Spanish captions, and the button text goes
        ' through Trad.
        If pbIdiomaActual <> "CA" And pbIdiomaActual <> "AN" Then
            Me.Text = "Listado de comprobación de saldos"
            optNomésDesquadrats.Text = "Mostrar solo las cuentas descuadradas"
            optTotsAmbSaldo.Text = "Mostrar TODAS las cuentas de cliente con saldo"
            optMostrarNomésSaldo.Text = "Mostrar solo el saldo acumulado de la cuenta"
            optDetallarEfectes.Text = "Detallar los efectos que componen el saldo de la cuenta"
            btnLlistar.Text = Trad(btnLlistar.Tag, btnLlistar.Text, False)
            lblSubtotals.Text = "Subtotales de grupo a"
            lblDígits.Text = "dígitos"
            lblSituacions.Text = "Situación de los efectos"

            dgv1.Columns(0).HeaderText = "Situación"
            dgv1.Columns(1).HeaderText = "Cobrado"
        End If

    End Sub

    ''' <summary>
    ''' Fills the temporary table in two passes, first due items and then accounts without items,
    ''' then opens the report on it. The main connection is closed in Finally on every path.
    ''' </summary>
    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Dim mSQL As String
        Dim mCdn As String
        Dim mParams As New List(Of Object)
        Dim mParam As Object
        Dim mOleDbDataAdapter As OleDbDataAdapter
        Dim mDataTable As DataTable
        Dim mDataRow As DataRow
        Dim mCxO As OleDbConnection = Nothing
        Dim mTempOberta As Boolean = False
        Dim mFilesVencim() As DataRow
        Dim mFilesComptes() As DataRow
        Dim mSt As String = ""
        Dim mTot As Boolean = False
        Dim mRow As DataGridViewRow

        Dim mfrmV As frmCrViewer
        Dim mTLI As New TableLogOnInfo
        Dim mTLIs As New TableLogOnInfos
        Dim mCI As New ConnectionInfo
        Dim mCRTables As Tables
        Dim mCRTable As Table
        Dim mCtaMaxMin() As String = New String(1) {}

        Try
            Me.Cursor = Cursors.WaitCursor
            lblProcésEnCurs.Visible = True


            ' Both temporary-database steps must succeed before anything is written; on failure
            ' the handler leaves with nothing loaded.
            If Not LaTemporal.CreaDbTemporal() Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If Not LaTemporal.CarComprovSaldos_BuidariObrir() Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Records that the temporary connection is open, so the Catch block knows to close it.
            mTempOberta = True
            ' "Where True" lets each filter append " And ..." uniformly. Each ticked situation
            ' adds one positional ? and its value in the same order, which OleDb requires because
            ' it binds parameters by position.
            mCdn = "Where True"
            For Each mRow In dgv1.Rows
                If mRow.Cells("Cobrat").Value = True Then
                    ' & '' turns a Null situation into an empty string, so items with no situation
                    ' pass every filter and are kept.
                    mCdn += " And UCase(VenCobSituació & '') <> ?"
                    mParams.Add(mRow.Cells("Situació").Value & "")
                End If
            Next
            ' The LEFT JOIN keeps items whose client has no account; their description, NIF and
            ' balance arrive as DBNull. xSaldo is debit minus credit of the 13 columns.
            mSQL = "SELECT VenCobId, VenCobControl, VenCobClient, VenCobImport, VenCobSituació, ComDescripció, " &
                "ComNif, ComDeure13-ComHaver13 as xSaldo FROM VencimCobr LEFT JOIN Comptes ON VencimCobr.VenCobClient = Comptes.ComCodi "
            mSQL += mCdn
            mCxO = New OleDbConnection(LaActual.CadenaConnexió)
            mCxO.Open()
            mOleDbDataAdapter = New OleDbDataAdapter(mSQL, mCxO)
            For Each mParam In mParams
                mOleDbDataAdapter.SelectCommand.Parameters.AddWithValue("?", mParam)
            Next
            mDataTable = New DataTable
            mOleDbDataAdapter.Fill(mDataTable)
            For Each mDataRow In mDataTable.Rows
                LaTemporal.CarComprovSaldosRow = LaTemporal.CarComprovSaldosTable.NewRow
                With LaTemporal.CarComprovSaldosRow
                    lblProcésEnCurs.Text = (mDataRow.Item("VenCobId") & "  ") & (mDataRow.Item("VenCobControl") & "  ") &
                                                                                (mDataRow.Item("VenCobClient") & "  ") & (mDataRow.Item("VenCobSituació"))
                    lblProcésEnCurs.Refresh()

                    .Item("ccCS_Compte") = mDataRow.Item("VenCobClient") & ""
                    .Item("ccCS_Descripció") = mDataRow.Item("ComDescripció") & ""
                    ' A missing balance becomes 0; otherwise it is rounded to 2 decimals.
                    .Item("ccCS_Saldo") = If(IsDBNull(mDataRow.Item("xSaldo")), 0, Math.Round(mDataRow.Item("xSaldo"), 2))
                    .Item("ccCS_Nif") = mDataRow.Item("ComNif") & ""
                    ' The series keeps only the first 10 characters of the control and the
                    ' situation only its first character, so "CB" is stored as "C".
                    .Item("ccCS_Serie") = Strings.Left(mDataRow.Item("VenCobControl") & "", 10)
                    .Item("ccCS_Número") = mDataRow.Item("VenCobId")
                    .Item("ccCS_Efecte") = 0
                    .Item("ccCS_Situació") = Strings.Left(mDataRow.Item("VenCobSituació") & "", 1)
                    .Item("ccCS_Import") = mDataRow.Item("VenCobImport")
                    LaTemporal.CarComprovSaldosTable.Rows.Add(LaTemporal.CarComprovSaldosRow)
                    ' Each row is saved immediately, and AcceptChanges stops the next Update from
                    ' sending it again. The in-memory table is also searched later.
                    LaTemporal.CarComprovSaldosAdapter.Update(LaTemporal.CarComprovSaldosTable)
                    LaTemporal.CarComprovSaldosTable.AcceptChanges()
                End With
            Next
            mDataTable.Clear()
            mDataTable.Dispose()

            ' The second pass covers '43' accounts with a non-zero balance, sorted by code so that
            ' sub-accounts follow their parent.
            mSQL = "Select ComCodi, ComDescripció, ComNif, ComDeure13-ComHaver13 as xSaldo from Comptes Where Left(ComCodi,2)='43' and ComDeure13 <> ComHaver13 Order by ComCodi"
            mOleDbDataAdapter = New OleDbDataAdapter(mSQL, mCxO)
            mDataTable = New DataTable
            mOleDbDataAdapter.Fill(mDataTable)
            mFilesComptes = mDataTable.Select()
            mSt = ""
            mTot = False
            ' An account counts as a leaf if its code has the maximum length, it is the last row,
            ' or the next code is not longer. With codes 430, 43000001 and 431 and a maximum
            ' length of 8, 430 is skipped, while 43000001 and 431 are leaves.
            For I = 0 To mFilesComptes.Count - 1
                mSt = mFilesComptes(I).Item("ComCodi")
                If Len(mSt) = LaActual.NivellMaxLong Then
                    mTot = True
                ElseIf I = mFilesComptes.Count - 1 Then
                    mTot = True
                Else
                    mTot = (Len(mFilesComptes(I + 1).Item("ComCodi")) <= Len(mSt))
                End If
                If mTot Then
                    ' Single quotes are doubled for the DataTable filter expression.
                    mFilesVencim = LaTemporal.CarComprovSaldosTable.Select("ccCS_Compte = '" & Replace(mSt, "'", "''") & "'")
                    ' Only accounts without any copied item get a row. It carries the balance with
                    ' an empty series and situation and a zero number and import.
                    If mFilesVencim.Count = 0 Then
                        LaTemporal.CarComprovSaldosRow = LaTemporal.CarComprovSaldosTable.NewRow
                        With LaTemporal.CarComprovSaldosRow
                            lblProcésEnCurs.Text = mSt
                            lblProcésEnCurs.Refresh()

                            .Item("ccCS_Compte") = mSt
                            .Item("ccCS_Descripció") = mFilesComptes(I).Item("ComDescripció") & ""
                            .Item("ccCS_Saldo") = Math.Round(mFilesComptes(I).Item("xSaldo"), 2)
                            .Item("ccCS_Nif") = mFilesComptes(I).Item("ComNif") & ""
                            .Item("ccCS_Serie") = ""
                            .Item("ccCS_Número") = 0
                            .Item("ccCS_Efecte") = 0
                            .Item("ccCS_Situació") = ""
                            .Item("ccCS_Import") = 0
                            LaTemporal.CarComprovSaldosTable.Rows.Add(LaTemporal.CarComprovSaldosRow)
                            LaTemporal.CarComprovSaldosAdapter.Update(LaTemporal.CarComprovSaldosTable)
                            LaTemporal.CarComprovSaldosTable.AcceptChanges()
                        End With
                    End If
                End If
            Next

            ' The temporary database is closed before the report opens it. Clearing mTempOberta
            ' keeps the Catch block from closing it a second time.
            LaTemporal.TancarConnexió()
            mTempOberta = False
            lblProcésEnCurs.Visible = False

            mfrmV = New frmCrViewer
            With mCI
                ' Only the database name is set, so every report table is redirected to the
                ' temporary database path.
                .DatabaseName = LaTemporal.Camí
            End With
            ' The report file is expected in the application's startup folder.
            mfrmV.mCryRpt.Load(Application.StartupPath & "\ccQuadreCartera.rpt")
            mCRTables = mfrmV.mCryRpt.Database.Tables


            For Each mCRTable In mCRTables
                mTLI = mCRTable.LogOnInfo
                mTLI.ConnectionInfo = mCI
                mCRTable.ApplyLogOnInfo(mTLI)
            Next

            mCtaMaxMin = LaActual.CompteMinMax

            PasParamCR(mfrmV.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(mfrmV.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' The two option buttons choose between unbalanced-only and detailed output. Val turns
            ' a non-numeric group length into 0.
            PasParamCR(mfrmV.mCryRpt, "pNomésDiferències", optNomésDesquadrats.Checked)
            PasParamCR(mfrmV.mCryRpt, "pDetallarEfectes", optDetallarEfectes.Checked)
            PasParamCR(mfrmV.mCryRpt, "pLongGrup", Val(comboLongGrup.Text))

            With mfrmV.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = mfrmV.mCryRpt
                .Refresh()
            End With

            ' The viewer opens non-modally and its title is suffixed with this form's caption.
            mfrmV.Text += ":  " + Me.Text
            mfrmV.Show()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' The temporary connection is closed only if it is still open, and the error is shown
            ' to the user.
            If mTempOberta Then LaTemporal.TancarConnexió()
            lblProcésEnCurs.Visible = False
            MsgBox(ex.Message)
        Finally
            ' mCxO stays Nothing when the handler exits before opening it, so this check also
            ' covers the early exits.
            If mCxO IsNot Nothing Then mCxO.Close()
        End Try

    End Sub

End Class
