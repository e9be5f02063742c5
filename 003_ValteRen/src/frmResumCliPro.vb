' Builds a summary report of client or supplier accounts for a chosen code range, period range and
' amount range, and shows it in a Crystal Reports viewer. The load and option handlers translate
' captions, set defaults, fill the code range and offer NIF grouping only for NIF or amount
' ordering. btnLlistar_Click does the work in stages. Stage 1 writes one row per operative
' account, with its debit or credit for the periods, into the ResCliProNet table of a temporary
' database held by LaTemporal. Stage 2 runs only with NIF grouping and totals, counts and filters
' rows per NIF; stage 3 runs only when ordering by amount and adds a running total; stage 4 points
' the report at the temporary database and opens the viewer. LaTemporal's adapter, table and
' current row are shared by the stages and reassigned in stages 2 and 3, so the stages must run in
' this order.
Imports CrystalDecisions.Shared
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class frmResumCliPro

#Region "Codi del Formulari"
    ''' <summary>
    ''' Saves the window position and size under the form name and unticks the menu entry for this
    ''' form. Any error is only shown, with the form and method name, so closing still goes ahead.
    ''' </summary>
    Private Sub frmResumCliPro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' -- Desa els paràmetres. Fer a cada form fill. --
        ' ------------------------------------------------
        Try
            ' -- Parametres del Form --
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            pbfrmMenúGeneral.mnuLlistatsResumCliPro.Checked = False  ' -- Mnú: Llistats\ Resum per Clients / Proveïdors
            '------------------------
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) &
                   ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Captions are translated from each control's Tag, with the current text passed to Trad. Only
    ''' direct children and the children of controls whose names start with "grp" are reached, so
    ''' deeper nesting is not translated.
    ''' </summary>
    Private Sub frmResumCliPro_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' -- Formato al Form de la taula de configuració --
        If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
        For Each wCtrl In Me.Controls
            If wCtrl.tag <> "" Then
                wCtrl.text = Trad(wCtrl.tag, wCtrl.text, False)
            End If
            If LCase(Microsoft.VisualBasic.Left(wCtrl.name, 3)) = "grp" Then
                For Each wCtrlI In wCtrl.Controls
                    If wCtrlI.tag <> "" Then
                        wCtrlI.text = Trad(wCtrlI.tag, wCtrlI.text, False)
                    End If
                Next
            End If
        Next
        ' -- Bota x Control del Formulari --
        ' ----------------------------------
        ToolStripProcésEnCurs.Text = ""
        ToolStripBarraProgrés.Text = ""
        ' ----------------------------------

        txtAcumulatA.Text = Format(0, "0.00")
        ' The default amount range runs from zero to this ceiling, so accounts with a negative
        ' amount fall outside it unless the limits are changed.
        txtAcumulatZ.Text = Format(99999999.99, "0.00")
        ' Setting optCli here raises optCli_CheckedChanged when its state changes, which fills the
        ' code range from the account levels.
        optCli.Checked = True
        optOrdNif.Checked = True
        chkAgruparNif.Checked = True

        ' -- Els Combos de Períodes --
        comboPerA.Items.Clear()
        comboPerZ.Items.Clear()
        ' Indexes 0 to 13 fill both combos, so a combo's SelectedIndex is the period number used
        ' later to index the accumulated arrays, LaActual.Periodes and LaActual.PeriodesAny.
        For wi As Integer = 0 To 13
            comboPerA.Items.Add(wi & " - " & UCase(LaActual.Periodes(wi)))
            comboPerZ.Items.Add(wi & " - " & UCase(LaActual.Periodes(wi)))
        Next
        ' Defaults to periods 1 through 12. If From is set to 0, nothing is subtracted and the
        ' amount is the To slot alone.
        comboPerA.SelectedIndex = 1
        comboPerZ.SelectedIndex = 12

    End Sub


    ''' <summary>
    ''' Resets the code range whenever the client/supplier choice changes. The From code is the
    ''' prefix cut to the first level's length and the To code is cut to the maximum length. For
    ''' example, with Nivells(1) = 3 and NivellMaxLong = 9, clients get 430 to 439999999 and
    ''' suppliers get 400 to 419999999.
    ''' </summary>
    Private Sub optCli_CheckedChanged(sender As Object, e As System.EventArgs) Handles optCli.CheckedChanged
        If optCli.Checked Then
            txtCodiA.Text = Microsoft.VisualBasic.Left("430000000", LaActual.Nivells(1))
            txtCodiZ.Text = Microsoft.VisualBasic.Left("439999999", LaActual.NivellMaxLong)
        Else
            txtCodiA.Text = Microsoft.VisualBasic.Left("400000000", LaActual.Nivells(1))
            txtCodiZ.Text = Microsoft.VisualBasic.Left("419999999", LaActual.NivellMaxLong)
        End If
    End Sub


    ''' <summary>
    ''' All four ordering options call zHabilitarChkAgruparNif, so the grouping box follows
    ''' whichever option ends up checked.
    ''' </summary>
    Private Sub optOrdCodi_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optOrdCodi.CheckedChanged
        zHabilitarChkAgruparNif()
    End Sub

    Private Sub optOrdDescripció_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optOrdDescripció.CheckedChanged
        zHabilitarChkAgruparNif()
    End Sub

    Private Sub optOrdImport_Import(sender As Object, e As EventArgs) Handles optOrdImport.CheckedChanged
        zHabilitarChkAgruparNif()
    End Sub

    Private Sub optOrdNif_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optOrdNif.CheckedChanged
        zHabilitarChkAgruparNif()
    End Sub


    ''' <summary>
    ''' Rewrites the From amount with two decimals after passing it through PuntToComa, so
    ''' btnLlistar_Click can read it back with CDbl.
    ''' </summary>
    Private Sub txtAcumulatA_LostFocus(sender As Object, e As EventArgs) Handles txtAcumulatA.LostFocus
        txtAcumulatA.Text = Format(CDbl(PuntToComa(txtAcumulatA.Text, True)), "0.00")
    End Sub

    ''' <summary>
    ''' Same formatting for the To amount.
    ''' </summary>
    Private Sub txtAcumulatZ_LostFocus(sender As Object, e As EventArgs) Handles txtAcumulatZ.LostFocus
        txtAcumulatZ.Text = Format(CDbl(PuntToComa(txtAcumulatZ.Text, True)), "0.00")
    End Sub


    ''' <summary>
    ''' Grouping by NIF is offered only when ordering by NIF or by amount. Ordering by code or by
    ''' description clears and locks the box, so stage 2 of btnLlistar_Click is skipped for those
    ''' orders.
    ''' </summary>
    Private Sub zHabilitarChkAgruparNif()
        If optOrdCodi.Checked Or optOrdDescripció.Checked Then
            chkAgruparNif.Checked = False
            chkAgruparNif.Enabled = False
        Else
            chkAgruparNif.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' The amount limits are read with CDbl before any stage runs. Each stage reports progress as
    ''' its number plus the current key, with a ten-character bar.
    ''' </summary>
    Private Sub btnLlistar_Click(sender As System.Object, e As System.EventArgs) Handles btnLlistar.Click
        Dim wCadena, wPeriodeTxt As String
        Dim wAcumulatCompte As Double = 0.0
        ' Fifteen slots, indexes 0 to 14, filled per account by Load_Deure or Load_Haver and read
        ' at the selected period indexes.
        Dim wAcumulatDeComptes() As Double = New Double(14) {}
        Dim wAcumulatHaverComptes() As Double = New Double(14) {}
        Dim wAcumulatA As Double = CDbl(txtAcumulatA.Text)
        Dim wAcumulatZ As Double = CDbl(txtAcumulatZ.Text)
        Dim wConnexió As OleDbConnection = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            ' -- Crea un nou Directori de treball --
            ' --------------------------------------
            If Not LaTemporal.CreaDbTemporal Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '''''''''''
            ' -- 1 --
            '''''''''''

            If LaTemporal.ResCliProNet_BuidariObrir() = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' -- LLegir tots els Comptes --
            ' -----------------------------
            wCadena = "Select * From Comptes Where ComCodi >= ? And ComCodi <= ? Order by ComCodi"
            ' The source connection is kept in wConnexió so the Catch can dispose it if stage 1
            ' fails.
            wConnexió = New OleDbConnection(LaActual.CadenaConnexió)
            wConnexió.Open()
            Dim wAdapter As New OleDbDataAdapter(wCadena, wConnexió)
            ' OleDb parameters are positional, so the values must be added in the same order as
            ' the question marks: From code first, then To code.
            wAdapter.SelectCommand.Parameters.AddWithValue("@CodiA", txtCodiA.Text)
            wAdapter.SelectCommand.Parameters.AddWithValue("@CodiZ", txtCodiZ.Text)
            Dim wTable As New DataTable
            wAdapter.Fill(wTable)

            Dim wFiCompte As clsGwCompte
            Dim wPercent As Long = 0
            Dim wTants As Integer
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure
            ToolStripBarraProgrés.Text = StrDup(10, "·")
            ToolStripBarraProgrés.Visible = True   ' -- Barra de progrés --

            ' -- Recalcula els Comptes --
            ' ---------------------------
            For Each wWorkRow As DataRow In wTable.Rows
                ToolStripProcésEnCurs.Text = "1 - " & wWorkRow.Item("ComCodi")
                StatusStrip1.Refresh()
                wPercent += 1
                ' Integer division gives the filled cells out of ten. For example, row 3 of 7
                ' gives 30 \ 7 = 4, shown as four blocks followed by six dots after cutting to ten
                ' characters.
                wTants = 10 * wPercent \ wTable.Rows.Count
                ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(wTants, "█") & StrDup(10, "·"), 10)

                ' -- Assigna Saldo 
                wFiCompte = New clsGwCompte
                ' Each account is loaded through clsGwCompte to test ComÉsOperatiu. Accounts that
                ' fail the test get no row.
                wFiCompte.Carregar(LaActual, CStr(wWorkRow.Item("ComCodi")), Nothing)
                If wFiCompte.ComÉsOperatiu Then

                    ' -- Acumula els comptes del Deure NORMAL o del Haver --
                    ' -----------------------------------------------------
                    wAcumulatCompte = 0
                    ' Clients are measured on the debit side and suppliers on the credit side. The
                    ' subtraction treats each slot as a running total through that period: with
                    ' From = 3 and To = 12, the amount is slot 12 minus slot 2.
                    If optCli.Checked Then
                        Load_Deure(wAcumulatDeComptes, wWorkRow)
                        wAcumulatCompte = wAcumulatDeComptes(comboPerZ.SelectedIndex)
                        If comboPerA.SelectedIndex <> 0 Then wAcumulatCompte -= wAcumulatDeComptes(comboPerA.SelectedIndex - 1)
                    Else
                        Load_Haver(wAcumulatHaverComptes, wWorkRow)
                        wAcumulatCompte = wAcumulatHaverComptes(comboPerZ.SelectedIndex)
                        If comboPerA.SelectedIndex <> 0 Then wAcumulatCompte -= wAcumulatHaverComptes(comboPerA.SelectedIndex - 1)
                    End If

                    ' -- Grava el Compte a la Taula --
                    ' --------------------------------
                    If chkAgruparNif.Checked Or
                    (wAcumulatCompte >= wAcumulatA And wAcumulatCompte <= wAcumulatZ) Then
                        ' With NIF grouping, every operative account is written whatever its own
                        ' amount, because the range is applied later to the NIF total. Without
                        ' grouping, the account's own amount must lie inside the inclusive range.
                        ' The three counters start at zero and are filled in stages 2 and 3.
                        LaTemporal.ResCliProNetRow = LaTemporal.ResCliProNetTable.NewRow
                        With LaTemporal.ResCliProNetRow
                            ' Appending an empty string turns null fields into empty text. Stage 2
                            ' relies on an empty RCP_NIF to spot accounts without a NIF.
                            .Item("RCP_Compte") = wWorkRow.Item("ComCodi") & ""
                            .Item("RCP_Descripció") = wWorkRow.Item("ComDescripció") & ""
                            .Item("RCP_AcumulatCompte") = wAcumulatCompte
                            .Item("RCP_NIF") = wWorkRow.Item("ComNif") & ""
                            .Item("RCP_QuantsDelNif") = 0
                            .Item("RCP_AcumulatNif") = 0
                            .Item("RCP_AcumulatGlobal") = 0

                        End With
                        LaTemporal.ResCliProNetTable.Rows.Add(LaTemporal.ResCliProNetRow)
                        ' Each row is written to the temporary database right after it is added.
                        LaTemporal.ResCliProNetAdapter.Update(LaTemporal.ResCliProNetTable)
                        LaTemporal.ResCliProNetTable.AcceptChanges()
                    End If
                End If
            Next
            ' Closed here on success; from this point all reads and writes go through LaTemporal's
            ' connection.
            wConnexió.Close()  ' -- Tanca la connexió i allibera recursos--
            wConnexió.Dispose()

            '''''''''''
            ' -- 2 --
            '''''''''''

            If chkAgruparNif.Checked Then   ' -- Agrupar per NIF --

                ' -- Totalitza per cada NIF --
                ' ----------------------------
                wCadena = "SELECT RCP_NIF, Sum(RCP_AcumulatCompte) AS wTotalNif, Count(RCP_Compte) AS wQuantsDelNif From ResCliProNet GROUP BY RCP_NIF"
                ' The NIF totals and counts are read once into wTableNif before the rows are
                ' reloaded, so the loop below looks them up in memory. Rows with an empty NIF form
                ' one group here as well, but the loop does not use that group.
                Dim wAdapterNif As New OleDbDataAdapter(wCadena, LaTemporal.Connexió)
                Dim wTableNif As New DataTable
                wAdapterNif.Fill(wTableNif)

                ' The stage 1 rows are discarded and reloaded sorted by NIF, with a generated
                ' update command so the edited rows can be written back.
                LaTemporal.ResCliProNetTable.Clear()

                ' -- Ara actualitzem la taula definitiva --
                wCadena = "Select * From ResCliProNet Order by RCP_NIF"
                LaTemporal.ResCliProNetAdapter = New OleDbDataAdapter(wCadena, LaTemporal.Connexió)
                LaTemporal.ResCliProNetTable = New DataTable
                LaTemporal.ResCliProNetAdapter.Fill(LaTemporal.ResCliProNetTable)
                Dim aColumn(0) As DataColumn
                aColumn(0) = LaTemporal.ResCliProNetTable.Columns("RCP_Compte")
                LaTemporal.ResCliProNetTable.PrimaryKey = aColumn

                Dim wResCliProNetBuilder As New OleDbCommandBuilder(LaTemporal.ResCliProNetAdapter)
                LaTemporal.ResCliProNetAdapter.UpdateCommand = wResCliProNetBuilder.GetUpdateCommand

                wPercent = 0
                For Each LaTemporal.ResCliProNetRow In LaTemporal.ResCliProNetTable.Rows
                    ToolStripProcésEnCurs.Text = "2 - " & LaTemporal.ResCliProNetRow("RCP_NIF")
                    StatusStrip1.Refresh()
                    wPercent += 1
                    wTants = 10 * wPercent \ LaTemporal.ResCliProNetTable.Rows.Count
                    ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(wTants, "█") & StrDup(10, "·"), 10)

                    ' An account without a NIF stands alone: its NIF total is its own amount and
                    ' its count stays 0. Otherwise the total and the account count are copied from
                    ' the matching group, found by a linear search. For example, two accounts of
                    ' one NIF with 120 and 80 both get a total of 200 and a count of 2.
                    If LaTemporal.ResCliProNetRow("RCP_NIF") & "" = "" Then
                        LaTemporal.ResCliProNetRow("RCP_AcumulatNif") = LaTemporal.ResCliProNetRow("RCP_AcumulatCompte")
                        LaTemporal.ResCliProNetAdapter.Update(LaTemporal.ResCliProNetTable)
                    Else
                        LaTemporal.ResCliProNetRow("RCP_AcumulatNif") = 0
                        For Each wRowNif As DataRow In wTableNif.Rows
                            If wRowNif("RCP_NIF") = LaTemporal.ResCliProNetRow("RCP_NIF") Then
                                LaTemporal.ResCliProNetRow("RCP_AcumulatNif") = wRowNif("wTotalNif")
                                LaTemporal.ResCliProNetRow("RCP_QuantsDelNif") = wRowNif("wQuantsDelNif")
                                LaTemporal.ResCliProNetAdapter.Update(LaTemporal.ResCliProNetTable)
                                Exit For
                            End If
                        Next
                    End If
                Next
                LaTemporal.ResCliProNetTable.AcceptChanges()
                ' A fresh adapter carries the delete command, which is executed directly rather
                ' than through Update.
                LaTemporal.ResCliProNetAdapter = New OleDbDataAdapter("Select * From ResCliProNet", LaTemporal.Connexió)

                ' -- Filtra per Acumulats del Grup de Cc. dins el rang marcat --
                wCadena = "Delete From ResCliProNet" &
                    " Where RCP_AcumulatNif < " & aSqlPunt(wAcumulatA) &
                    " Or RCP_AcumulatNif > " & aSqlPunt(wAcumulatZ)
                ' Rows whose NIF total falls outside the amount range are deleted in the database.
                ' Every row of a NIF shares the same total, so a group is kept or dropped as a
                ' whole, while rows without a NIF are judged on their own amount. aSqlPunt formats
                ' the limits for the SQL text.
                LaTemporal.ResCliProNetAdapter.DeleteCommand = New OleDbCommand(wCadena, LaTemporal.Connexió)
                ' The deleted-row count lands in wPercent and is not used; wPercent is reset below
                ' for the stage 3 progress bar.
                wPercent = LaTemporal.ResCliProNetAdapter.DeleteCommand.ExecuteNonQuery

            End If
            wPercent = 0

            ''''''''''''''''''''''''''
            ' -- 3 - Si ordena per 'Import acumulat ; Calcula el import global i ordena per aquest.
            ''''''''''''''''''''''''''

            If optOrdImport.Checked Then
                ' The running total exists only when ordering by amount, which is why
                ' pTotalAcumulat is passed the same option.
                Dim wAcumulatGlobal As Double = 0
                If chkAgruparNif.Checked Then
                    ' With grouping, rows are ordered by NIF total descending and then by NIF, so
                    ' each group's accounts stay together. Without grouping, rows follow each
                    ' account's own amount descending.
                    wCadena = "Select * From ResCliProNet Order by RCP_AcumulatNif DESC, RCP_NIF, RCP_Compte"
                Else
                    wCadena = "Select * From ResCliProNet Order by RCP_AcumulatCompte DESC, RCP_Compte"
                End If
                With LaTemporal
                    .ResCliProNetTable.Clear()
                    .ResCliProNetAdapter = New OleDbDataAdapter(wCadena, .Connexió)
                    .ResCliProNetTable = New DataTable
                    .ResCliProNetAdapter.Fill(.ResCliProNetTable)
                    Dim aColumn(0) As DataColumn
                    aColumn(0) = .ResCliProNetTable.Columns("RCP_Compte")
                    .ResCliProNetTable.PrimaryKey = aColumn

                    Dim wResCliProNetBuilder As New OleDbCommandBuilder(.ResCliProNetAdapter)
                    .ResCliProNetAdapter.UpdateCommand = wResCliProNetBuilder.GetUpdateCommand

                    For Each .ResCliProNetRow In .ResCliProNetTable.Rows
                        ToolStripProcésEnCurs.Text = "3 - " & .ResCliProNetRow("RCP_NIF")
                        StatusStrip1.Refresh()
                        wPercent += 1
                        wTants = 10 * wPercent \ .ResCliProNetTable.Rows.Count
                        ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(wTants, "█") & StrDup(10, "·"), 10)
                        ' Running total in the chosen order: amounts of 500, 300 and 200 give 500,
                        ' 800 and 1000.
                        wAcumulatGlobal += .ResCliProNetRow("RCP_AcumulatCompte")
                        .ResCliProNetRow("RCP_AcumulatGlobal") = wAcumulatGlobal
                        LaTemporal.ResCliProNetAdapter.Update(LaTemporal.ResCliProNetTable)
                    Next
                    LaTemporal.ResCliProNetTable.AcceptChanges()
                End With
            End If
            ' The temporary database connection is closed before the report reads the database
            ' named by LaTemporal.Camí.
            LaTemporal.TancarConnexió()

            '''''''''''
            ' -- 4 --
            '''''''''''

            ' -- Calcula dades per passar al Crystal Report --
            ' ------------------------------------------------
            If LaActual.PeriodesAny(comboPerA.SelectedIndex) <> LaActual.PeriodesAny(comboPerZ.SelectedIndex) Then
                wPeriodeTxt = LaActual.Periodes(comboPerA.SelectedIndex) & " " &
                    LaActual.PeriodesAny(comboPerA.SelectedIndex) & " - " &
                    LaActual.Periodes(comboPerZ.SelectedIndex) & " " &
                    LaActual.PeriodesAny(comboPerZ.SelectedIndex)
            Else
                wPeriodeTxt = LaActual.Periodes(comboPerA.SelectedIndex) & " - " &
                    LaActual.Periodes(comboPerZ.SelectedIndex) & " " &
                    LaActual.PeriodesAny(comboPerZ.SelectedIndex)
            End If

            ' -- Passa les dades al Crystal Report --
            ' ---------------------------------------
            Dim wFrmRpt As New frmCrViewer
            Dim myTables As CrystalDecisions.CrystalReports.Engine.Tables
            Dim myTable As CrystalDecisions.CrystalReports.Engine.Table
            Dim myTableLogOnInfos As CrystalDecisions.Shared.TableLogOnInfos = New CrystalDecisions.Shared.TableLogOnInfos()
            Dim myTableLogOnInfo As CrystalDecisions.Shared.TableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo()
            Dim myConnectionInfo As CrystalDecisions.Shared.ConnectionInfo = New CrystalDecisions.Shared.ConnectionInfo()

            With myConnectionInfo
                .DatabaseName = LaTemporal.Camí
            End With
            ' The .rpt file must sit in the application's startup folder. Each of its tables is
            ' given a connection whose DatabaseName is the temporary database, so the report reads
            ' the rows built above.
            wFrmRpt.mCryRpt.Load(Application.StartupPath & "\ResCliProNet.rpt")
            myTables = wFrmRpt.mCryRpt.Database.Tables
            For Each myTable In myTables
                myTableLogOnInfo = myTable.LogOnInfo
                myTableLogOnInfo.ConnectionInfo = myConnectionInfo
                myTable.ApplyLogOnInfo(myTableLogOnInfo)
            Next

            ' -- Camps --
            Dim crCompte As CrystalDecisions.CrystalReports.Engine.FieldDefinition
            Dim crDescripció As CrystalDecisions.CrystalReports.Engine.FieldDefinition
            Dim crAcumulatC As CrystalDecisions.CrystalReports.Engine.FieldDefinition
            Dim crAcumulatN As CrystalDecisions.CrystalReports.Engine.FieldDefinition
            Dim crNif As CrystalDecisions.CrystalReports.Engine.FieldDefinition
            ' These field names must exist in the report's ResCliProNet table.
            crCompte = wFrmRpt.mCryRpt.Database.Tables("ResCliProNet").Fields("RCP_Compte")
            crDescripció = wFrmRpt.mCryRpt.Database.Tables("ResCliProNet").Fields("RCP_Descripció")
            crAcumulatC = wFrmRpt.mCryRpt.Database.Tables("ResCliProNet").Fields("RCP_AcumulatCompte")
            crAcumulatN = wFrmRpt.mCryRpt.Database.Tables("ResCliProNet").Fields("RCP_AcumulatNif")
            crNif = wFrmRpt.mCryRpt.Database.Tables("ResCliProNet").Fields("RCP_Nif")

            ' -- Ordenació informe --
            If optOrdCodi.Checked Then
                wFrmRpt.mCryRpt.DataDefinition.SortFields(0).Field = crCompte
                wFrmRpt.mCryRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
            End If
            If optOrdDescripció.Checked Then
                wFrmRpt.mCryRpt.DataDefinition.SortFields(0).Field = crDescripció
                wFrmRpt.mCryRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
                wFrmRpt.mCryRpt.DataDefinition.SortFields(1).Field = crCompte
                wFrmRpt.mCryRpt.DataDefinition.SortFields(1).SortDirection = SortDirection.AscendingOrder
            End If
            If optOrdImport.Checked Then
                If chkAgruparNif.Checked Then
                    wFrmRpt.mCryRpt.DataDefinition.SortFields(0).Field = crAcumulatN
                    wFrmRpt.mCryRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.DescendingOrder
                    wFrmRpt.mCryRpt.DataDefinition.SortFields(1).Field = crNif
                    wFrmRpt.mCryRpt.DataDefinition.SortFields(1).SortDirection = SortDirection.AscendingOrder
                    wFrmRpt.mCryRpt.DataDefinition.SortFields(2).Field = crCompte
                    wFrmRpt.mCryRpt.DataDefinition.SortFields(2).SortDirection = SortDirection.AscendingOrder
                Else
                    wFrmRpt.mCryRpt.DataDefinition.SortFields(0).Field = crAcumulatC
                    wFrmRpt.mCryRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.DescendingOrder
                    wFrmRpt.mCryRpt.DataDefinition.SortFields(1).Field = crCompte
                    wFrmRpt.mCryRpt.DataDefinition.SortFields(1).SortDirection = SortDirection.AscendingOrder
                End If
            End If
            If optOrdNif.Checked Then
                wFrmRpt.mCryRpt.DataDefinition.SortFields(0).Field = crNif
                wFrmRpt.mCryRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
                wFrmRpt.mCryRpt.DataDefinition.SortFields(1).Field = crCompte
                wFrmRpt.mCryRpt.DataDefinition.SortFields(1).SortDirection = SortDirection.AscendingOrder
            End If

            ' -- Parámetres de l'informe --
            PasParamCR(wFrmRpt.mCryRpt, "pAgruparNIF", chkAgruparNif.Checked)
            PasParamCR(wFrmRpt.mCryRpt, "pCliPro", IIf(optCli.Checked, "Cli", "Pro"))
            PasParamCR(wFrmRpt.mCryRpt, "pCompteA", txtCodiA.Text)
            PasParamCR(wFrmRpt.mCryRpt, "pCompteZ", txtCodiZ.Text)
            PasParamCR(wFrmRpt.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(wFrmRpt.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(wFrmRpt.mCryRpt, "pImportA", wAcumulatA)
            PasParamCR(wFrmRpt.mCryRpt, "pImportZ", wAcumulatZ)
            PasParamCR(wFrmRpt.mCryRpt, "pNomComptabilitat", LaActual.Nom)
            PasParamCR(wFrmRpt.mCryRpt, "pPeriodeText", wPeriodeTxt)
            PasParamCR(wFrmRpt.mCryRpt, "pTotalAcumulat", optOrdImport.Checked)

            ' -- Mostra el report --
            ' ----------------------
            With wFrmRpt.CrystalReportViewer1
                ' The viewer form is shown without waiting, so this method returns while the
                ' report stays open.
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = wFrmRpt.mCryRpt
                .Refresh()
            End With
            wFrmRpt.Text &= ":  " & Me.Text
            wFrmRpt.Show()

            Me.Cursor = Cursors.Default
            Exit Sub

        Catch ex As Exception
            ' Only the source connection is disposed here. It is Nothing if the failure came
            ' before stage 1 opened it.
            If wConnexió IsNot Nothing Then wConnexió.Dispose()
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Opens the account picker seeded with the current From code, or with the bare client or
    ''' supplier prefix when the box is empty. An empty result from TriaCompte leaves the box
    ''' unchanged.
    ''' </summary>
    Private Sub btnTriaCompteA_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCompteA.Click
        Dim wCuenta As String

        If txtCodiA.Text = "" Then
            wCuenta = IIf(optCli.Checked, "430", "400")
        Else
            wCuenta = txtCodiA.Text
        End If
        wCuenta = TriaCompte(wCuenta)

        If wCuenta <> "" Then txtCodiA.Text = wCuenta
    End Sub
    ''' <summary>
    ''' Works like the From picker, but seeded with a full-length end code for the chosen side when
    ''' the box is empty.
    ''' </summary>
    Private Sub btnTriaCompteZ_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCompteZ.Click
        Dim wCuenta As String

        If txtCodiZ.Text = "" Then
            wCuenta = IIf(optCli.Checked, "430999999", "419999999")
        Else
            wCuenta = txtCodiZ.Text
        End If
        wCuenta = TriaCompte(wCuenta)

        If wCuenta <> "" Then txtCodiZ.Text = wCuenta
    End Sub

#End Region

    Private Sub Label3_Click(sender As System.Object, e As System.EventArgs) Handles Label3.Click

    End Sub

    ''' <summary>
    ''' Empty handler; the period combos are read only when btnLlistar_Click runs.
    ''' </summary>
    Private Sub comboPerZ_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboPerZ.SelectedIndexChanged

    End Sub

    Private Sub Label6_Click(sender As System.Object, e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub comboPerA_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboPerA.SelectedIndexChanged

    End Sub

    Private Sub Label7_Click(sender As System.Object, e As System.EventArgs) Handles Label7.Click

    End Sub
End Class
