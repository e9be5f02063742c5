' Builds a listing of ledger lines for an account range and a span of periods and writes them to a
' temporary table. It then optionally renumbers them by account or by NIF and opens a Crystal
' Reports viewer on that temporary database. Load restores the window geometry, translates
' captions, fills the period combos and opens a read-only connection that stays open until the
' form closes. The list button loads three data sets into memory: entry lines joined with their
' headers, VAT register rows and all detail lines. For each qualifying line it asks two helpers
' for a NIF and name, which hand results back through the mNif, mNom and mIvaNum fields.
Option Explicit On

Public Class frmRelacDespeses

    ''' <summary>
    ''' Lookup results shared by the two helper methods and read when each output row is written;
    ''' both helpers clear all three first, so values from the previous entry never carry over.
    ''' </summary>
    Private mNif As String = ""
    Private mNom As String = ""
    Private mIvaNum As Long = 0
    ''' <summary>
    ''' Adapters and tables are recreated on every listing run; the helpers search the tables in
    ''' memory instead of querying per row.
    ''' </summary>
    Private mIvaAdapt As OleDb.OleDbDataAdapter
    Private mAssDetAdapt As OleDb.OleDbDataAdapter
    Private mIvaTable As DataTable
    Private mAssDetTable As DataTable
    ''' <summary>
    ''' Scratch result of DataTable.Select, overwritten by each helper call.
    ''' </summary>
    Private mFoundRows() As DataRow
    Private mCmd As OleDb.OleDbCommand
    ''' <summary>
    ''' Opened in Me_Load and closed in Me_FormClosing; every query on this form, including
    ''' PrimerComptaDes.Carregar, runs on it.
    ''' </summary>
    Private mConnexió As OleDb.OleDbConnection

    ''' <summary>
    ''' Unchecks the menu entry that opened the form, saves its position and size, and releases the
    ''' read-only connection.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        pbfrmMenúGeneral.mnuLlistatsRelacDespeses.Checked = False
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        mConnexió.Close()
        mConnexió.Dispose()
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Top = FormSettingTop(Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            Me.Left = FormSettingLeft(Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Me.Width = FormSettingWidth(Name, Me.Size.Width, Me.MinimumSize.Width, pbfrmlogo.Width)
            Me.Height = FormSettingHeight(Name, Me.Size.Height, Me.MinimumSize.Height, pbfrmlogo.Height - Me.Top)
            ' Captions are translated using the Tag as key; only direct children and one level
            ' inside controls whose names start with "grp" are visited.
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each Ctrl In Me.Controls
                If Ctrl.tag <> "" Then Ctrl.text = Trad(Ctrl.tag, Ctrl.text, False)
                If LCase(Strings.Left(Ctrl.name, 3)) = "grp" Then
                    For Each Ctrl1 In Ctrl.Controls
                        If Ctrl1.tag <> "" Then Ctrl1.text = Trad(Ctrl1.tag, Ctrl1.text, False)
                    Next
                End If
            Next
            ToolStripProcésEnCurs.Text = ""
            ToolStripBarraProgrés.Text = ""
            optOrdData.Checked = True

            comboPerA.Items.Clear()
            comboPerZ.Items.Clear()
            ' Each item is "n - NAME" for periods 0 to 13; the number prefix is parsed back with
            ' Val in btnLlistar_Click and stripped with Mid for the report title.
            For Per = 0 To 13
                comboPerA.Items.Add(Per & " - " & UCase(LaActual.Periodes(Per)))
                comboPerZ.Items.Add(Per & " - " & UCase(LaActual.Periodes(Per)))
            Next Per
            ' Default range is periods 1 to 12, which leaves out period 0 and period 13.
            comboPerA.SelectedIndex = 1
            comboPerZ.SelectedIndex = 12
            ' A change in this option's state runs optIngressos_CheckedChanged, which fills the
            ' account range boxes.
            optIngressos.Checked = True

            mConnexió = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConnexió.Open()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Try
            Dim PrimerComptaCodi As String
            Dim IdKeyDataCol(0) As DataColumn
            Dim mNum As Long = 0
            Dim mNQueda As Long = 0
            Dim qTextBar As Integer
            Dim mCompte3Dig As String = ""

            Dim PrimerComptaDes As New clsGwCompte

            Me.Cursor = Cursors.WaitCursor

            ' Both temporary-database steps must succeed before any query runs; on failure the
            ' cursor is restored and nothing is listed.
            If Not LaTemporal.CreaDbTemporal Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not LaTemporal.RelacDespeses_BuidariObrir Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '==============================================
            '  Print Temporal Table d'Assentaments
            '==============================================

            PrimerComptaCodi = "SELECT AssentDet.*, AssentCap.*, Comptes.ComDescripció" _
                & " FROM (AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap)" _
                & " LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi" _
                & " Where AsdCompte >= ?" _
                & " And AsdCompte <= ?" _
                & " Order by AscData, AscNúmero, AsdLínia"
            ' OleDb binds parameters by position, not by name, so the two AddWithValue calls must
            ' stay in the same order as the two ? placeholders (lower bound, then upper bound).
            Dim mAdapt As New OleDb.OleDbDataAdapter(PrimerComptaCodi, mConnexió)
            mAdapt.SelectCommand.Parameters.AddWithValue("@CompteA", txtCodiA.Text)
            mAdapt.SelectCommand.Parameters.AddWithValue("@CompteZ", txtCodiZ.Text)
            Dim mTable As New DataTable
            mAdapt.Fill(mTable)

            '==============================================
            '  Print Temporal Table d'Assentaments
            '==============================================

            If optDespeses.Checked Then
                ' Only one of the two VAT register tables is read, depending on the option;
                ' zCercarNimNomIva reads the matching column prefix (IvS or IvR).
                PrimerComptaCodi = "SELECT AssentDet.AsdIdCap, IvaSup.IvSNif, IvaSup.IvSNom, IvaSup.IvSNúmero" _
                    & " FROM AssentDet INNER JOIN IvaSup ON AssentDet.AsdIdDet = IvaSup.IvSAsdIdDet"
            Else
                PrimerComptaCodi = "SELECT AssentDet.AsdIdCap, IvaRep.IvRNif, IvaRep.IvRNom, IvaRep.IvRNúmero" _
                    & " FROM AssentDet INNER JOIN IvaRep ON AssentDet.AsdIdDet = IvaRep.IvRAsdIdDet"
            End If
            mIvaAdapt = New OleDb.OleDbDataAdapter(PrimerComptaCodi, mConnexió)
            mIvaTable = New DataTable
            mIvaAdapt.Fill(mIvaTable)

            '==============================================
            '  Print Temporal Table Detalls
            '==============================================

            PrimerComptaCodi = "SELECT * FROM AssentDet"
            ' Every detail line of the ledger is loaded so zCercarNimNomIvaAssent can inspect all
            ' lines of an entry, not only those inside the account range.
            mAssDetAdapt = New OleDb.OleDbDataAdapter(PrimerComptaCodi, mConnexió)
            mAssDetTable = New DataTable
            mAssDetAdapt.Fill(mAssDetTable)

            '==============================================
            '  Print Temporal Table dIva Suportat / Repercutit
            '==============================================

            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure
            ' The progress bar is ten text characters: filled blocks followed by dots.
            ToolStripBarraProgrés.Text = StrDup(10, "·")
            ToolStripBarraProgrés.Visible = True

            ' Val on the first two characters reads the period number: "1 - ..." gives Left "1 "
            ' and then 1, while "12 - ..." gives 12.
            Dim mPerA As Integer = Val(Strings.Left(comboPerA.Text, 2))
            Dim mPerZ As Integer = Val(Strings.Left(comboPerZ.Text, 2))
            For Each Row As DataRow In mTable.Rows
                ToolStripProcésEnCurs.Text = "1 - " & Row.Item("AscData") & " " & Row.Item("AsdCompte")
                mNQueda = mNQueda + 1
                ' Example: with 250 rows, at row 100 Int(10*100/250)=4, so the bar shows four
                ' blocks and six dots after the Left cut to 10.
                qTextBar = Int(10 * mNQueda / mTable.Rows.Count)
                ToolStripBarraProgrés.Text = Strings.Left(StrDup(qTextBar, "█") & StrDup(10, "·"), 10)
                StatusStrip1.Refresh()
                ' Entries of type "O" are kept only when the range starts at period 0, and types
                ' "R" and "T" only when it ends at period 13; with the default 1 to 12 all three
                ' are skipped. Appending "" turns a null type into an empty string.
                If mPerA = 0 Or Row.Item("AscTipus") & "" <> "O" Then
                    If mPerZ = 13 Or (Row.Item("AscTipus") & "" <> "R" And Row.Item("AscTipus") & "" <> "T") Then
                        ' The entry date's month is mapped to a period by MesToPer, and that
                        ' period must fall between the chosen bounds.
                        If LaActual.MesToPer(Month(Row.Item("AscData"))) >= mPerA And LaActual.MesToPer(Month(Row.Item("ascData"))) <= mPerZ Then
                            ' mNum counts written rows only and is used as both the row Id and its
                            ' initial sequence number.
                            mNum = mNum + 1
                            LaTemporal.RelacDespesesRow = LaTemporal.RelacDespesesTable.NewRow

                            '----------------------- Recuperar NIF/NOM de Proveïdor/Client -----------------------

                            'Mirem NIF/NOM Iva

                            zCercarNimNomIva(Row.Item("AscIdCap"))

                            'Mirem NIF/NOM Assent (30 o 40)

                            If mNif = "" Or mNom = "" Then
                                ' Fallback runs when either the NIF or the name is empty. It
                                ' clears all three fields first, so an IVA number found in the VAT
                                ' register is replaced by 0.
                                zCercarNimNomIvaAssent(Row.Item("AscIdCap"))
                            End If

                            '------------- Fi Recuperar NIF/NOM de Proveïdor/Client -------------

                            With LaTemporal.RelacDespesesRow
                                ' Amounts are stored with sign: a "6" account on the H side or a
                                ' "7" account on the D side is negated. For example, a 600... line
                                ' on H for 100 is written as -100.
                                Dim xImport As Double = NullToZero(Row.Item("AsdImport"))
                                If Strings.Left(Row.Item("AsdCompte") & "", 1) = "6" And Row.Item("AsdDH") = "H" Then xImport = -xImport
                                If Strings.Left(Row.Item("AsdCompte") & "", 1) = "7" And Row.Item("AsdDH") = "D" Then xImport = -xImport

                                .Item("RelDesId") = mNum
                                .Item("RelDesNúmero") = mNum
                                .Item("RelDesAscNúmero") = Row.Item("AscNúmero")
                                .Item("RelDesAsdLínia") = Row.Item("AsdLínia")
                                .Item("RelDesAscData") = NullToDataBuida(Row.Item("AscData"))
                                .Item("RelDesAsdCompte") = Row.Item("AsdCompte") & ""
                                .Item("RelDesAsdDescripció") = Row.Item("AsdDescripció") & ""
                                .Item("RelDesComDescripció") = Row.Item("ComDescripció") & ""
                                .Item("RelDesFactura") = Row.Item("AsdControl") & ""
                                .Item("RelDesImport") = xImport
                                .Item("RelDesNifProveïdor") = mNif
                                .Item("RelDesNomProveïdor") = mNom
                                .Item("RelDesIvaNum") = mIvaNum

                                ' Loads the description of the 3-character parent account for
                                ' every written row; PrimerComptaDes is reused, so each Carregar
                                ' call replaces the previous values.
                                mCompte3Dig = Strings.Left(Row.Item("AsdCompte") & "", 3)
                                PrimerComptaDes.Carregar(LaActual, mCompte3Dig, mConnexió)
                                .Item("RelDesAsdCompte3Dig") = Strings.Left(.Item("RelDesAsdCompte"), 3)
                                .Item("RelDesComDescripció3Dig") = PrimerComptaDes.ComDescripció
                            End With

                            ' Each row is saved to the temporary database right away.
                            ' AcceptChanges marks it unchanged so the next Update does not insert
                            ' it again.
                            LaTemporal.RelacDespesesTable.Rows.Add(LaTemporal.RelacDespesesRow)
                            LaTemporal.RelacDespesesAdapter.Update(LaTemporal.RelacDespesesTable)
                            LaTemporal.RelacDespesesTable.AcceptChanges()

                        End If
                    End If
                End If
            Next Row

            '==============================================
            '  Reordenar Temporal Taula d'Ingressos / Despeses
            '==============================================

            If optOrdCompte.Checked Then
                ' The table is reopened sorted by account, date and entry number, and RelDesNúmero
                ' is rewritten as 1, 2, 3... in that order, so the report can follow the new
                ' sequence.
                LaTemporal.RelacDespeses_Obrir("RelDesAsdCompte,RelDesAscData,RelDesAscNúmero")
                Dim xId As Integer = 0

                For Each Ldr As DataRow In LaTemporal.RelacDespesesTable.Rows
                    xId = xId + 1
                    Ldr.Item("RelDesNúmero") = xId
                    ToolStripProcésEnCurs.Text = "Reordenant per compte - " & Ldr.Item("RelDesAscData") & " " & Ldr.Item("RelDesAsdCompte")
                    qTextBar = Int(10 * xId / LaTemporal.RelacDespesesTable.Rows.Count)
                    ToolStripBarraProgrés.Text = Strings.Left(StrDup(qTextBar, "█") & StrDup(10, "·"), 10)
                    StatusStrip1.Refresh()
                Next Ldr
                LaTemporal.RelacDespesesAdapter.Update(LaTemporal.RelacDespesesTable)
                LaTemporal.RelacDespesesTable.AcceptChanges()
            End If

            ' Renumbering follows the same pattern as above, but ordered by NIF, then date, then
            ' entry number.
            If optOrdNif.Checked Then
                If Strings.Left(txtCodiA.Text, 1) = "6" Then
                    LaTemporal.RelacDespeses_Obrir("RelDesNifProveïdor,RelDesAscData,RelDesAscNúmero")
                Else
                    LaTemporal.RelacDespeses_Obrir("RelDesNifProveïdor,RelDesAscData,RelDesAscNúmero")
                End If
                Dim xId As Integer = 0
                For Each Ldr As DataRow In LaTemporal.RelacDespesesTable.Rows
                    xId = xId + 1
                    Ldr.Item("RelDesNúmero") = xId
                    ToolStripProcésEnCurs.Text = "Reordenant per NIF - " & Ldr.Item("RelDesAscData") & " " & Ldr.Item("RelDesAsdCompte")
                    qTextBar = Int(10 * xId / LaTemporal.RelacDespesesTable.Rows.Count)
                    ToolStripBarraProgrés.Text = Strings.Left(StrDup(qTextBar, "█") & StrDup(10, "·"), 10)
                    StatusStrip1.Refresh()
                Next Ldr
                LaTemporal.RelacDespesesAdapter.Update(LaTemporal.RelacDespesesTable)
                LaTemporal.RelacDespesesTable.AcceptChanges()
            End If

            '==============================================

            LaTemporal.Connexió.Close()
            LaTemporal.Connexió.Dispose()

            ' The temporary connection has been closed above; the report reaches the temporary
            ' database through the path set in ConnectionInfo.DatabaseName.
            Dim fVis As New frmCrViewer
            Dim Tbls As New CrystalDecisions.Shared.TableLogOnInfos
            Dim Tbl As New CrystalDecisions.Shared.TableLogOnInfo
            Dim CnxnInf As New CrystalDecisions.Shared.ConnectionInfo
            Dim CrTables As CrystalDecisions.CrystalReports.Engine.Tables
            Dim CrTable As CrystalDecisions.CrystalReports.Engine.Table

            With CnxnInf
                .DatabaseName = LaTemporal.Camí
            End With

            ' The report definition is read from the application's startup folder.
            fVis.mCryRpt.Load(Application.StartupPath & "\" & "RelacDespeses.rpt")

            CrTables = fVis.mCryRpt.Database.Tables

            ' Every table in the report is pointed at the temporary database path.
            For Each CrTable In CrTables
                Tbl = CrTable.LogOnInfo
                Tbl.ConnectionInfo = CnxnInf
                CrTable.ApplyLogOnInfo(Tbl)
            Next CrTable


            ' Mid from position 5 drops the "n - " prefix. For "12 - X" it gives " X", and Trim
            ' leaves "X". A second name is appended only when the two combos differ.
            Dim PeriodeTxt = Trim(Strings.Mid(comboPerA.Text, 5))
            If comboPerA.Text <> comboPerZ.Text Then
                PeriodeTxt = PeriodeTxt & " - " & Trim(Strings.Mid(comboPerZ.Text, 5))
            End If

            ' The report receives "I" or "D" for the option, the account bounds, the language, the
            ' company name and the period text.
            PasParamCR(fVis.mCryRpt, "pTipusI_D", IIf(optIngressos.Checked, "I", "D"))
            PasParamCR(fVis.mCryRpt, "pCompteA", txtCodiA.Text)
            PasParamCR(fVis.mCryRpt, "pCompteZ", txtCodiZ.Text)
            PasParamCR(fVis.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(fVis.mCryRpt, "pNomComptabilitat", LaActual.Nom)
            PasParamCR(fVis.mCryRpt, "pPeriodeText", PeriodeTxt)

            With fVis.CrystalReportViewer1
                .ReportSource = fVis.mCryRpt
                .Refresh()
            End With

            ' The viewer is shown without blocking this form.
            fVis.Text = fVis.Text & ":  " & Me.Text
            fVis.Show()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' On any error the cursor is restored and the class name, method name and message are
            ' shown; rows already written stay in the temporary table.
            Me.Cursor = Cursors.Default
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the VAT register row for an entry header id and takes only the first match; with no
    ''' match all three fields stay empty or zero.
    ''' </summary>
    Private Sub zCercarNimNomIva(ByVal xAsdIdCap As Long)

        mNif = ""
        mNom = ""
        mIvaNum = 0

        mFoundRows = mIvaTable.Select("AsdIdCap = " & xAsdIdCap)
        If mFoundRows.Count <> 0 Then
            If optDespeses.Checked Then
                mNif = mFoundRows(0).Item("IvSNif") & ""
                mNom = mFoundRows(0).Item("IvSNom") & ""
                mIvaNum = NullToZero(mFoundRows(0).Item("IvSNúmero"))
            Else
                mNif = mFoundRows(0).Item("IvRNif") & ""
                mNom = mFoundRows(0).Item("IvRNom") & ""
                mIvaNum = NullToZero(mFoundRows(0).Item("IvRNúmero"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds a NIF and name from the entry's own lines. If any line's account starts with "6", it
    ''' looks for a "40"/"41" line on the H side with a non-zero amount. Otherwise, if any line
    ''' starts with "7", it looks for a "43"/"44" line on the D side. The name and NIF come from the
    ''' Comptes table.
    ''' </summary>
    Private Sub zCercarNimNomIvaAssent(ByVal xAsdIdCap As Long)
        Dim Compte As String
        Dim DH As String
        Dim Import As Double
        Dim CmdSql As String
        Dim Cmd As OleDb.OleDbCommand = Nothing
        Dim mObrirReader As OleDb.OleDbDataReader = Nothing
        Dim Trobat30 As Boolean = False
        Dim Trobat40 As Boolean = False

        mNif = ""
        mNom = ""
        mIvaNum = 0

        Try
            mFoundRows = mAssDetTable.Select("AsdIdCap = " & xAsdIdCap)
            If mFoundRows.Count <> 0 Then

                For xLin As Integer = 0 To mFoundRows.Count - 1
                    Compte = mFoundRows(xLin).Item("AsdCompte") & ""
                    If Strings.Left(Compte, 1) = "6" Then
                        Trobat30 = True
                        Exit For
                    End If
                Next xLin

                ' The "7" scan runs only when no "6" line was found, so at most one of Trobat30
                ' and Trobat40 is true.
                If Not Trobat30 Then
                    For xLin As Integer = 0 To mFoundRows.Count - 1
                        Compte = mFoundRows(xLin).Item("AsdCompte") & ""
                        If Strings.Left(Compte, 1) = "7" Then
                            Trobat40 = True
                            Exit For
                        End If
                    Next xLin
                End If

                ' Every qualifying line is queried, and each result overwrites the previous one,
                ' so the last matching line in mAssDetTable order wins.
                For xLin As Integer = 0 To mFoundRows.Count - 1
                    Compte = mFoundRows(xLin).Item("AsdCompte") & ""
                    DH = mFoundRows(xLin).Item("AsdDH") & ""
                    Import = NullToZero(mFoundRows(xLin).Item("AsdImport"))
                    If Trobat30 Then
                        If (Strings.Left(Compte, 2) = "40" Or Strings.Left(Compte, 2) = "41") And DH = "H" And Import <> 0 Then
                            ' Reads the description and NIF of the matched account; an account
                            ' missing from Comptes leaves the fields unchanged.
                            CmdSql = "SELECT ComDescripció, ComNIF FROM Comptes Where ComCodi = " & aSqlString(Compte, False) & ""
                            Cmd = New OleDb.OleDbCommand(CmdSql, mConnexió)
                            mObrirReader = Cmd.ExecuteReader()
                            If mObrirReader.HasRows Then
                                Do While mObrirReader.Read
                                    mNif = mObrirReader("ComNIF") & ""
                                    mNom = mObrirReader("ComDescripció") & ""
                                Loop
                            End If
                            mObrirReader.Close()
                        End If
                    End If
                    If Trobat40 Then
                        If (Strings.Left(Compte, 2) = "43" Or Strings.Left(Compte, 2) = "44") And DH = "D" And Import <> 0 Then
                            CmdSql = "SELECT ComDescripció, ComNIF FROM Comptes Where ComCodi = " & aSqlString(Compte, False) & ""
                            Cmd = New OleDb.OleDbCommand(CmdSql, mConnexió)
                            mObrirReader = Cmd.ExecuteReader()
                            If mObrirReader.HasRows Then
                                Do While mObrirReader.Read
                                    mNif = mObrirReader("ComNIF") & ""
                                    mNom = mObrirReader("ComDescripció") & ""
                                Loop
                            End If
                            mObrirReader.Close()
                        End If
                    End If
                Next xLin

                ' The IVA number is always 0 when the NIF comes from the entry lines rather than
                ' from the VAT register.
                mIvaNum = 0
            End If
        Catch ex As Exception
            ' On error the open reader is closed and the command disposed; mNif and mNom keep
            ' whatever was set before the failure.
            If mObrirReader IsNot Nothing AndAlso Not mObrirReader.IsClosed Then mObrirReader.Close()
            If Cmd IsNot Nothing Then Cmd.Dispose()
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "  " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on both checking and unchecking and overwrites any range the user typed. The upper
    ''' bound is cut to NivellMaxLong characters; for example, a length of 6 gives "6" to "699999".
    ''' </summary>
    Private Sub optIngressos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIngressos.CheckedChanged
        If optDespeses.Checked Then
            txtCodiA.Text = "6"
            txtCodiZ.Text = Strings.Left("699999999", LaActual.NivellMaxLong)
        Else
            txtCodiA.Text = "7"
            txtCodiZ.Text = Strings.Left("799999999", LaActual.NivellMaxLong)
        End If
    End Sub

End Class
