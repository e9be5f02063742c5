''' <summary>
''' Builds a per-account balance check for the receivables portfolio and shows it as a report. The
''' load handler translates captions when the language is not "CA" and fills the group-length combo.
''' The list button then fills the temporary table CarComprovSaldos in three passes against the
''' company database: open or 'G' entries under the client account, 'D' entries under the discount
''' account, and leaf '43' accounts with a balance but no entries. It closes the temporary database
''' and opens ccQuadreCartera.rpt against it, passing the checkbox and combo values as parameters.
''' Enter moves focus like Tab and Escape closes the form.
''' </summary>
Public Class frmCCQuadreCartera

    Private Sub frmCCQuadreCartera_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Enter is 13, so Chr gives the carriage return the form receives on Enter; marking
        ' the key handled stops the default beep or action after focus moves.
        If CStr(e.KeyChar) = Chr(Keys.Enter) Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
        If e.KeyChar = Chr(27) Then Me.Close()
    End Sub

    Private Sub frmCCQuadreCartera_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Declared without a type, these are late-bound Object variables, so Tag, Text, Name
            ' and Controls are resolved at run time.
            Dim mControl, mControl2
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each mControl In Me.Controls
                    If mControl.tag <> "" Then mControl.text = Trad(mControl.tag, mControl.text, False)
                    ' Only one level of nesting is translated: children are visited only inside
                    ' controls whose name starts with "grp", whatever its case.
                    If LCase(Microsoft.VisualBasic.Left(mControl.name, 3)) = "grp" Then
                        For Each mControl2 In mControl.Controls
                            If mControl2.tag <> "" Then mControl2.text = Trad(mControl2.tag, mControl2.text, False)
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("frmCCQuadreCartera_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        ' omplim opcions del grup
        For Each mLong As Integer In LaActual.Nivells
            If mLong <> 0 Then Me.comboLongGrup.Items.Add(mLong)
        Next
        ' The default group length is 3, whether or not 3 is among the added items.
        Me.comboLongGrup.Text = 3
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Dim mConnCartera As OleDb.OleDbConnection = Nothing
        Try
            Me.lblProcésEnCurs.Visible = True

            ' On either setup failure the method returns before opening the company connection;
            ' the Finally block still runs and finds it Nothing.
            If LaTemporal.CreaDbTemporal() = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If LaTemporal.CarComprovSaldos_BuidariObrir() = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' *************************************************************************************
            ' Carreguem els saldos dels comptes de tota la cartera amb data de venciment, incloent,
            ' els girats, els gestionats, els pagats i els impagats
            ' Els excloem: descomptats/confirmats i els de data de venciment en blanc (traspassos d'anys anteriors)
            ' Els agrupem per clients, per tant, els saldos s'obtindran per client i no per efecte/factura
            Dim mSQL As String
            ' The RIGHT JOIN keeps every ccCartera row, even without a matching invoice, in which
            ' case FacClient and the account fields are Null. Appending '' turns a Null situation
            ' into an empty string, so entries with no situation and those marked 'G' are
            ' selected; every other code is left out of this pass.
            mSQL = "SELECT ccFactures.FacSerie, ccFactures.FacNúmero, ccFactures.FacClient, ccCartera.CarFacturaEfecte, ccCartera.CarImport, ccCartera.CarSituació, Comptes.ComDescripció, Comptes.ComNif" _
             & ", [ComDeure13]-[ComHaver13] AS xSaldo" _
             & " FROM (ccFactures RIGHT JOIN ccCartera ON ccFactures.FacId = ccCartera.CarFactura) LEFT JOIN Comptes ON ccFactures.FacClient = Comptes.ComCodi" _
             & " WHERE ccCartera.CarSituació & '' = '' Or ccCartera.CarSituació & '' = 'G'"
            ' This connection to the company database serves all three queries and is disposed in
            ' Finally.
            mConnCartera = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mConnCartera.Open()
            Dim mCmdCartera As OleDb.OleDbDataAdapter
            Dim mTaulaCartera As DataTable
            mCmdCartera = New OleDb.OleDbDataAdapter(mSQL, mConnCartera)
            mTaulaCartera = New DataTable
            mCmdCartera.Fill(mTaulaCartera)
            For Each mFila As DataRow In mTaulaCartera.Rows
                With LaTemporal
                    .CarComprovSaldosRow = .CarComprovSaldosTable.NewRow
                    With .CarComprovSaldosRow
                        lblProcésEnCurs.Text = mFila("FacSerie") & " / " & mFila("FacNúmero") & "." _
                        & "  " & mFila("CarFacturaEfecte") & mFila("FacClient") & "  " & mFila("CarSituació")
                        lblProcésEnCurs.Refresh()

                        .Item("ccCS_Compte") = mFila("FacClient") & ""
                        .Item("ccCS_Descripció") = mFila("ComDescripció") & ""
                        ' xSaldo is the whole account balance, repeated on every bill row of that
                        ' account, while CarImport is the single bill. If no account matches,
                        ' xSaldo is DBNull and the balance is 0.
                        .Item("ccCS_Saldo") = If(IsDBNull(mFila("xSaldo")), 0, Math.Round(mFila("xSaldo"), 2))
                        .Item("ccCS_Nif") = mFila("ComNif") & ""
                        .Item("ccCS_Serie") = mFila("FacSerie") & ""
                        ' Fields without & "" are assigned as they come, so an entry with no
                        ' invoice carries DBNull here.
                        .Item("ccCS_Número") = mFila("FacNúmero")
                        .Item("ccCS_Efecte") = mFila("CarFacturaEfecte")
                        .Item("ccCS_Situació") = mFila("CarSituació") & ""
                        .Item("ccCS_Import") = mFila("CarImport")

                        ' Each row is written to the temporary database at once, and rows stay in
                        ' CarComprovSaldosTable, so the third pass can later Select on ccCS_Compte
                        ' to see which accounts were already added.
                        LaTemporal.CarComprovSaldosTable.Rows.Add(LaTemporal.CarComprovSaldosRow)
                        LaTemporal.CarComprovSaldosAdapter.Update(LaTemporal.CarComprovSaldosTable)
                        LaTemporal.CarComprovSaldosTable.AcceptChanges()
                    End With
                End With
            Next
            mTaulaCartera.Clear()
            mTaulaCartera.Dispose()
            ' *************************************************************************************
            ' Carreguem els saldos dels comptes dels efectes descomptats i confirmats
            ' Els excloem: data de venciment en blanc (traspassos d'anys anteriors)
            ' Els agrupem per comptes de confirmació, per tant, els saldos s'obtindran per compte i no per efecte/factura
            mSQL = "SELECT ccFactures.FacSerie, ccFactures.FacNúmero, ccFactures.FacDescompte, ccFactures.FacClient" _
            & ",ccCartera.CarFacturaEfecte, ccCartera.CarImport, ccCartera.CarSituació, Comptes.ComDescripció, Comptes.ComNif" _
            & ", [ComDeure13]-[ComHaver13] AS xSaldo" _
            & " FROM (ccFactures LEFT JOIN Comptes ON ccFactures.FacDescompte = Comptes.ComCodi) RIGHT JOIN ccCartera ON ccFactures.FacId = ccCartera.CarFactura" _
            & " WHERE ccCartera.CarSituació & '' = 'D'"
            mCmdCartera = New OleDb.OleDbDataAdapter(mSQL, mConnCartera)
            mTaulaCartera = New DataTable
            mCmdCartera.Fill(mTaulaCartera)
            For Each mFila As DataRow In mTaulaCartera.Rows
                With LaTemporal
                    .CarComprovSaldosRow = .CarComprovSaldosTable.NewRow
                    With .CarComprovSaldosRow
                        lblProcésEnCurs.Text = mFila("FacSerie") & " / " & mFila("FacNúmero") & "  " & mFila("FacClient") & "  " & mFila("CarSituació")
                        lblProcésEnCurs.Refresh()

                        .Item("ccCS_Compte") = mFila("FacDescompte") & ""
                        .Item("ccCS_Descripció") = mFila("ComDescripció") & ""
                        .Item("ccCS_Saldo") = If(IsDBNull(mFila("xSaldo")), 0, Math.Round(mFila("xSaldo"), 2))
                        .Item("ccCS_Nif") = mFila("ComNif") & ""
                        .Item("ccCS_Serie") = mFila("FacSerie") & ""
                        .Item("ccCS_Número") = mFila("FacNúmero")
                        .Item("ccCS_Efecte") = mFila("CarFacturaEfecte")
                        .Item("ccCS_Situació") = mFila("CarSituació") & ""
                        .Item("ccCS_Import") = mFila("CarImport")

                        LaTemporal.CarComprovSaldosTable.Rows.Add(LaTemporal.CarComprovSaldosRow)
                        LaTemporal.CarComprovSaldosAdapter.Update(LaTemporal.CarComprovSaldosTable)
                        LaTemporal.CarComprovSaldosTable.AcceptChanges()
                    End With
                End With
            Next
            mTaulaCartera.Clear()
            mTaulaCartera.Dispose()
            ' *************************************************************************************
            ' Afegim els comptes de clients sense factures ni efectes, però amb saldo
            mSQL = "Select ComCodi, ComDescripció, ComNif, ComDeure13-ComHaver13 as xSaldo from Comptes Where Left(ComCodi,2)='43' and ComDeure13 <> ComHaver13 Order by ComCodi"
            mCmdCartera = New OleDb.OleDbDataAdapter(mSQL, mConnCartera)
            mTaulaCartera = New DataTable
            mCmdCartera.Fill(mTaulaCartera)
            Dim mRowsClient As DataRow() = mTaulaCartera.Select()

            Dim mComCodi As String = ""
            Dim mUltimDigit As Boolean = False
            ' An account counts as a leaf if its code has the maximum level length, it is the last
            ' row, or the next code is not longer. Example with codes 430, 4300001, 4300002: 430
            ' is followed by a longer code and is skipped, while both seven-digit codes are kept.
            For mI As Long = 0 To mRowsClient.Count - 1
                mComCodi = mRowsClient(mI).Item("ComCodi")

                If Len(mComCodi) = LaActual.NivellMaxLong Then
                    mUltimDigit = True
                Else
                    If mI = mRowsClient.Count - 1 Then
                        mUltimDigit = True
                    Else
                        mUltimDigit = (Len(mRowsClient(mI + 1).Item("ComCodi")) <= Len(mComCodi))
                    End If
                End If

                If mUltimDigit Then
                    ' comprovem que no l'hem tractat amb factures ni efectes
                    Dim mRowsCompte() As DataRow = LaTemporal.CarComprovSaldosTable.Select("ccCS_Compte = '" & mComCodi & "'")
                    If mRowsCompte.Count = 0 Then
                        With LaTemporal
                            .CarComprovSaldosRow = .CarComprovSaldosTable.NewRow
                            With .CarComprovSaldosRow
                                lblProcésEnCurs.Text = mComCodi
                                lblProcésEnCurs.Refresh()
                                .Item("ccCS_Compte") = mComCodi
                                .Item("ccCS_Descripció") = mRowsClient(mI).Item("ComDescripció") & ""
                                ' No DBNull check is made here, as the WHERE clause already kept
                                ' only rows where the two columns differ.
                                .Item("ccCS_Saldo") = Math.Round(mRowsClient(mI).Item("xSaldo"), 2)
                                .Item("ccCS_Nif") = mRowsClient(mI).Item("ComNif") & ""
                                ' Empty series and zero number, bill and amount mark the row as a
                                ' balance with no portfolio entries behind it.
                                .Item("ccCS_Serie") = ""
                                .Item("ccCS_Número") = 0
                                .Item("ccCS_Efecte") = 0
                                .Item("ccCS_Situació") = ""
                                .Item("ccCS_Import") = 0
                                LaTemporal.CarComprovSaldosTable.Rows.Add(LaTemporal.CarComprovSaldosRow)
                                LaTemporal.CarComprovSaldosAdapter.Update(LaTemporal.CarComprovSaldosTable)
                                LaTemporal.CarComprovSaldosTable.AcceptChanges()
                            End With
                        End With
                    End If
                End If
            Next
            ' *************************************************************************************
            mTaulaCartera.Dispose()
            mCmdCartera.Dispose()

            ' The temporary connection is closed once every row is written, before the report
            ' reads the same database.
            LaTemporal.TancarConnexió()

            '---------------------------------------------------------
            ' llestat
            Me.lblProcésEnCurs.Visible = False

            Dim oFrmV As New frmCrViewer
            Dim CrTables As CrystalDecisions.CrystalReports.Engine.Tables
            Dim CrTable As CrystalDecisions.CrystalReports.Engine.Table
            Dim myTableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
            Dim myTableLogonInfo As New CrystalDecisions.Shared.TableLogOnInfo
            Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo

            With myConnectionInfo
                ' Each report table's logon is redirected to the temporary database path, so the
                ' report reads the rows just written.
                .DatabaseName = LaTemporal.Camí
            End With
            '
            oFrmV.mCryRpt.Load(Application.StartupPath & "\ccQuadreCartera.rpt")
            CrTables = oFrmV.mCryRpt.Database.Tables
            For Each CrTable In CrTables
                With CrTable
                    myTableLogonInfo = .LogOnInfo
                    myTableLogonInfo.ConnectionInfo = myConnectionInfo
                    .ApplyLogOnInfo(myTableLogonInfo)
                End With
            Next

            Dim mComptesMinMaxLong(1) As String
            mComptesMinMaxLong = LaActual.CompteMinMax()
            PasParamCR(oFrmV.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(oFrmV.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' The two checkboxes let the report show only mismatched accounts and detail the bills
            ' making up each balance.
            PasParamCR(oFrmV.mCryRpt, "pNomésDiferències", chkNomésDesquadrats.Checked)
            PasParamCR(oFrmV.mCryRpt, "pDetallarEfectes", chkDetallarComposicióDelSaldo.Checked)
            ' Val turns non-numeric combo text into 0.
            PasParamCR(oFrmV.mCryRpt, "pLongGrup", Val(comboLongGrup.Text))

            With oFrmV.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = oFrmV.mCryRpt
                .Refresh()
            End With

            With oFrmV
                .Text = .Text & ":  " & Me.Text
            End With

            ' The viewer opens modeless, so this form stays open for another run.
            oFrmV.Show()
            '---------------------------------------------------------
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs on every path, including the early exits and exceptions, so the company
            ' connection is always released.
            If mConnCartera IsNot Nothing Then mConnCartera.Dispose()
        End Try
    End Sub


End Class
