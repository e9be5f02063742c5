''' <summary>
''' Builds a summarized journal report from the account totals of the current company and shows it
''' in a report viewer. On load the form translates its captions and restores the ruled-paper
''' setting. The list button then fills a temporary journal table in two passes. The first pass
''' writes one debit and one credit line per three-character account for periods 0 to 12. The second
''' pass adds the grouped lines of the R and T entries as extra periods. The report is then pointed
''' at that temporary database, given its parameters and shown, and the temporary journal is emptied
''' again.
''' </summary>
Public Class frmDiariResum3

    Private Sub frmDiariResum3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the menu check so the menu reflects that this form is no longer open.
        pbfrmMenúGeneral.mnuLlistatsDiariResum3.Checked = False
    End Sub

    Private Sub frmDiariResum3_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            ' Captions are written in Catalan, so translation only runs for other languages; only
            ' controls with a non-empty Tag are translated.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each Ctl In Me.Controls
                    If Ctl.tag <> "" Then Ctl.text = Trad(Ctl.tag, Ctl.text, False)
                    ' Only one level of nesting is walked, and only inside containers whose name
                    ' begins with "groupbox"; controls in any other container keep their original
                    ' text.
                    If LCase(Strings.Left(Ctl.name, 8)) = "groupbox" Then
                        For Each Ctl2 In Ctl.Controls
                            If Ctl2.tag <> "" Then Ctl2.text = Trad(Ctl2.tag, Ctl2.text, False)
                        Next
                    End If
                Next
            End If

            ' A missing setting defaults to 0, which leaves the box unchecked.
            chkPauta.Checked = GetSetting(Application.ProductName, "Settings", "PautaDetallDiari", 0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnLlistar_Click(sender As Object, e As EventArgs) Handles btnLlistar.Click

        Cursor = Cursors.WaitCursor
        Dim ConnexioTemporal As OleDb.OleDbConnection = Nothing

        Try

            'Creem Dades temporals
            If Not LaTemporal.CreaDbTemporal Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            'Buidem o obrim la temporal del diari
            If Not LaTemporal.Diari_BuidariObrir Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' Only accounts with a three-character code are summarized, in code order.
            Dim sSql As String = "SELECT * FROM Comptes Where Len(ComCodi)=3 Order by ComCodi "
            ' Reads from the current company's connection string; the temporary journal is written
            ' through the LaTemporal adapter, not this connection.
            ConnexioTemporal = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            ConnexioTemporal.Open()
            Dim Adaptador As New OleDb.OleDbDataAdapter(sSql, ConnexioTemporal)
            Dim TaulaComptes As New DataTable
            Adaptador.Fill(TaulaComptes)

            Dim NumPeriode As Byte
            Dim Linia As Long
            Dim DataPeriode As Date
            Dim VDebe, VHaber As Double
            Dim CampDebe, CampHaber, CampDebeAnt, CampHaberAnt As String
            ' Each period restarts line numbering, so Di_Línia counts lines within its own period.
            For NumPeriode = 0 To 12

                Linia = 0

                'Preparem dades pel periode
                CampDebe = "ComDeure" & Strings.Right("0" & NumPeriode, 2)
                CampHaber = "ComHaver" & Strings.Right("0" & NumPeriode, 2)
                CampDebeAnt = "ComDeure" & Strings.Right("0" & (NumPeriode - 1), 2)
                CampHaberAnt = "ComHaver" & Strings.Right("0" & (NumPeriode - 1), 2)

                'Data
                Select Case NumPeriode
                    Case 0 : DataPeriode = LaActual.DataInici
                    Case 13 : DataPeriode = LaActual.DataFi
                    Case Else : DataPeriode = LaActual.PeriodesDataFi(NumPeriode)
                End Select

                For Each Row As DataRow In TaulaComptes.Rows

                    lblProcésEnCurs.Text = NumPeriode & " " & LaActual.Periodes(NumPeriode) & "  " & Row.Item("ComCodi")

                    'vDebe, vHaber
                    If NumPeriode = 0 Then
                        VDebe = Row.Item(CampDebe)
                        VHaber = Row.Item(CampHaber)
                    Else
                        VDebe = Row.Item(CampDebe) - Row.Item(CampDebeAnt)
                        VHaber = Row.Item(CampHaber) - Row.Item(CampHaberAnt)
                    End If

                    'Línia diari: DEURE
                    If VDebe <> 0 Then
                        Linia += 1

                        LaTemporal.DiariRow = LaTemporal.DiariTable.NewRow
                        With LaTemporal.DiariRow
                            .Item("Di_Periode") = NumPeriode
                            .Item("Di_Data") = DataPeriode
                            .Item("Di_Línia") = Linia
                            .Item("Di_ComCodi") = Row.Item("ComCodi")
                            .Item("Di_ComDescripció") = Row.Item("ComDescripció")
                            .Item("Di_DH") = "D"
                            .Item("Di_Import") = VDebe
                            .Item("Di_AsdDescripció") = LaActual.Periodes(NumPeriode)
                        End With
                        LaTemporal.DiariTable.Rows.Add(LaTemporal.DiariRow)
                        ' Each new row is saved to the temporary database at once. AcceptChanges
                        ' leaves no pending rows for the next Update.
                        LaTemporal.DiariAdapt.Update(LaTemporal.DiariTable)
                        LaTemporal.DiariTable.AcceptChanges()

                    End If

                    'Línia diari: HAVER
                    If VHaber <> 0 Then
                        Linia += 1

                        LaTemporal.DiariRow = LaTemporal.DiariTable.NewRow
                        With LaTemporal.DiariRow
                            .Item("Di_Periode") = NumPeriode
                            .Item("Di_Data") = DataPeriode
                            .Item("Di_Línia") = Linia
                            .Item("Di_ComCodi") = Row.Item("ComCodi")
                            .Item("Di_ComDescripció") = Row.Item("ComDescripció")
                            .Item("Di_DH") = "H"
                            .Item("Di_Import") = VHaber
                            .Item("Di_AsdDescripció") = LaActual.Periodes(NumPeriode)
                        End With
                        LaTemporal.DiariTable.Rows.Add(LaTemporal.DiariRow)
                        LaTemporal.DiariAdapt.Update(LaTemporal.DiariTable)
                        LaTemporal.DiariTable.AcceptChanges()
                    End If

                Next

            Next


            '//////////////////////////////////
            '// Afegim apunts de cancel.lació
            '//////////////////////////////////
            sSql = "SELECT AssentCap.AscTipus, AssentCap.AscIdCap, Left([AsdCompte],3) AS xCompte3, AssentDet.AsdDH, First(AssentCap.AscData) AS xAscData, First(AssentDet.AsdDescripció) AS xDescripció, Sum(AssentDet.AsdImport) AS xImport FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where AssentCap.AscTipus = 'R' Or AssentCap.AscTipus = 'T' GROUP BY AssentCap.AscTipus, AssentCap.AscIdCap, Left([AsdCompte],3), AssentDet.AsdDH"

            Dim Adap As New OleDb.OleDbDataAdapter(sSql, ConnexioTemporal)
            Dim TaulaCancel As New DataTable
            Adap.Fill(TaulaCancel)

            NumPeriode = 12 'Ve ja de l'apartat anterior (de 0 a 12, i la 13aM no en cancel.leció!)
            Dim IdCap As Long = 0
            For Each RowC As DataRow In TaulaCancel.Rows
                ' Every change of entry id starts a new period number: the first entry becomes
                ' period 13, the next 14, and so on. It also resets the line counter and takes
                ' that entry's date.
                If RowC.Item("AscIdCap") <> IdCap Then
                    IdCap = RowC.Item("AscIdCap")
                    NumPeriode += 1
                    DataPeriode = RowC.Item("xAscData")
                    Linia = 0
                End If

                ' The account is loaded by its three-character prefix only to obtain the
                ' description for the line.
                Dim Compte As New clsGwCompte
                Compte.Carregar(LaActual, RowC.Item("xCompte3"), Nothing)

                'Línia diari
                If RowC.Item("xImport") <> 0 Then
                    Linia += 1

                    LaTemporal.DiariRow = LaTemporal.DiariTable.NewRow
                    With LaTemporal.DiariRow
                        .Item("Di_Periode") = NumPeriode
                        .Item("Di_Data") = DataPeriode
                        .Item("Di_Línia") = Linia
                        .Item("Di_ComCodi") = RowC.Item("xCompte3")
                        .Item("Di_ComDescripció") = Compte.ComDescripció
                        .Item("Di_DH") = RowC.Item("AsdDH")
                        .Item("Di_Import") = RowC.Item("xImport")
                        ' The side comes straight from AsdDH rather than being fixed to D or H as
                        ' in the first pass.
                        .Item("Di_AsdDescripció") = RowC.Item("xDescripció") & " "
                    End With
                    LaTemporal.DiariTable.Rows.Add(LaTemporal.DiariRow)
                    LaTemporal.DiariAdapt.Update(LaTemporal.DiariTable)
                    LaTemporal.DiariTable.AcceptChanges()

                End If

            Next


            'Tanquem objectes buidem/tanquem la temporal
            TaulaComptes.Clear() : TaulaComptes.Dispose() : Adaptador.Dispose()
            TaulaCancel.Clear() : TaulaCancel.Dispose() : Adap.Dispose()

            'tanquem la temporal
            LaTemporal.TancarConnexió()

            'Mostrem el report
            lblProcésEnCurs.Visible = False

            Dim Frm As New frmCrViewer
            Dim TLI As New CrystalDecisions.Shared.TableLogOnInfos
            Dim TLi1 As New CrystalDecisions.Shared.TableLogOnInfo
            Dim ConInfo As New CrystalDecisions.Shared.ConnectionInfo

            'Taules del report
            With ConInfo
                ' Each report table gets this connection info, so the report reads the temporary
                ' database instead of the path stored in the .rpt file.
                .DatabaseName = LaTemporal.Camí
            End With
            Frm.mCryRpt.Load(Application.StartupPath & "\DiariResum3.rpt")
            For Each Tbl As CrystalDecisions.CrystalReports.Engine.Table In Frm.mCryRpt.Database.Tables
                With Tbl
                    TLi1 = .LogOnInfo
                    TLi1.ConnectionInfo = ConInfo
                    .ApplyLogOnInfo(TLi1)
                End With
            Next

            Dim xRang(1) As String
            xRang = LaActual.CompteMinMax

            'Fòrmules del report
            PasParamCR(Frm.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(Frm.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(Frm.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' A non-numeric first-page number makes CLng throw, which ends in the message box
            ' below with the report not shown.
            PasParamCR(Frm.mCryRpt, "pPrimeraPàgina", CLng(txtNum1aPag.Text))
            PasParamCR(Frm.mCryRpt, "pPauta", chkPauta.Checked)
            ' The print date is also kept in the shared pbDataImpressió before being passed to the
            ' report.
            pbDataImpressió = DateTimePicker1.Value
            PasParamCR(Frm.mCryRpt, "pDataImpressió", pbDataImpressió)
            With Frm.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = Frm.mCryRpt
                .Refresh()
            End With

            With Frm
                .Text &= ":  " & Me.Text
                .Show()
            End With

            Me.Cursor = Cursors.Default

            '*****************************
            '* Buidar la Temporal Diari
            '*****************************

            'Buidem o obrim la temporal
            LaTemporal.Diari_BuidariObrir()

            'Tanquem la temporal
            LaTemporal.TancarConnexió()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim FraseError As String = ex.Message
            MsgBox(FraseError)
        Finally
            ' Only the company connection is disposed here; the temporary database is closed
            ' through LaTemporal in the main path.
            If ConnexioTemporal IsNot Nothing Then ConnexioTemporal.Dispose()
        End Try

    End Sub

End Class
