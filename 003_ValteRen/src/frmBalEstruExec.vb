' Lets the user pick a saved balance-sheet structure and print it as a Crystal report, either for
' the open company alone or side by side with a second company database. On the first Shown event
' zCarregarDgv fills the grid with the structure headers through the read-only connection kept in
' mConn. btnLlistar_Click then makes two passes over the chosen structure's detail lines. The
' first expands wildcard account codes into rows of a temporary database held by LaTemporal. The
' second fills amounts, manual entries and cascading totals, and the report is then bound to that
' temporary file. The comparison company is loaded into LaComparada, either by FTP download or by
' the file dialog in xExplorar.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Public Class frmBalEstruExec
    ''' <summary>
    ''' Header id that a caller can set before showing the form; the first Shown event passes it to
    ''' zCarregarDgv so that row becomes current, and 0 leaves the grid's default selection.
    ''' </summary>
    Public mEstrCapId As Integer = 0

    ''' <summary>
    ''' Read-only connection to the current company, opened in zCarregarDgv and reused by
    ''' btnLlistar_Click for the detail and account queries; it is closed when the form closes.
    ''' </summary>
    Dim mConn As OleDbConnection
    ''' <summary>
    ''' Connection to the comparison company, opened by each comparative listing and closed at its
    ''' end or in its error handler.
    ''' </summary>
    Dim mConnB As OleDbConnection
    Dim mCapAdapt As OleDbDataAdapter
    Dim mCapTable As DataTable

    ''' <summary>
    ''' Set in Load and cleared after the first Shown event, so later Shown events do not reload the
    ''' grid or open mConn again.
    ''' </summary>
    Dim mPrimeraActivació As Boolean
    Dim mCapSel As String
    Dim mTancar As Boolean


    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            'Desar la configuració del formulari-------------------------------------
            pbfrmMenúGeneral.mnuLlistatsBalançosEstructurats.Checked = False
            ' Geometry is stored under the form's name, the same key the FormSetting* calls read
            ' in Load, so the next opening restores this size and place.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            'Allibrar els objectes---------------------------------------------------
            mCapTable.Dispose()
            mCapAdapt.Dispose()
            ' mConn is only closed and disposed when it is not already closed.
            If Not mConn.State = ConnectionState.Closed Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        mPrimeraActivació = True
        Dim xCtl As Object
        Dim xSubCtl As Object

        Try
            'Dimensions del formulari i ubicació-------------------------------------
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)


            'Traduir els controls del formulari----------------------------------
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
                For Each xCtl In Me.Controls
                    If xCtl.tag <> "" Then
                        xCtl.text = Trad(xCtl.tag, xCtl.text)
                    End If
                    If LCase(Strings.Left(xCtl.name, 8)) = "groupbox" Then
                        For Each xSubCtl In xCtl.Controls
                            If xSubCtl.tag <> "" Then
                                xSubCtl.text = Trad(xSubCtl.tag, xSubCtl.text)
                            End If
                        Next
                    End If
                Next
            End If

            'Dades inicials-------------------------------------------------------
            For ff As Integer = 1 To 14
                Me.ListPeríodes.Items.Add(ff - 1 & " - " & UCase(LaActual.Periodes(ff - 1)))
                Me.comboMesos.Items.Add(ff - 1 & " - " & UCase(LaActual.Periodes(ff - 1)))
            Next
            ' The starting selection is the period that LaActual.MesToPer maps from today's month.
            ListPeríodes.SelectedIndex = LaActual.MesToPer(CByte(Today.Month))
            comboMesos.SelectedIndex = LaActual.MesToPer(CByte(Today.Month))

            ' The print date comes from the global value and is written back to it when a listing
            ' is produced.
            DateTimePicker1.Value = pbDataImpressió

            lblActualNom.Text = LaActual.Nom
            lblActual.Text = LaActual.Camí
            lblComparadaNom.Text = ""

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Only the first Shown event loads the grid; the flag is cleared after the load is
        ' attempted.
        If Not mPrimeraActivació Then Exit Sub
        zCarregarDgv(mEstrCapId)
        mPrimeraActivació = False

        ' The warning appears when the header table has no rows, which leaves the list button
        ' without a structure to use.
        If mCapTable.Rows.Count = 0 Then MsgBox(Trad("No hi ha cap estructura de balanç configurada{ES}No existe ninguna estructura de balance configurada"))
    End Sub


    Private Sub btnLlistar_Click(sender As Object, e As System.EventArgs) Handles btnLlistar.Click
        Dim xSel As String
        Dim xAdapt As OleDbDataAdapter
        Dim xTable As DataTable

        Dim xRowEnt As DataRow
        Dim xRowB As DataRow

        Dim xSqlComptesB As String
        Dim xAdaptComptesB As OleDbDataAdapter
        Dim xTableComptesB As DataTable

        Dim xRowBB As DataRow

        Dim xSqlB As String
        Dim xAdaptB As OleDbDataAdapter
        Dim xTableB As DataTable

        Dim xPunt As Integer
        Dim xEnt As String

        ' Running totals for column A, with a matching B set for the comparison column. Each
        ' account or manual amount is added to all six. A total line TTn writes one of them and
        ' zeroes it along with every finer level. Example: accounts 100 and 50 bring all six to
        ' 150, and TT5 writes 150 from xImpH_ActTT4 and zeroes it. Account 30 then brings that one
        ' to 30 and the others to 180. TT4 writes xImpD_ActTT3 = 180 and zeroes the TT3 and TT4
        ' sums.
        Dim xImpD_Act As Double
        Dim xImpD_ActB As Double
        Dim xImpD_ActTT0 As Double
        Dim xImpD_ActBTT0 As Double
        Dim xImpH_ActTT1 As Double
        Dim xImpH_ActBTT1 As Double
        Dim xImpD_ActTT2 As Double
        Dim xImpD_ActBTT2 As Double
        Dim xImpD_ActTT3 As Double
        Dim xImpD_ActBTT3 As Double
        Dim xImpH_ActTT4 As Double
        Dim xImpH_ActBTT4 As Double
        Dim xImp As Double

        Dim xDeureF As Object

        Dim zImpD_Act() As Double
        Dim zImpH_Act() As Double

        Dim xMes As Integer
        Dim xMsg As String
        Dim xMesB As Integer
        Dim xCapTítol As String
        Dim xMsgHav01 As String
        Dim xInactius As Boolean

        Dim cc As DataColumn()

        Dim xCodiParcial As String

        Dim xVisor As frmCrViewer
        Dim xTableLogOnInfos As CrystalDecisions.Shared.TableLogOnInfos
        Dim xTableLogOnInfo As CrystalDecisions.Shared.TableLogOnInfo
        Dim xConnectionInfo As CrystalDecisions.Shared.ConnectionInfo
        Dim xTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim xTable01 As CrystalDecisions.CrystalReports.Engine.Table


        Try
            ' Without a current grid row there is no structure id to query, so the method stops
            ' after the message.
            If IsNothing(dgv.CurrentRow) Then
                MsgBox(Trad("Seleccioneu una estructura{ESP}Seleccione una estructura"), MsgBoxStyle.OkCancel)
                Exit Sub
            End If
            ' A ticked comparison box with an empty path is unticked here, so everything below
            ' runs in single-company mode.
            If chkComparatiu.Checked And Trim(txtComparada.Text) = "" Then chkComparatiu.Checked = False

            xEnt = ""

            xImpD_Act = 0
            xImpD_ActB = 0
            xImpD_ActTT0 = 0
            xImpD_ActBTT0 = 0
            xImpH_ActTT1 = 0
            xImpH_ActBTT1 = 0
            xImpD_ActTT2 = 0
            xImpD_ActBTT2 = 0
            xImpD_ActTT3 = 0
            xImpD_ActBTT3 = 0
            xImpH_ActTT4 = 0
            xImpH_ActBTT4 = 0
            xImp = 0

            ' Indexes 0 to 14 cover the period numbers 0 to 13 taken from the two lists.
            ReDim zImpD_Act(14)
            ReDim zImpH_Act(14)

            xMsg = ""
            xCapTítol = ""
            xMsgHav01 = ""

            ' xMes is the period for company A and xMesB the period for company B; they can differ
            ' only when comparing.
            xMes = ListPeríodes.SelectedIndex
            xMesB = comboMesos.SelectedIndex
            xInactius = False

            'Aquest SELECT vol dir que: tothes les row de la taula EstruBalDet --'
            'ON el nombre de la columna EstrDetBalanç sigui el mateix que el de la columna EstrCapId de la taula EstruBalCap --'

            xSel = "Select * from EstruBalDet Where EstrDetBalanç=? Order by EstrDetLínia"
            ' The parameter is the selected header's EstrCapId, and the ordering by EstrDetLínia
            ' fixes the print order and the order in which totals accumulate.
            xAdapt = New OleDbDataAdapter(xSel, mConn)
            xAdapt.SelectCommand.Parameters.AddWithValue("@EstrDetBalanç", dgv.CurrentRow.Cells("EstrCapId").Value)
            xTable = New DataTable
            xAdapt.Fill(xTable)

            ' The temporary database must be created and its detail table prepared; if either call
            ' reports failure, the listing stops here without showing a message.
            If LaTemporal.CreaDbTemporal = False Then Exit Sub

            If Not LaTemporal.EstruBalDet_BuidariObrir() Then Exit Sub

            'Taula de Comptes------------------------------------------------------
            xSqlComptesB = "Select * From Comptes Order by ComCodi"

            xAdaptComptesB = New OleDbDataAdapter(xSqlComptesB, mConn)
            xTableComptesB = New DataTable
            xAdaptComptesB.Fill(xTableComptesB)
            ' A primary key on ComCodi lets the second pass find an account by its code with
            ' Rows.Find.
            ReDim cc(0)
            cc(0) = xTableComptesB.Columns("ComCodi")
            xTableComptesB.PrimaryKey = cc


            'Taula de Comptes Comparada------------------------------------------------------
            xTableB = New DataTable
            xAdaptB = New OleDbDataAdapter

            ' The comparison account table is read through LaComparada's connection string and
            ' keyed on ComCodi in the same way.
            If chkComparatiu.Checked Then
                mConnB = New OleDbConnection(LaComparada.CadenaConnexió)
                mConnB.Open()

                xSqlB = "Select * From Comptes Order by ComCodi"

                xAdaptB = New OleDbDataAdapter(xSqlB, mConnB)
                xAdaptB.Fill(xTableB)
                Dim ccB(0) As DataColumn
                ccB(0) = xTableB.Columns("ComCodi")
                xTableB.PrimaryKey = ccB
            End If


            xCodiParcial = ""
            For Each xRowEnt In xTable.Rows
                Try

                    xMsgHav01 = "[" & xRowEnt("EstrDetTipus") & "],[" & xRowEnt("EstrDetCompte") & "],[" & xRowEnt("EstrDetDescripció") & "],[" & xRowEnt("EstrDetFormat") & "]"

                    ' Account-type lines are resolved to one or more real accounts. Text and total
                    ' lines are copied as they are, and manual entry lines keep their detail id
                    ' and stored amount.
                    Select Case xRowEnt("EstrDetTipus") & ""
                        Case "COM", "ACT", "ANU", "OBE", "MES"                          'Si és un COMpte, una ACTiu, un compte ANUal, un compte de balanç inicial (OBErtura) o un compte MèS, hi posem les dades
                            ' xPunt is the position of the first "*". For a pattern "43*0", xPunt
                            ' is 3 and the prefix is "43". Accounts are scanned in ComCodi order,
                            ' and those starting with "43" must also pass zCodiBo. The scan stops
                            ' at the first code whose prefix sorts after "43".
                            xPunt = InStr(xRowEnt("EstrDetCompte") & "", "*")
                            If xPunt > 0 Then                                           'Hi ha '*', no és un codi complet
                                xCodiParcial = Strings.Left(xRowEnt("EstrDetCompte"), xPunt - 1)
                                For Each xRowB In xTableComptesB.Rows
                                    If Strings.Left(xRowB("ComCodi"), xPunt - 1) = xCodiParcial Then  'Codis parcials d'igual longitud
                                        If zCodiBo(xRowB("ComCodi"), xRowEnt("EstrDetCompte") & "") Then
                                            ' Each expanded account is added with its own code and
                                            ' description and a zero amount; amounts are filled in
                                            ' the second pass.
                                            LaTemporal.EstruBalDet_AddRecord(0, 0, xRowEnt("EstrDetTipus") & "", xRowB("ComCodi") & "", xRowB("ComDescripció") & "", 0, xRowEnt("EstrDetFormat") & "", 0, "")
                                        End If

                                    ElseIf Strings.Left(xRowB("ComCodi"), xPunt - 1) > xCodiParcial Then
                                        Exit For
                                    End If
                                Next

                                ' The comparison company's matching accounts are also walked, but
                                ' only codes missing from company A are added. Their description
                                ' goes into the last argument, and the main description is left
                                ' empty, so the listing holds the union of both companies'
                                ' accounts.
                                If xPunt > 0 And chkComparatiu.Checked Then
                                    For Each xRowBB In xTableB.Rows
                                        If Strings.Left(xRowBB("ComCodi"), xPunt - 1) = xCodiParcial Then  'Codis parcials d'igual longitud
                                            If zCodiBo(xRowBB("ComCodi"), xRowEnt("EstrDetCompte") & "") Then
                                                xRowB = xTableComptesB.Rows.Find(xRowBB("ComCodi"))
                                                If IsNothing(xRowB) Then
                                                    LaTemporal.EstruBalDet_AddRecord(0, 0, xRowEnt("EstrDetTipus") & "", xRowBB("ComCodi") & "", "", 0, xRowEnt("EstrDetFormat") & "", 0, xRowBB("ComDescripció") & "")
                                                End If
                                            End If

                                        ElseIf Strings.Left(xRowBB("ComCodi"), xPunt - 1) > xCodiParcial Then
                                            Exit For
                                        End If
                                    Next
                                End If
                            Else                                                        'No hi ha '*', és un codi complet
                                ' A full code is added once with the structure's own description,
                                ' whether or not the account exists.
                                LaTemporal.EstruBalDet_AddRecord(0, 0, xRowEnt("EstrDetTipus") & "", xRowEnt("EstrDetCompte") & "", xRowEnt("EstrDetDescripció") & "", 0, xRowEnt("EstrDetFormat") & "", 0, "")
                            End If

                        Case "ENT"          'Si és una línia d'ENTrada, li posem descripció i justificació (si n'hi ha) 
                            ' Manual entry lines keep their detail id and stored EstrDetImport,
                            ' which later serves as the default in the input prompt.
                            LaTemporal.EstruBalDet_AddRecord(xRowEnt("EstrDetId"), 0, xRowEnt("EstrDetTipus") & "", "", xRowEnt("EstrDetDescripció") & "", xRowEnt("EstrDetImport"), xRowEnt("EstrDetFormat") & "", 0, "")

                        Case Else
                            LaTemporal.EstruBalDet_AddRecord(0, 0, xRowEnt("EstrDetTipus") & "", "", xRowEnt("EstrDetDescripció") & "", 0, xRowEnt("EstrDetFormat") & "", 0, "")

                    End Select
                Catch ex As Exception
                    MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            Next
            xMsgHav01 = ""

            'Quan ja hem carregat el xTable, tanquem la connexió, establim nova connextió assignada a LaTemporal--'
            'I omplim xTable amb els canvis fets a LaTemporal--'
            LaTemporal.TancarConnexió()
            LaTemporal.ObrirConnexió()
            LaTemporal.EstruBalDet_Refrescar()

            ' The loop variable is LaTemporal's own EstruBalDetRow field, so each row becomes
            ' LaTemporal's current row while it is processed.
            For Each LaTemporal.EstruBalDetRow In LaTemporal.EstruBalDetTable.Rows


                Select Case LaTemporal.EstruBalDetRow("EstrDetTipus")
                    Case "COM", "ACT", "ANU", "OBE", "MES"
                        xRowB = xTableComptesB.Rows.Find(LaTemporal.EstruBalDetRow("EstrDetCompte") & "")
                        ' An account missing from company A, such as one added only from the
                        ' comparison company, gets an empty description and zero, and it adds 0 to
                        ' the totals.
                        If IsNothing(xRowB) Then
                            LaTemporal.EstruBalDetRow("EstrDetDescripció") = ""
                            LaTemporal.EstruBalDetRow("EstrDetImport") = 0
                            xImp = 0
                        Else
                            ' The debit and credit arrays are refilled for this account and read
                            ' below by period index, with index 0 used as the opening value.
                            Load_Deure(zImpD_Act, xRowB)
                            Load_Haver(zImpH_Act, xRowB)

                            ' Example for period 3, with debit and credit of 500 and 200 at index
                            ' 3, 400 and 150 at index 2, and 100 and 0 at index 0. COM and ACT
                            ' give 300, OBE gives 100, and ANU gives 300 − 100 = 200. MES gives
                            ' 300 − 250 = 50, and in period 0 MES gives the index-0 value.
                            Select Case LaTemporal.EstruBalDetRow("EstrDetTipus")
                                Case "COM", "ACT"
                                    xImp = zImpD_Act(xMes) - zImpH_Act(xMes)
                                Case "OBE"
                                    xImp = zImpD_Act(0) - zImpH_Act(0)
                                Case "ANU"
                                    xImp = zImpD_Act(xMes) - zImpH_Act(xMes) - (zImpD_Act(0) - zImpH_Act(0))
                                Case "MES"
                                    If xMes = 0 Then
                                        xImp = zImpD_Act(0) - zImpH_Act(0)
                                    Else
                                        xImp = zImpD_Act(xMes) - zImpH_Act(xMes) - (zImpD_Act(xMes - 1) - zImpH_Act(xMes - 1))
                                    End If
                            End Select
                            ' Rounding to cents happens before the amount is stored or added, so
                            ' totals are sums of the rounded line amounts.
                            xImp = Math.Round(xImp, 2)

                            LaTemporal.EstruBalDetRow("EstrDetDescripció") = xRowB("ComDescripció")
                            LaTemporal.EstruBalDetRow("EstrDetImport") = xImp
                        End If
                        xImpD_Act += xImp
                        xImpD_ActTT0 += xImp
                        xImpH_ActTT1 += xImp
                        xImpD_ActTT2 += xImp
                        xImpD_ActTT3 += xImp
                        xImpH_ActTT4 += xImp

                        ' The same calculation is repeated on the comparison company's account,
                        ' using xMesB and writing the B columns and B accumulators.
                        If chkComparatiu.Checked Then
                            xRowBB = xTableB.Rows.Find(LaTemporal.EstruBalDetRow("EstrDetCompte") & "")
                            If IsNothing(xRowBB) Then
                                LaTemporal.EstruBalDetRow("EstrDetDescripcióB") = ""
                                LaTemporal.EstruBalDetRow("EstrDetImportB") = 0
                                xImp = 0
                            Else
                                ' The arrays are shared with company A and overwritten here, which
                                ' is why A's amount has already been stored above.
                                Load_Deure(zImpD_Act, xRowBB)
                                Load_Haver(zImpH_Act, xRowBB)

                                Select Case LaTemporal.EstruBalDetRow("EstrDetTipus")
                                    Case "COM", "ACT"
                                        xImp = zImpD_Act(xMesB) - zImpH_Act(xMesB)
                                    Case "OBE"
                                        xImp = zImpD_Act(0) - zImpH_Act(0)
                                    Case "ANU"
                                        xImp = zImpD_Act(xMesB) - zImpH_Act(xMesB) - (zImpD_Act(0) - zImpH_Act(0))
                                    Case "MES"
                                        If xMesB = 0 Then
                                            xImp = zImpD_Act(0) - zImpH_Act(0)
                                        Else
                                            xImp = zImpD_Act(xMesB) - zImpH_Act(xMesB) - (zImpD_Act(xMesB - 1) - zImpH_Act(xMesB - 1))
                                        End If
                                End Select
                                xImp = Math.Round(xImp, 2)

                                LaTemporal.EstruBalDetRow("EstrDetDescripcióB") = xRowBB("ComDescripció")
                                LaTemporal.EstruBalDetRow("EstrDetImportB") = xImp
                            End If
                            xImpD_ActB += xImp
                            xImpD_ActBTT0 += xImp
                            xImpH_ActBTT1 += xImp
                            xImpD_ActBTT2 += xImp
                            xImpD_ActBTT3 += xImp
                            xImpH_ActBTT4 += xImp
                        End If

                    Case "ENT"
                        ' The prompt repeats until the user confirms the value with Yes. The typed
                        ' text goes through PuntToComa and is rounded to 2 decimals when
                        ' LaActual.Euros is set, otherwise to units. Text that CDbl cannot convert
                        ' raises an error that the outer handler catches, ending the listing.
                        Do
                            xDeureF = InputBox(LaActual.Nom & " (" & LaActual.ExerciciText & ")" & fCR(1) & LaTemporal.EstruBalDetRow("EstrDetDescripció") & ":", Trad(3400.402, "Entrada Manual d'Imports"), LaTemporal.EstruBalDetRow("EstrDetImport"))
                            xDeureF = PuntToComa("" & xDeureF, True)

                            xImp = Math.Round(CDbl("" & xDeureF), IIf(LaActual.Euros, 2, 0))

                            If MsgBox(LaActual.Nom & " (" & LaActual.ExerciciText & ")" & fCR(1) & LaTemporal.EstruBalDetRow("EstrDetDescripció") & ":" & fCR(1) & xImp & fCR(2) & Trad(39, "Correcte ?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Exit Do
                        Loop

                        LaTemporal.EstruBalDetRow("EstrDetImport") = xImp

                        xImpD_Act += xImp
                        xImpD_ActTT0 += xImp
                        xImpH_ActTT1 += xImp
                        xImpD_ActTT2 += xImp
                        xImpD_ActTT3 += xImp
                        xImpH_ActTT4 += xImp

                        If chkComparatiu.Checked Then
                            Do
                                ' The comparison prompt also offers company A's stored amount as
                                ' its default, and it rounds according to LaComparada.Euros.
                                xDeureF = InputBox(LaComparada.Nom & " (" & LaComparada.ExerciciText & ")" & fCR(1) & LaTemporal.EstruBalDetRow("EstrDetDescripció") & ":", Trad(3400.402, "Entrada Manual d'Imports"), LaTemporal.EstruBalDetRow("EstrDetImport"))
                                xDeureF = PuntToComa("" & xDeureF, True)

                                xImp = Math.Round(CDbl("" & xDeureF), IIf(LaComparada.Euros, 2, 0))

                                If MsgBox(LaComparada.Nom & " (" & LaComparada.ExerciciText & ")" & fCR(1) & LaTemporal.EstruBalDetRow("EstrDetDescripció") & ":" & fCR(1) & xImp & fCR(2) & Trad(39, "Correcte ?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Exit Do
                            Loop


                            LaTemporal.EstruBalDetRow("EstrDetImportB") = xImp

                            xImpD_ActB += xImp
                            xImpD_ActBTT0 += xImp
                            xImpH_ActBTT1 += xImp
                            xImpD_ActBTT2 += xImp
                            xImpD_ActBTT3 += xImp
                            xImpH_ActBTT4 += xImp
                        End If

                    ' Total lines range from the finest, TT5, to the coarsest, TT0. Each one
                    ' writes its level's sum to both columns and zeroes that level and every finer
                    ' one, while coarser sums keep running. B sums stay at 0 when there is no
                    ' comparison.
                    Case "TT5"
                        LaTemporal.EstruBalDetRow("EstrDetImport") = xImpH_ActTT4
                        xImpH_ActTT4 = 0

                        LaTemporal.EstruBalDetRow("EstrDetImportB") = xImpH_ActBTT4
                        xImpH_ActBTT4 = 0

                    Case "TT4"
                        LaTemporal.EstruBalDetRow("EstrDetImport") = xImpD_ActTT3
                        xImpH_ActTT4 = 0
                        xImpD_ActTT3 = 0

                        LaTemporal.EstruBalDetRow("EstrDetImportB") = xImpD_ActBTT3
                        xImpH_ActBTT4 = 0
                        xImpD_ActBTT3 = 0

                    Case "TT3"
                        LaTemporal.EstruBalDetRow("EstrDetImport") = xImpD_ActTT2
                        xImpH_ActTT4 = 0
                        xImpD_ActTT3 = 0
                        xImpD_ActTT2 = 0

                        LaTemporal.EstruBalDetRow("EstrDetImportB") = xImpD_ActBTT2
                        xImpH_ActBTT4 = 0
                        xImpD_ActBTT3 = 0
                        xImpD_ActBTT2 = 0

                    Case "TT2"
                        LaTemporal.EstruBalDetRow("EstrDetImport") = xImpH_ActTT1
                        xImpH_ActTT4 = 0
                        xImpD_ActTT3 = 0
                        xImpD_ActTT2 = 0
                        xImpH_ActTT1 = 0

                        LaTemporal.EstruBalDetRow("EstrDetImportB") = xImpH_ActBTT1
                        xImpH_ActBTT4 = 0
                        xImpD_ActBTT3 = 0
                        xImpD_ActBTT2 = 0
                        xImpH_ActBTT1 = 0

                    Case "TT1"
                        LaTemporal.EstruBalDetRow("EstrDetImport") = xImpD_ActTT0
                        xImpH_ActTT4 = 0
                        xImpD_ActTT3 = 0
                        xImpD_ActTT2 = 0
                        xImpH_ActTT1 = 0
                        xImpD_ActTT0 = 0

                        LaTemporal.EstruBalDetRow("EstrDetImportB") = xImpD_ActBTT0
                        xImpH_ActBTT4 = 0
                        xImpD_ActBTT3 = 0
                        xImpD_ActBTT2 = 0
                        xImpH_ActBTT1 = 0
                        xImpD_ActBTT0 = 0

                    Case "TT0"
                        LaTemporal.EstruBalDetRow("EstrDetImport") = xImpD_Act
                        xImpH_ActTT4 = 0
                        xImpD_ActTT3 = 0
                        xImpD_ActTT2 = 0
                        xImpH_ActTT1 = 0
                        xImpD_ActTT0 = 0
                        xImpD_Act = 0

                        LaTemporal.EstruBalDetRow("EstrDetImportB") = xImpD_ActB
                        xImpH_ActBTT4 = 0
                        xImpD_ActBTT3 = 0
                        xImpD_ActBTT2 = 0
                        xImpH_ActBTT1 = 0
                        xImpD_ActBTT0 = 0
                        xImpD_ActB = 0

                End Select


                ' Each row is saved to the temporary database and accepted before moving on, so
                ' amounts already entered are on disk before the next prompt.
                LaTemporal.EstruBalDetAdapter.Update(LaTemporal.EstruBalDetTable)
                LaTemporal.EstruBalDetTable.AcceptChanges()

            Next


            xTableComptesB.Dispose()
            xAdaptComptesB.Dispose()


            ' The comparison table, adapter and connection exist only in comparative mode, so they
            ' are released only then.
            If chkComparatiu.Checked Then
                xTableB.Dispose()
                xAdaptB.Dispose()
                mConnB.Close()
            End If

            ' The temporary connection is closed before the report opens the same database file.
            LaTemporal.TancarConnexió()

            'Desar la data d'impressió en les variables globals
            pbDataImpressió = DateTimePicker1.Value


            'CR-------------------------------------------------------------------
            xVisor = New frmCrViewer
            xTableLogOnInfos = New CrystalDecisions.Shared.TableLogOnInfos
            xTableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo
            xConnectionInfo = New CrystalDecisions.Shared.ConnectionInfo

            If chkComparatiu.Checked Then
                ' The report layout is chosen by mode and loaded from the application's startup
                ' folder.
                xVisor.mCryRpt.Load(Application.StartupPath & "\BalEstructuComp.rpt")
            Else
                xVisor.mCryRpt.Load(Application.StartupPath & "\BalEstructu.rpt")
            End If

            'New Location for Crystal Reports Access DB
            With xConnectionInfo
                .DatabaseName = LaTemporal.Camí
            End With
            xTables = xVisor.mCryRpt.Database.Tables
            For Each xTable01 In xTables
                With xTable01
                    xTableLogOnInfo = .LogOnInfo
                    xTableLogOnInfo.ConnectionInfo = xConnectionInfo
                    .ApplyLogOnInfo(xTableLogOnInfo)
                End With
            Next xTable01


            'Titular
            If chkComparatiu.Checked = False Or xMes = xMesB Then
                xCapTítol = dgv.CurrentRow.Cells("EstrCapDescripció").Value & " - " & LaActual.Periodes(xMes)
            Else
                xCapTítol = dgv.CurrentRow.Cells("EstrCapDescripció").Value
            End If

            'pes de paràmetres a l'informe-------------------------------------------
            PasParamCR(xVisor.mCryRpt, "pColorSigne", chkColorSigne.Checked)
            PasParamCR(xVisor.mCryRpt, "pTítol", xCapTítol)
            PasParamCR(xVisor.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(xVisor.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(xVisor.mCryRpt, "pInactius", chkInactius.Checked)
            If chkComparatiu.Checked Then
                PasParamCR(xVisor.mCryRpt, "pNomEmpresa", "A - " & LaActual.Nom & " (" & LaActual.ExerciciText & " " & LaActual.Periodes(xMes) & ")")
                PasParamCR(xVisor.mCryRpt, "pNomEmpresaB", "B - " & LaComparada.Nom & " (" & LaComparada.ExerciciText & " " & LaComparada.Periodes(xMesB) & ")")
            Else
                PasParamCR(xVisor.mCryRpt, "pNomEmpresa", LaActual.Nom)
            End If

            'Vincular el Report al CrystalReportViewer--------------------------------------------------
            With xVisor.CrystalReportViewer1
                .ToolPanelView = ToolPanelViewType.None
                .ReportSource = xVisor.mCryRpt
                .Refresh()
            End With

            'Mostrar l'informe---------------------------------------------------
            With xVisor
                .Text = .Text & ":  " & Me.Text
            End With
            xVisor.Show()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            ' On failure, the comparison connection and the temporary connection are closed if
            ' they are still open.
            If Not IsNothing(mConnB) AndAlso mConnB.State <> ConnectionState.Closed Then mConnB.Close()
            If Not IsNothing(LaTemporal.Connexió) Then LaTemporal.TancarConnexió()
        End Try
    End Sub



    'Retorna si un CodCom (amb *) concorda amb un codi (amb +)
    '-------------------------------------------------------------------------
    Private Function zCodiBo(xCodi As Object, ByVal xPic As Object) As Boolean
        ' Lengths must be equal, and each position must either hold "*" in the pattern or the same
        ' character in the code. Example: "43*0" matches "4310", fails on "4321" at position 4,
        ' and fails on "430" by length. Setting xC to x ends the loop after the first mismatch.
        ' Any error returns False after the message.
        Dim x As Byte

        zCodiBo = False
        Try
            ' x is a Byte, so a code longer than 255 characters raises an error, which is caught
            ' and returns False.
            x = Len(xCodi)
            If Not (Len(xPic) = x) Then
                zCodiBo = False
            Else
                zCodiBo = True
                For xC As Byte = 1 To x
                    If Not Mid(xPic, xC, 1) = "*" And Not Mid(xPic, xC, 1) = Mid(xCodi, xC, 1) Then
                        zCodiBo = False
                        xC = x
                    End If
                Next xC
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function


    Private Sub chkComparatiu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkComparatiu.CheckedChanged
        Try
            ' The comparison group follows the checkbox. Ticking it with no path starts an FTP
            ' download when btnFTP is visible and otherwise opens the file dialog; unticking keeps
            ' the existing path.
            groupboxComparatiu.Enabled = chkComparatiu.Checked
            If chkComparatiu.Checked = True AndAlso txtComparada.Text = "" Then
                If btnFTP.Visible Then

                    ' The path is filled only when the download reports success, and the
                    ' downloaded file keeps a fixed name in the startup folder.
                    If DescarregarAuxiliarFTP(LaComparada, IO.Path.Combine(Application.StartupPath, "FtpComparada.mdb")) Then txtComparada.Text = IO.Path.Combine(Application.StartupPath, "FtpComparada.mdb")
                Else
                    xExplorar()
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnExplorar_Click(sender As System.Object, e As EventArgs) Handles btnExplorar.Click
        xExplorar()
    End Sub

    Private Sub xExplorar()
        Dim xNomFitxer As String

        Try
            ' The dialog starts in the current company's folder with the previous path
            ' preselected.
            With OpenFileDialog1
                .FileName = txtComparada.Text
                .DefaultExt = "mdb"
                .InitialDirectory = LaActual.CarpetaUbicació
                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1
                If .ShowDialog() = DialogResult.OK Then
                    ' LaComparada is emptied as soon as a file is chosen, before Carregar runs.
                    ' txtComparada shows the path only when loading succeeds, and cancelling the
                    ' dialog changes nothing.
                    LaComparada.Buidar()

                    xNomFitxer = .FileName

                    If LaComparada.Carregar(xNomFitxer, False, False, True, "") Then
                        txtComparada.Text = LaComparada.Camí
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ListPeríodes_SelectedIndexChanged(sender As System.Object, e As EventArgs) Handles ListPeríodes.SelectedIndexChanged
        ' The period list drives the comparison combo. Changing the combo does not change the
        ' list, which lets the two periods differ.
        comboMesos.SelectedIndex = ListPeríodes.SelectedIndex
    End Sub

    Private Sub btnFTP_Click(sender As System.Object, e As EventArgs) Handles btnFTP.Click
        If DescarregarAuxiliarFTP(LaComparada, IO.Path.Combine(Application.StartupPath, "FtpComparada.mdb")) Then txtComparada.Text = IO.Path.Combine(Application.StartupPath, "FtpComparada.mdb")
    End Sub


    ''' <summary>
    ''' Each call opens a new mConn on the read-only connection string and refills the header table
    ''' bound to the grid. The grid is read-only, without headers, and shows only the id and
    ''' description columns set up below.
    ''' </summary>
    Public Sub zCarregarDgv(Optional ByVal xId As Integer = 0)
        Try
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()

            mCapSel = "Select * From EstruBalCap Order by EstrCapId"
            mCapAdapt = New OleDbDataAdapter(mCapSel, mConn)
            mCapTable = New DataTable
            mCapAdapt.Fill(mCapTable)

            With dgv
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .DataSource = mCapTable
                .RowHeadersWidth = 25
                .ColumnHeadersVisible = False
            End With

            With dgv.Columns("EstrCapId")
                .Width = 30
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With dgv.Columns("EstrCapDescripció")
                .Width = 200
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            ' A non-zero xId selects the row with that EstrCapId. If no row matches, or xId is 0,
            ' the grid's default current row stays.
            If xId Then
                For Each xRow As DataGridViewRow In dgv.Rows
                    If xRow.Cells("EstrCapId").Value = xId Then
                        dgv.CurrentCell = xRow.Cells("EstrCapId")
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
